<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccount_Collect
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrintView As XP_Style_Control_Library.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Separator2 As XP_Style_Control_Library.Separator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.cmdPrintView = New XP_Style_Control_Library.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Separator2 = New XP_Style_Control_Library.Separator
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(80, 75)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(132, 21)
        Me.cboXiaoQu.TabIndex = 3
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "小区："
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = Nothing
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(568, 328)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(98, 32)
        Me.cmdReturn.TabIndex = 13
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdPrint.Caption = "打印(&D)"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = Nothing
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(256, 328)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 32)
        Me.cmdPrint.TabIndex = 10
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdRefresh.Caption = "刷新(&S)"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = Nothing
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(464, 328)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(98, 32)
        Me.cmdRefresh.TabIndex = 12
        '
        'cmdPrintView
        '
        Me.cmdPrintView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintView.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdPrintView.Caption = "预览(&D)"
        Me.cmdPrintView.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrintView.EnterRaiseClick = True
        Me.cmdPrintView.Icon = Nothing
        Me.cmdPrintView.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrintView.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrintView.Location = New System.Drawing.Point(360, 328)
        Me.cmdPrintView.Name = "cmdPrintView"
        Me.cmdPrintView.Size = New System.Drawing.Size(98, 32)
        Me.cmdPrintView.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("黑体", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(280, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "业主帐户余额汇总表"
        '
        'Separator2
        '
        Me.Separator2.BackColor = System.Drawing.Color.White
        Me.Separator2.CausesValidation = False
        Me.Separator2.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator2.Location = New System.Drawing.Point(280, 50)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator2.ShadowColor = System.Drawing.Color.White
        Me.Separator2.Size = New System.Drawing.Size(172, 2)
        Me.Separator2.TabIndex = 1
        Me.Separator2.TabStop = False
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
        Me.grd.BackColor = System.Drawing.Color.White
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 0
        Me.grd.ColCaption = "幢栋|单元|档案号|房间号|姓名|帐户余额"
        Me.grd.ColNameString = "幢栋|单元|档案号|房间号|姓名|帐户余额"
        Me.grd.Cols = 6
        Me.grd.ColSel = 5
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "145|100|80|80|100|120"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 0
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.WithFocus
        Me.grd.LeftCol = 0
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(16, 102)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(662, 190)
        Me.grd.TabIndex = 8
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 312)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(696, 62)
        Me.Panel1.TabIndex = 9
        '
        'frmAccount_Collect
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(696, 374)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdPrintView)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Separator2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmAccount_Collect"
        Me.Text = "帐户汇总表"
        Me.ResumeLayout(False)

    End Sub

End Class
