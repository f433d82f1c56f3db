<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeGongTan
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFeeGongTan))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbbExit = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdSelectAll = New XP_Style_Control_Library.Button
        Me.cmdSelectNot = New XP_Style_Control_Library.Button
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboDanYuan = New XP_Style_Control_Library.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.GroupBox2 = New XP_Style_Control_Library.GroupBox
        Me.txtFee = New XP_Style_Control_Library.TextBox
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.cboMonth = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdAccount = New XP_Style_Control_Library.Button
        Me.cmdSave = New XP_Style_Control_Library.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.Separator2 = New XP_Style_Control_Library.Separator
        Me.Separator3 = New XP_Style_Control_Library.Separator
        Me.Separator4 = New XP_Style_Control_Library.Separator
        Me.Separator5 = New XP_Style_Control_Library.Separator
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.Separator6 = New XP_Style_Control_Library.Separator
        Me.GroupBox3 = New XP_Style_Control_Library.GroupBox
        Me.rboTiHuan = New XP_Style_Control_Library.RadioButton
        Me.rboLeiJi = New XP_Style_Control_Library.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.cmdChangeSelected = New System.Windows.Forms.Button
        Me.tmrGrdLeave = New System.Windows.Forms.Timer(Me.components)
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(631, 43)
        Me.Panel1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.ToolBarButton2, Me.tbbExit})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(631, 44)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbbExit
        '
        Me.tbbExit.ImageIndex = 0
        Me.tbbExit.Text = "返回"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "姓名"
        Me.grd.AutoNextRowCol = 8
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.White
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|OwnerCode|房号|姓名|系数|计算量|费用|oldFee|IsCharged"
        Me.grd.ColNameString = "|OwnerCode|房号|姓名|系数|计算量|费用|oldFee|IsCharged"
        Me.grd.Cols = 9
        Me.grd.ColSel = 8
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "20|0|55|85|40||68|0|0"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FootNoteColor = System.Drawing.Color.Red
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.Color.Black
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(13, 56)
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
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = "√"
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(332, 247)
        Me.grd.TabIndex = 1
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.BackColor = System.Drawing.Color.White
        Me.cmdSelectAll.Caption = "全部选择"
        Me.cmdSelectAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSelectAll.EnterRaiseClick = True
        Me.cmdSelectAll.Icon = Nothing
        Me.cmdSelectAll.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdSelectAll.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdSelectAll.Location = New System.Drawing.Point(125, 330)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(69, 29)
        Me.cmdSelectAll.TabIndex = 10
        '
        'cmdSelectNot
        '
        Me.cmdSelectNot.BackColor = System.Drawing.Color.White
        Me.cmdSelectNot.Caption = "全部取消"
        Me.cmdSelectNot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSelectNot.EnterRaiseClick = True
        Me.cmdSelectNot.Icon = Nothing
        Me.cmdSelectNot.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdSelectNot.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdSelectNot.Location = New System.Drawing.Point(212, 330)
        Me.cmdSelectNot.Name = "cmdSelectNot"
        Me.cmdSelectNot.Size = New System.Drawing.Size(69, 29)
        Me.cmdSelectNot.TabIndex = 12
        '
        'cmdReturn
        '
        Me.cmdReturn.BackColor = System.Drawing.Color.White
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(518, 326)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(84, 32)
        Me.cmdReturn.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小区："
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(48, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(132, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboZhuang
        '
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = False
        Me.cboZhuang.Location = New System.Drawing.Point(48, 44)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.OnlyNumeric = False
        Me.cboZhuang.OnlyRead = False
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.SelectionLength = 0
        Me.cboZhuang.SelectionStart = 0
        Me.cboZhuang.Size = New System.Drawing.Size(132, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "楼幢："
        '
        'cboDanYuan
        '
        Me.cboDanYuan.BackColor = System.Drawing.Color.White
        Me.cboDanYuan.Caption = "cboDanYuan"
        Me.cboDanYuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanYuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboDanYuan.EnterFindItem = True
        Me.cboDanYuan.EnterNullSendTab = False
        Me.cboDanYuan.EnterSendTab = False
        Me.cboDanYuan.Location = New System.Drawing.Point(48, 70)
        Me.cboDanYuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanYuan.Name = "cboDanYuan"
        Me.cboDanYuan.OnlyNumeric = False
        Me.cboDanYuan.OnlyRead = False
        Me.cboDanYuan.SelectedIndex = -1
        Me.cboDanYuan.SelectionLength = 0
        Me.cboDanYuan.SelectionStart = 0
        Me.cboDanYuan.Size = New System.Drawing.Size(132, 21)
        Me.cboDanYuan.TabIndex = 5
        Me.cboDanYuan.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "单元："
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.Caption = "筛选条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboDanYuan)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(423, 87)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 102)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "筛选条件"
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox2.Caption = "费用条件"
        Me.GroupBox2.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.txtFee)
        Me.GroupBox2.Controls.Add(Me.cboYear)
        Me.GroupBox2.Controls.Add(Me.cboMonth)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox2.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(423, 199)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 102)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "费用条件"
        '
        'txtFee
        '
        Me.txtFee.BackColor = System.Drawing.Color.White
        Me.txtFee.Caption = "txtFee"
        Me.txtFee.EnterNullSendTab = False
        Me.txtFee.EnterSendTab = False
        Me.txtFee.Location = New System.Drawing.Point(72, 70)
        Me.txtFee.Maxlength = CType(32767, Short)
        Me.txtFee.Multiline = False
        Me.txtFee.Name = "txtFee"
        Me.txtFee.OnlyNumeric = False
        Me.txtFee.OnlyRead = False
        Me.txtFee.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtFee.SelectionLength = 0
        Me.txtFee.SelectionStart = 0
        Me.txtFee.Size = New System.Drawing.Size(108, 21)
        Me.txtFee.TabIndex = 7
        Me.txtFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFee.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboYear
        '
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Location = New System.Drawing.Point(48, 18)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.OnlyNumeric = False
        Me.cboYear.OnlyRead = False
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.SelectionLength = 0
        Me.cboYear.SelectionStart = 0
        Me.cboYear.Size = New System.Drawing.Size(132, 21)
        Me.cboYear.TabIndex = 1
        Me.cboYear.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.Caption = "cboMonth"
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMonth.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboMonth.EnterFindItem = True
        Me.cboMonth.EnterNullSendTab = False
        Me.cboMonth.EnterSendTab = False
        Me.cboMonth.Location = New System.Drawing.Point(48, 44)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.OnlyNumeric = False
        Me.cboMonth.OnlyRead = False
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.SelectionLength = 0
        Me.cboMonth.SelectionStart = 0
        Me.cboMonth.Size = New System.Drawing.Size(132, 21)
        Me.cboMonth.TabIndex = 3
        Me.cboMonth.Tag = ""
        Me.cboMonth.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "年度："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "月份："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "公摊费用："
        '
        'cmdAccount
        '
        Me.cmdAccount.BackColor = System.Drawing.Color.White
        Me.cmdAccount.Caption = "计算"
        Me.cmdAccount.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAccount.EnterRaiseClick = True
        Me.cmdAccount.Icon = CType(resources.GetObject("cmdAccount.Icon"), System.Drawing.Image)
        Me.cmdAccount.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdAccount.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdAccount.Location = New System.Drawing.Point(425, 328)
        Me.cmdAccount.Name = "cmdAccount"
        Me.cmdAccount.Size = New System.Drawing.Size(84, 32)
        Me.cmdAccount.TabIndex = 15
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.Caption = "保存"
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSave.Enabled = False
        Me.cmdSave.EnterRaiseClick = True
        Me.cmdSave.Icon = CType(resources.GetObject("cmdSave.Icon"), System.Drawing.Image)
        Me.cmdSave.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdSave.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdSave.Location = New System.Drawing.Point(330, 328)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(84, 32)
        Me.cmdSave.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(358, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "费用项目："
        '
        'cboFeeItem
        '
        Me.cboFeeItem.BackColor = System.Drawing.Color.White
        Me.cboFeeItem.Caption = "cboFeeItem"
        Me.cboFeeItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeItem.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFeeItem.EnterFindItem = True
        Me.cboFeeItem.EnterNullSendTab = False
        Me.cboFeeItem.EnterSendTab = False
        Me.cboFeeItem.Location = New System.Drawing.Point(423, 56)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.OnlyNumeric = False
        Me.cboFeeItem.OnlyRead = False
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.SelectionLength = 0
        Me.cboFeeItem.SelectionStart = 0
        Me.cboFeeItem.Size = New System.Drawing.Size(192, 21)
        Me.cboFeeItem.TabIndex = 3
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Separator2
        '
        Me.Separator2.CausesValidation = False
        Me.Separator2.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator2.Location = New System.Drawing.Point(15, 314)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator2.ShadowColor = System.Drawing.Color.White
        Me.Separator2.Size = New System.Drawing.Size(597, 2)
        Me.Separator2.TabIndex = 6
        Me.Separator2.TabStop = False
        '
        'Separator3
        '
        Me.Separator3.CausesValidation = False
        Me.Separator3.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator3.Location = New System.Drawing.Point(289, 334)
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Separator3.ShadowColor = System.Drawing.Color.White
        Me.Separator3.Size = New System.Drawing.Size(2, 20)
        Me.Separator3.TabIndex = 13
        Me.Separator3.TabStop = False
        '
        'Separator4
        '
        Me.Separator4.CausesValidation = False
        Me.Separator4.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator4.Location = New System.Drawing.Point(28, 334)
        Me.Separator4.Name = "Separator4"
        Me.Separator4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Separator4.ShadowColor = System.Drawing.Color.White
        Me.Separator4.Size = New System.Drawing.Size(2, 20)
        Me.Separator4.TabIndex = 7
        Me.Separator4.TabStop = False
        '
        'Separator5
        '
        Me.Separator5.CausesValidation = False
        Me.Separator5.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator5.Location = New System.Drawing.Point(202, 334)
        Me.Separator5.Name = "Separator5"
        Me.Separator5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Separator5.ShadowColor = System.Drawing.Color.White
        Me.Separator5.Size = New System.Drawing.Size(2, 20)
        Me.Separator5.TabIndex = 11
        Me.Separator5.TabStop = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.Color.White
        Me.cmdRefresh.Caption = "刷 新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(38, 330)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(69, 29)
        Me.cmdRefresh.TabIndex = 8
        '
        'Separator6
        '
        Me.Separator6.CausesValidation = False
        Me.Separator6.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator6.Location = New System.Drawing.Point(115, 334)
        Me.Separator6.Name = "Separator6"
        Me.Separator6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Separator6.ShadowColor = System.Drawing.Color.White
        Me.Separator6.Size = New System.Drawing.Size(2, 20)
        Me.Separator6.TabIndex = 9
        Me.Separator6.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.GroupBox3.Caption = ""
        Me.GroupBox3.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox3.CausesValidation = False
        Me.GroupBox3.Controls.Add(Me.rboTiHuan)
        Me.GroupBox3.Controls.Add(Me.rboLeiJi)
        Me.GroupBox3.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox3.LineColor = System.Drawing.Color.SteelBlue
        Me.GroupBox3.Location = New System.Drawing.Point(126, -6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(204, 36)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        '
        'rboTiHuan
        '
        Me.rboTiHuan.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rboTiHuan.Caption = "金额替换"
        Me.rboTiHuan.Checked = True
        Me.rboTiHuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rboTiHuan.EnterSendTab = False
        Me.rboTiHuan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.rboTiHuan.Location = New System.Drawing.Point(22, 12)
        Me.rboTiHuan.Name = "rboTiHuan"
        Me.rboTiHuan.Size = New System.Drawing.Size(72, 16)
        Me.rboTiHuan.TabIndex = 0
        '
        'rboLeiJi
        '
        Me.rboLeiJi.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.rboLeiJi.Caption = "金额累计"
        Me.rboLeiJi.Checked = False
        Me.rboLeiJi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rboLeiJi.EnterSendTab = False
        Me.rboLeiJi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.rboLeiJi.Location = New System.Drawing.Point(114, 12)
        Me.rboLeiJi.Name = "rboLeiJi"
        Me.rboLeiJi.Size = New System.Drawing.Size(72, 16)
        Me.rboLeiJi.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Separator1)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Location = New System.Drawing.Point(286, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(342, 30)
        Me.Panel2.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(22, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "公摊金额处理方式"
        '
        'Separator1
        '
        Me.Separator1.BackColor = System.Drawing.Color.White
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(10, 4)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(2, 22)
        Me.Separator1.TabIndex = 19
        Me.Separator1.TabStop = False
        '
        'cmdChangeSelected
        '
        Me.cmdChangeSelected.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdChangeSelected.Location = New System.Drawing.Point(348, 242)
        Me.cmdChangeSelected.Name = "cmdChangeSelected"
        Me.cmdChangeSelected.Size = New System.Drawing.Size(40, 60)
        Me.cmdChangeSelected.TabIndex = 21
        Me.cmdChangeSelected.Text = "改变选定状态"
        Me.cmdChangeSelected.Visible = False
        '
        'tmrGrdLeave
        '
        Me.tmrGrdLeave.Interval = 1000
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'frmFeeGongTan
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(631, 377)
        Me.Controls.Add(Me.cmdChangeSelected)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdSelectAll)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdSelectNot)
        Me.Controls.Add(Me.cmdAccount)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Separator3)
        Me.Controls.Add(Me.Separator2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Separator4)
        Me.Controls.Add(Me.Separator5)
        Me.Controls.Add(Me.Separator6)
        Me.Name = "frmFeeGongTan"
        Me.Text = "费用公摊处理页面【按户公摊】"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tbbExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdSelectAll As XP_Style_Control_Library.Button
    Friend WithEvents cmdSelectNot As XP_Style_Control_Library.Button
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboDanYuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents GroupBox2 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFee As XP_Style_Control_Library.TextBox
    Friend WithEvents cmdAccount As XP_Style_Control_Library.Button
    Friend WithEvents cmdSave As XP_Style_Control_Library.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents Separator2 As XP_Style_Control_Library.Separator
    Friend WithEvents Separator3 As XP_Style_Control_Library.Separator
    Friend WithEvents Separator4 As XP_Style_Control_Library.Separator
    Friend WithEvents Separator5 As XP_Style_Control_Library.Separator
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents Separator6 As XP_Style_Control_Library.Separator
    Friend WithEvents GroupBox3 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rboTiHuan As XP_Style_Control_Library.RadioButton
    Friend WithEvents rboLeiJi As XP_Style_Control_Library.RadioButton
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdChangeSelected As System.Windows.Forms.Button
    Friend WithEvents tmrGrdLeave As System.Windows.Forms.Timer
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
End Class
