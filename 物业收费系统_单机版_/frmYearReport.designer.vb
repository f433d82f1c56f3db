<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYearReport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdStat As XP_Style_Control_Library.Button
    Friend WithEvents cmdPRV As XP_Style_Control_Library.Button
    Friend WithEvents cmdPRT As XP_Style_Control_Library.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmYearReport))
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdStat = New XP_Style_Control_Library.Button
        Me.cmdPRV = New XP_Style_Control_Library.Button
        Me.cmdPRT = New XP_Style_Control_Library.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = Nothing
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(612, 10)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(92, 28)
        Me.cmdReturn.TabIndex = 0
        '
        'grd
        '
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = ""
        Me.grd.AutoNextRowCol = 5
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = "[示范物业小区]2004年度收费情况财务报表"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = ""
        Me.grd.ColNameString = "|"
        Me.grd.Cols = 6
        Me.grd.ColSel = 5
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "|100|100|100|100|100"
        Me.grd.DeleteCell = False
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FixedRows = 3
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Right_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(10, 8)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Free
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 3
        Me.grd.Rows = 5
        Me.grd.RowSel = 3
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(704, 372)
        Me.grd.TabIndex = 1
        Me.grd.TopRow = 3
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(56, 366)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(150, 21)
        Me.cboXiaoQu.TabIndex = 2
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 370)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "小区："
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(218, 370)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "年度："
        '
        'cboYear
        '
        Me.cboYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Location = New System.Drawing.Point(256, 366)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.OnlyNumeric = False
        Me.cboYear.OnlyRead = False
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.SelectionLength = 0
        Me.cboYear.SelectionStart = 0
        Me.cboYear.Size = New System.Drawing.Size(66, 21)
        Me.cboYear.TabIndex = 2
        Me.cboYear.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmdReturn)
        Me.Panel1.Controls.Add(Me.cmdStat)
        Me.Panel1.Controls.Add(Me.cmdPRV)
        Me.Panel1.Controls.Add(Me.cmdPRT)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 395)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(724, 46)
        Me.Panel1.TabIndex = 4
        '
        'cmdStat
        '
        Me.cmdStat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStat.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdStat.Caption = "统计"
        Me.cmdStat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStat.EnterRaiseClick = True
        Me.cmdStat.Icon = CType(resources.GetObject("cmdStat.Icon"), System.Drawing.Image)
        Me.cmdStat.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdStat.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdStat.Location = New System.Drawing.Point(508, 10)
        Me.cmdStat.Name = "cmdStat"
        Me.cmdStat.Size = New System.Drawing.Size(92, 28)
        Me.cmdStat.TabIndex = 0
        '
        'cmdPRV
        '
        Me.cmdPRV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPRV.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdPRV.Caption = "预览"
        Me.cmdPRV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPRV.Enabled = False
        Me.cmdPRV.EnterRaiseClick = True
        Me.cmdPRV.Icon = Nothing
        Me.cmdPRV.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPRV.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPRV.Location = New System.Drawing.Point(404, 10)
        Me.cmdPRV.Name = "cmdPRV"
        Me.cmdPRV.Size = New System.Drawing.Size(92, 28)
        Me.cmdPRV.TabIndex = 0
        '
        'cmdPRT
        '
        Me.cmdPRT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPRT.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.cmdPRT.Caption = "打印"
        Me.cmdPRT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPRT.Enabled = False
        Me.cmdPRT.EnterRaiseClick = True
        Me.cmdPRT.Icon = CType(resources.GetObject("cmdPRT.Icon"), System.Drawing.Image)
        Me.cmdPRT.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPRT.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPRT.Location = New System.Drawing.Point(300, 10)
        Me.cmdPRT.Name = "cmdPRT"
        Me.cmdPRT.Size = New System.Drawing.Size(92, 28)
        Me.cmdPRT.TabIndex = 0
        '
        'frmYearReport
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(724, 441)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grd)
        Me.Name = "frmYearReport"
        Me.Text = "年度收费状况财务报表页"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
