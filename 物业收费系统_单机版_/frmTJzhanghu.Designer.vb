Partial Class frmTJzhanghu
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    '窗体重写 dispose 以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Microsoft Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents rdbZhuang As XP_Style_Control_Library.RadioButton
    Friend WithEvents rdbFloor As XP_Style_Control_Library.RadioButton
    Friend WithEvents rdbCell As XP_Style_Control_Library.RadioButton
    Friend WithEvents rdbXiaoQu As XP_Style_Control_Library.RadioButton
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTJzhanghu))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdbZhuang = New XP_Style_Control_Library.RadioButton
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.rdbFloor = New XP_Style_Control_Library.RadioButton
        Me.rdbCell = New XP_Style_Control_Library.RadioButton
        Me.rdbXiaoQu = New XP_Style_Control_Library.RadioButton
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.Panel1.Controls.Add(Me.rdbZhuang)
        Me.Panel1.Controls.Add(Me.cmdReturn)
        Me.Panel1.Controls.Add(Me.cmdRefresh)
        Me.Panel1.Controls.Add(Me.cmdPrint)
        Me.Panel1.Controls.Add(Me.rdbFloor)
        Me.Panel1.Controls.Add(Me.rdbCell)
        Me.Panel1.Controls.Add(Me.rdbXiaoQu)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 328)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(642, 58)
        Me.Panel1.TabIndex = 0
        '
        'rdbZhuang
        '
        Me.rdbZhuang.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.rdbZhuang.Caption = "按幢栋统计"
        Me.rdbZhuang.Checked = False
        Me.rdbZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbZhuang.EnterSendTab = False
        Me.rdbZhuang.Location = New System.Drawing.Point(150, 10)
        Me.rdbZhuang.Name = "rdbZhuang"
        Me.rdbZhuang.Size = New System.Drawing.Size(90, 16)
        Me.rdbZhuang.TabIndex = 1
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(516, 12)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(96, 32)
        Me.cmdReturn.TabIndex = 0
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.cmdRefresh.Caption = "刷新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(412, 12)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(96, 32)
        Me.cmdRefresh.TabIndex = 0
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.cmdPrint.Caption = "打印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(308, 12)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(96, 32)
        Me.cmdPrint.TabIndex = 0
        '
        'rdbFloor
        '
        Me.rdbFloor.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.rdbFloor.Caption = "按楼层统计"
        Me.rdbFloor.Checked = False
        Me.rdbFloor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbFloor.EnterSendTab = False
        Me.rdbFloor.Location = New System.Drawing.Point(34, 30)
        Me.rdbFloor.Name = "rdbFloor"
        Me.rdbFloor.Size = New System.Drawing.Size(92, 16)
        Me.rdbFloor.TabIndex = 1
        '
        'rdbCell
        '
        Me.rdbCell.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.rdbCell.Caption = "按单元统计"
        Me.rdbCell.Checked = False
        Me.rdbCell.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbCell.EnterSendTab = False
        Me.rdbCell.Location = New System.Drawing.Point(150, 30)
        Me.rdbCell.Name = "rdbCell"
        Me.rdbCell.Size = New System.Drawing.Size(90, 16)
        Me.rdbCell.TabIndex = 1
        '
        'rdbXiaoQu
        '
        Me.rdbXiaoQu.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.rdbXiaoQu.Caption = "按小区统计"
        Me.rdbXiaoQu.Checked = False
        Me.rdbXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdbXiaoQu.EnterSendTab = False
        Me.rdbXiaoQu.Location = New System.Drawing.Point(34, 10)
        Me.rdbXiaoQu.Name = "rdbXiaoQu"
        Me.rdbXiaoQu.Size = New System.Drawing.Size(92, 16)
        Me.rdbXiaoQu.TabIndex = 1
        Me.rdbXiaoQu.Visible = False
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "小区"
        Me.grd.AutoNextRowCol = 5
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(210, Byte), CType(220, Byte), CType(240, Byte))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|小区|幢栋|单元|楼层|帐户余额"
        Me.grd.ColNameString = "|小区|幢栋|单元|楼层|帐户余额"
        Me.grd.Cols = 6
        Me.grd.ColSel = 5
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "30|150|100|100|100|120"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.None
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(18, 20)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Rows
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(604, 290)
        Me.grd.TabIndex = 1
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'frmTJzhanghu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(642, 386)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmTJzhanghu"
        Me.Text = "资金帐户统计页面"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
