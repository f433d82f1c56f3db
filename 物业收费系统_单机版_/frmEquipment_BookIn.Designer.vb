<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEquipment_BookIn
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdModify As XP_Style_Control_Library.Button
    Friend WithEvents cmdAdd As XP_Style_Control_Library.Button
    Friend WithEvents cmdDelete As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNo As XP_Style_Control_Library.TextBox
    Friend WithEvents txtModel As XP_Style_Control_Library.TextBox
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents txtAddress As XP_Style_Control_Library.TextBox
    Friend WithEvents dtpShengChan As XP_Style_Control_Library.DatePicker
    Friend WithEvents dtpBuy As XP_Style_Control_Library.DatePicker
    Friend WithEvents txtCangJia As XP_Style_Control_Library.TextBox
    Friend WithEvents txtGongHuo As XP_Style_Control_Library.TextBox
    Friend WithEvents txtPinPai As XP_Style_Control_Library.TextBox
    Friend WithEvents txtOther As XP_Style_Control_Library.TextBox

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEquipment_BookIn))
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label4 = New System.Windows.Forms.Label
    Me.Label5 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label8 = New System.Windows.Forms.Label
    Me.Label9 = New System.Windows.Forms.Label
    Me.cmdReturn = New XP_Style_Control_Library.Button
    Me.cmdCancel = New XP_Style_Control_Library.Button
    Me.cmdOK = New XP_Style_Control_Library.Button
    Me.cmdModify = New XP_Style_Control_Library.Button
    Me.cmdAdd = New XP_Style_Control_Library.Button
    Me.cmdDelete = New XP_Style_Control_Library.Button
    Me.cmdPrint = New XP_Style_Control_Library.Button
    Me.Separator1 = New XP_Style_Control_Library.Separator
    Me.grd = New XP_Style_Control_Library.EditGrid
    Me.Label10 = New System.Windows.Forms.Label
    Me.txtNo = New XP_Style_Control_Library.TextBox
    Me.txtModel = New XP_Style_Control_Library.TextBox
    Me.txtName = New XP_Style_Control_Library.TextBox
    Me.txtAddress = New XP_Style_Control_Library.TextBox
    Me.dtpShengChan = New XP_Style_Control_Library.DatePicker
    Me.dtpBuy = New XP_Style_Control_Library.DatePicker
    Me.txtCangJia = New XP_Style_Control_Library.TextBox
    Me.txtGongHuo = New XP_Style_Control_Library.TextBox
    Me.txtPinPai = New XP_Style_Control_Library.TextBox
    Me.txtOther = New XP_Style_Control_Library.TextBox
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(286, 42)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(66, 17)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "设备编号："
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(286, 68)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(66, 17)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "设备名称："
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(458, 42)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(66, 17)
    Me.Label3.TabIndex = 3
    Me.Label3.Text = "设备型号："
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(286, 198)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(66, 17)
    Me.Label4.TabIndex = 17
    Me.Label4.Text = "设备品牌："
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(286, 146)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(66, 17)
    Me.Label5.TabIndex = 13
    Me.Label5.Text = "生产厂家："
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Location = New System.Drawing.Point(286, 120)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(66, 17)
    Me.Label6.TabIndex = 9
    Me.Label6.Text = "出厂日期："
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(458, 122)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(66, 17)
    Me.Label7.TabIndex = 11
    Me.Label7.Text = "购买日期："
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Location = New System.Drawing.Point(286, 94)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(66, 17)
    Me.Label8.TabIndex = 7
    Me.Label8.Text = "安装位置："
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(286, 224)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(66, 17)
    Me.Label9.TabIndex = 19
    Me.Label9.Text = "其他描述："
    '
    'cmdReturn
    '
    Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdReturn.Caption = "返回"
    Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdReturn.EnterRaiseClick = True
    Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
    Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdReturn.Location = New System.Drawing.Point(538, 320)
    Me.cmdReturn.Name = "cmdReturn"
    Me.cmdReturn.Size = New System.Drawing.Size(78, 28)
    Me.cmdReturn.TabIndex = 28
    '
    'cmdCancel
    '
    Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdCancel.Caption = "取消"
    Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdCancel.Enabled = False
    Me.cmdCancel.EnterRaiseClick = True
    Me.cmdCancel.Icon = CType(resources.GetObject("cmdCancel.Icon"), System.Drawing.Image)
    Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdCancel.Location = New System.Drawing.Point(452, 320)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(78, 28)
    Me.cmdCancel.TabIndex = 27
    '
    'cmdOK
    '
    Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdOK.Caption = "确定"
    Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdOK.Enabled = False
    Me.cmdOK.EnterRaiseClick = True
    Me.cmdOK.Icon = CType(resources.GetObject("cmdOK.Icon"), System.Drawing.Image)
    Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdOK.Location = New System.Drawing.Point(366, 320)
    Me.cmdOK.Name = "cmdOK"
    Me.cmdOK.Size = New System.Drawing.Size(78, 28)
    Me.cmdOK.TabIndex = 26
    '
    'cmdModify
    '
    Me.cmdModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdModify.Caption = "修改"
    Me.cmdModify.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdModify.Enabled = False
    Me.cmdModify.EnterRaiseClick = True
    Me.cmdModify.Icon = Nothing
    Me.cmdModify.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdModify.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdModify.Location = New System.Drawing.Point(280, 320)
    Me.cmdModify.Name = "cmdModify"
    Me.cmdModify.Size = New System.Drawing.Size(78, 28)
    Me.cmdModify.TabIndex = 25
    '
    'cmdAdd
    '
    Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdAdd.Caption = "新增"
    Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdAdd.EnterRaiseClick = True
    Me.cmdAdd.Icon = Nothing
    Me.cmdAdd.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdAdd.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdAdd.Location = New System.Drawing.Point(194, 320)
    Me.cmdAdd.Name = "cmdAdd"
    Me.cmdAdd.Size = New System.Drawing.Size(78, 28)
    Me.cmdAdd.TabIndex = 24
    '
    'cmdDelete
    '
    Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdDelete.Caption = "删除"
    Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdDelete.Enabled = False
    Me.cmdDelete.EnterRaiseClick = True
    Me.cmdDelete.Icon = CType(resources.GetObject("cmdDelete.Icon"), System.Drawing.Image)
    Me.cmdDelete.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdDelete.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdDelete.Location = New System.Drawing.Point(108, 320)
    Me.cmdDelete.Name = "cmdDelete"
    Me.cmdDelete.Size = New System.Drawing.Size(78, 28)
    Me.cmdDelete.TabIndex = 23
    '
    'cmdPrint
    '
    Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdPrint.Caption = "打印"
    Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cmdPrint.Enabled = False
    Me.cmdPrint.EnterRaiseClick = True
    Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
    Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
    Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
    Me.cmdPrint.Location = New System.Drawing.Point(22, 320)
    Me.cmdPrint.Name = "cmdPrint"
    Me.cmdPrint.Size = New System.Drawing.Size(78, 28)
    Me.cmdPrint.TabIndex = 22
    '
    'Separator1
    '
    Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.Separator1.CausesValidation = False
    Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
    Me.Separator1.Location = New System.Drawing.Point(4, 306)
    Me.Separator1.Name = "Separator1"
    Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
    Me.Separator1.ShadowColor = System.Drawing.Color.White
    Me.Separator1.Size = New System.Drawing.Size(634, 2)
    Me.Separator1.TabIndex = 21
    Me.Separator1.TabStop = False
    '
    'grd
    '
    Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.grd.ArrowMove = True
    Me.grd.AutoColWidth = "设备名称"
    Me.grd.AutoNextRowCol = 2
    Me.grd.AutoNextRowColName = ""
    Me.grd.BackColorBkg = System.Drawing.Color.White
    Me.grd.BackColorFixed = System.Drawing.SystemColors.Control
    Me.grd.BackColorSel = System.Drawing.Color.RoyalBlue
    Me.grd.Caption = "所有设备列表"
    Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
    Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
    Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.grd.Col = 1
    Me.grd.ColCaption = "|设备编号|设备名称"
    Me.grd.ColNameString = "|设备编号|设备名称"
    Me.grd.Cols = 3
    Me.grd.ColSel = 2
    Me.grd.ColSign = False
    Me.grd.ColumnWidth_Design = "18|80|150"
    Me.grd.DeleteCell = True
    Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
    Me.grd.EditMode = False
    Me.grd.EmptySetSign = False
    Me.grd.FixedCols = 1
    Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
    Me.grd.FixedRows = 1
    Me.grd.FlatManner = False
    Me.grd.FootNote = ""
    Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Right_Center
    Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
    Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
    Me.grd.ForeColorSel = System.Drawing.Color.White
    Me.grd.GridBackColor = System.Drawing.SystemColors.Window
    Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
    Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
    Me.grd.LeftCol = 1
    Me.grd.LetAlone = False
    Me.grd.Location = New System.Drawing.Point(14, 14)
    Me.grd.LockedCell = False
    Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Free
    Me.grd.MulSelect = False
    Me.grd.Name = "grd"
    Me.grd.ReDraw = True
    Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Both
    Me.grd.Row = 1
    Me.grd.Rows = 3
    Me.grd.RowSel = 1
    Me.grd.RowSign = False
    Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Vertical
    Me.grd.SelectionLength = 0
    Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
    Me.grd.SelectionStart = 1
    Me.grd.SignChar_Selected = ""
    Me.grd.SignChar_UnSelected = ""
    Me.grd.Size = New System.Drawing.Size(252, 278)
    Me.grd.TabIndex = 0
    Me.grd.TopRow = 1
    Me.grd.WheelCols = 1
    Me.grd.WheelRows = 3
    Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Location = New System.Drawing.Point(286, 172)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(66, 17)
    Me.Label10.TabIndex = 15
    Me.Label10.Text = "供货单位："
    '
    'txtNo
    '
    Me.txtNo.BackColor = System.Drawing.Color.White
    Me.txtNo.Caption = "txtNo"
    Me.txtNo.Enabled = False
    Me.txtNo.EnterNullSendTab = False
    Me.txtNo.EnterSendTab = False
    Me.txtNo.Location = New System.Drawing.Point(350, 38)
    Me.txtNo.Maxlength = 32767
    Me.txtNo.Multiline = False
    Me.txtNo.Name = "txtNo"
    Me.txtNo.OnlyNumeric = False
    Me.txtNo.OnlyRead = False
    Me.txtNo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtNo.SelectionLength = 0
    Me.txtNo.SelectionStart = 0
    Me.txtNo.Size = New System.Drawing.Size(92, 21)
    Me.txtNo.TabIndex = 2
    Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtNo.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtModel
    '
    Me.txtModel.BackColor = System.Drawing.Color.White
    Me.txtModel.Caption = "txtModel"
    Me.txtModel.Enabled = False
    Me.txtModel.EnterNullSendTab = False
    Me.txtModel.EnterSendTab = False
    Me.txtModel.Location = New System.Drawing.Point(522, 38)
    Me.txtModel.Maxlength = 32767
    Me.txtModel.Multiline = False
    Me.txtModel.Name = "txtModel"
    Me.txtModel.OnlyNumeric = False
    Me.txtModel.OnlyRead = False
    Me.txtModel.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtModel.SelectionLength = 0
    Me.txtModel.SelectionStart = 0
    Me.txtModel.Size = New System.Drawing.Size(92, 21)
    Me.txtModel.TabIndex = 4
    Me.txtModel.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtModel.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtName
    '
    Me.txtName.BackColor = System.Drawing.Color.White
    Me.txtName.Caption = "txtName"
    Me.txtName.Enabled = False
    Me.txtName.EnterNullSendTab = False
    Me.txtName.EnterSendTab = False
    Me.txtName.Location = New System.Drawing.Point(350, 64)
    Me.txtName.Maxlength = 32767
    Me.txtName.Multiline = False
    Me.txtName.Name = "txtName"
    Me.txtName.OnlyNumeric = False
    Me.txtName.OnlyRead = False
    Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtName.SelectionLength = 0
    Me.txtName.SelectionStart = 0
    Me.txtName.Size = New System.Drawing.Size(264, 21)
    Me.txtName.TabIndex = 6
    Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtName.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtAddress
    '
    Me.txtAddress.BackColor = System.Drawing.Color.White
    Me.txtAddress.Caption = "txtAddress"
    Me.txtAddress.Enabled = False
    Me.txtAddress.EnterNullSendTab = False
    Me.txtAddress.EnterSendTab = False
    Me.txtAddress.Location = New System.Drawing.Point(350, 90)
    Me.txtAddress.Maxlength = 32767
    Me.txtAddress.Multiline = False
    Me.txtAddress.Name = "txtAddress"
    Me.txtAddress.OnlyNumeric = False
    Me.txtAddress.OnlyRead = False
    Me.txtAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtAddress.SelectionLength = 0
    Me.txtAddress.SelectionStart = 0
    Me.txtAddress.Size = New System.Drawing.Size(264, 21)
    Me.txtAddress.TabIndex = 8
    Me.txtAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtAddress.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'dtpShengChan
    '
    Me.dtpShengChan.BackColor = System.Drawing.Color.White
    Me.dtpShengChan.Cursor = System.Windows.Forms.Cursors.Hand
    Me.dtpShengChan.Enabled = False
    Me.dtpShengChan.EnterSendTab = False
    Me.dtpShengChan.Location = New System.Drawing.Point(350, 116)
    Me.dtpShengChan.Name = "dtpShengChan"
    Me.dtpShengChan.Size = New System.Drawing.Size(92, 21)
    Me.dtpShengChan.TabIndex = 10
    Me.dtpShengChan.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'dtpBuy
    '
    Me.dtpBuy.BackColor = System.Drawing.Color.White
    Me.dtpBuy.Cursor = System.Windows.Forms.Cursors.Hand
    Me.dtpBuy.Enabled = False
    Me.dtpBuy.EnterSendTab = False
    Me.dtpBuy.Location = New System.Drawing.Point(522, 116)
    Me.dtpBuy.Name = "dtpBuy"
    Me.dtpBuy.Size = New System.Drawing.Size(92, 21)
    Me.dtpBuy.TabIndex = 12
    Me.dtpBuy.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtCangJia
    '
    Me.txtCangJia.BackColor = System.Drawing.Color.White
    Me.txtCangJia.Caption = "txtCangJia"
    Me.txtCangJia.Enabled = False
    Me.txtCangJia.EnterNullSendTab = False
    Me.txtCangJia.EnterSendTab = False
    Me.txtCangJia.Location = New System.Drawing.Point(350, 142)
    Me.txtCangJia.Maxlength = 32767
    Me.txtCangJia.Multiline = False
    Me.txtCangJia.Name = "txtCangJia"
    Me.txtCangJia.OnlyNumeric = False
    Me.txtCangJia.OnlyRead = False
    Me.txtCangJia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtCangJia.SelectionLength = 0
    Me.txtCangJia.SelectionStart = 0
    Me.txtCangJia.Size = New System.Drawing.Size(264, 21)
    Me.txtCangJia.TabIndex = 14
    Me.txtCangJia.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtCangJia.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtGongHuo
    '
    Me.txtGongHuo.BackColor = System.Drawing.Color.White
    Me.txtGongHuo.Caption = "txtGongHuo"
    Me.txtGongHuo.Enabled = False
    Me.txtGongHuo.EnterNullSendTab = False
    Me.txtGongHuo.EnterSendTab = False
    Me.txtGongHuo.Location = New System.Drawing.Point(350, 168)
    Me.txtGongHuo.Maxlength = 32767
    Me.txtGongHuo.Multiline = False
    Me.txtGongHuo.Name = "txtGongHuo"
    Me.txtGongHuo.OnlyNumeric = False
    Me.txtGongHuo.OnlyRead = False
    Me.txtGongHuo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtGongHuo.SelectionLength = 0
    Me.txtGongHuo.SelectionStart = 0
    Me.txtGongHuo.Size = New System.Drawing.Size(264, 21)
    Me.txtGongHuo.TabIndex = 16
    Me.txtGongHuo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtGongHuo.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtPinPai
    '
    Me.txtPinPai.BackColor = System.Drawing.Color.White
    Me.txtPinPai.Caption = "txtPinPai"
    Me.txtPinPai.Enabled = False
    Me.txtPinPai.EnterNullSendTab = False
    Me.txtPinPai.EnterSendTab = False
    Me.txtPinPai.Location = New System.Drawing.Point(350, 194)
    Me.txtPinPai.Maxlength = 32767
    Me.txtPinPai.Multiline = False
    Me.txtPinPai.Name = "txtPinPai"
    Me.txtPinPai.OnlyNumeric = False
    Me.txtPinPai.OnlyRead = False
    Me.txtPinPai.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtPinPai.SelectionLength = 0
    Me.txtPinPai.SelectionStart = 0
    Me.txtPinPai.Size = New System.Drawing.Size(264, 21)
    Me.txtPinPai.TabIndex = 18
    Me.txtPinPai.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtPinPai.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'txtOther
    '
    Me.txtOther.BackColor = System.Drawing.Color.White
    Me.txtOther.Caption = "txtOther"
    Me.txtOther.Enabled = False
    Me.txtOther.EnterNullSendTab = False
    Me.txtOther.EnterSendTab = False
    Me.txtOther.Location = New System.Drawing.Point(350, 220)
    Me.txtOther.Maxlength = 32767
    Me.txtOther.Multiline = True
    Me.txtOther.Name = "txtOther"
    Me.txtOther.OnlyNumeric = False
    Me.txtOther.OnlyRead = False
    Me.txtOther.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
    Me.txtOther.SelectionLength = 0
    Me.txtOther.SelectionStart = 0
    Me.txtOther.Size = New System.Drawing.Size(264, 70)
    Me.txtOther.TabIndex = 20
    Me.txtOther.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
    Me.txtOther.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
    '
    'frmEquipment_BookIn
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
    Me.BackColor = System.Drawing.Color.WhiteSmoke
    Me.ClientSize = New System.Drawing.Size(638, 363)
    Me.Controls.Add(Me.dtpBuy)
    Me.Controls.Add(Me.txtModel)
    Me.Controls.Add(Me.dtpShengChan)
    Me.Controls.Add(Me.txtName)
    Me.Controls.Add(Me.txtAddress)
    Me.Controls.Add(Me.txtNo)
    Me.Controls.Add(Me.txtCangJia)
    Me.Controls.Add(Me.txtGongHuo)
    Me.Controls.Add(Me.txtPinPai)
    Me.Controls.Add(Me.txtOther)
    Me.Controls.Add(Me.grd)
    Me.Controls.Add(Me.Separator1)
    Me.Controls.Add(Me.cmdReturn)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.cmdOK)
    Me.Controls.Add(Me.cmdModify)
    Me.Controls.Add(Me.cmdAdd)
    Me.Controls.Add(Me.cmdDelete)
    Me.Controls.Add(Me.cmdPrint)
    Me.Controls.Add(Me.Label10)
    Me.Name = "frmEquipment_BookIn"
    Me.Text = "设备登记页"
    Me.ResumeLayout(False)

  End Sub

End Class
