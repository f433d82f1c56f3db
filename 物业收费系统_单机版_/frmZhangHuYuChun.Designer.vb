<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZhangHuYuChun
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdStart As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents txtReceiptNo As XP_Style_Control_Library.TextBox
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents txtFang As XP_Style_Control_Library.TextBox
    Friend WithEvents cboJiaoKuanMode As XP_Style_Control_Library.ComboBox
    Friend WithEvents txtJiaoKuanJinE As XP_Style_Control_Library.TextBox
    Friend WithEvents txtID As XP_Style_Control_Library.TextBox
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents lblYuE As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFangCode As XP_Style_Control_Library.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmZhangHuYuChun))
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.txtReceiptNo = New XP_Style_Control_Library.TextBox
        Me.cmdStart = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtName = New XP_Style_Control_Library.TextBox
        Me.txtCode = New XP_Style_Control_Library.TextBox
        Me.txtFang = New XP_Style_Control_Library.TextBox
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboJiaoKuanMode = New XP_Style_Control_Library.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtJiaoKuanJinE = New XP_Style_Control_Library.TextBox
        Me.txtID = New XP_Style_Control_Library.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.lblYuE = New System.Windows.Forms.Label
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.txtFangCode = New XP_Style_Control_Library.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "备注"
        Me.grd.AutoNextRowCol = 5
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(214, Byte), CType(219, Byte), CType(239, Byte))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|交款金额|交款日期|操作员|交款方式|备注||"
        Me.grd.ColNameString = "序号|交款金额|交款日期|操作员|交款方式|备注||"
        Me.grd.Cols = 6
        Me.grd.ColSel = 5
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "35|80|140|70|100|129|"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.None
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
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
        Me.grd.Location = New System.Drawing.Point(15, 13)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = True
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(558, 161)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdReturn
        '
        Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(487, 315)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(80, 29)
        Me.cmdReturn.TabIndex = 8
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(88, 14)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(129, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtReceiptNo
        '
        Me.txtReceiptNo.BackColor = System.Drawing.Color.White
        Me.txtReceiptNo.Caption = "txtReceiptNo"
        Me.txtReceiptNo.Enabled = False
        Me.txtReceiptNo.EnterNullSendTab = False
        Me.txtReceiptNo.EnterSendTab = False
        Me.txtReceiptNo.Location = New System.Drawing.Point(324, 14)
        Me.txtReceiptNo.Maxlength = CType(32767, Short)
        Me.txtReceiptNo.Multiline = False
        Me.txtReceiptNo.Name = "txtReceiptNo"
        Me.txtReceiptNo.OnlyRead = True
        Me.txtReceiptNo.PasswordChar = ChrW(0)
        Me.txtReceiptNo.SelectionLength = 0
        Me.txtReceiptNo.SelectionStart = 0
        Me.txtReceiptNo.Size = New System.Drawing.Size(95, 21)
        Me.txtReceiptNo.TabIndex = 3
        Me.txtReceiptNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtReceiptNo.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdStart.Caption = "交款(&S)"
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStart.EnterRaiseClick = True
        Me.cmdStart.Icon = CType(resources.GetObject("cmdStart.Icon"), System.Drawing.Image)
        Me.cmdStart.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdStart.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdStart.Location = New System.Drawing.Point(404, 315)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(80, 29)
        Me.cmdStart.TabIndex = 7
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdOK.Caption = "确定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = CType(resources.GetObject("cmdOK.Icon"), System.Drawing.Image)
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(238, 315)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 29)
        Me.cmdOK.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小区："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(280, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "档号："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "房号："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(42, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "姓名："
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.Enabled = False
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = False
        Me.txtName.Location = New System.Drawing.Point(88, 89)
        Me.txtName.Maxlength = CType(32767, Short)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyRead = True
        Me.txtName.PasswordChar = ChrW(0)
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(129, 21)
        Me.txtName.TabIndex = 17
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.Caption = "txtCode"
        Me.txtCode.EnterNullSendTab = False
        Me.txtCode.EnterSendTab = False
        Me.txtCode.Location = New System.Drawing.Point(324, 39)
        Me.txtCode.Maxlength = CType(32767, Short)
        Me.txtCode.Multiline = False
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnlyRead = False
        Me.txtCode.PasswordChar = ChrW(0)
        Me.txtCode.SelectionLength = 0
        Me.txtCode.SelectionStart = 0
        Me.txtCode.Size = New System.Drawing.Size(68, 21)
        Me.txtCode.TabIndex = 9
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtFang
        '
        Me.txtFang.BackColor = System.Drawing.Color.White
        Me.txtFang.Caption = "txtFang"
        Me.txtFang.Enabled = False
        Me.txtFang.EnterNullSendTab = False
        Me.txtFang.EnterSendTab = False
        Me.txtFang.Location = New System.Drawing.Point(88, 64)
        Me.txtFang.Maxlength = CType(32767, Short)
        Me.txtFang.Multiline = False
        Me.txtFang.Name = "txtFang"
        Me.txtFang.OnlyRead = False
        Me.txtFang.PasswordChar = ChrW(0)
        Me.txtFang.SelectionLength = 0
        Me.txtFang.SelectionStart = 0
        Me.txtFang.Size = New System.Drawing.Size(129, 21)
        Me.txtFang.TabIndex = 13
        Me.txtFang.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdCancel.Caption = "取消(&C)"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = CType(resources.GetObject("cmdCancel.Icon"), System.Drawing.Image)
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(321, 315)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 29)
        Me.cmdCancel.TabIndex = 6
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdPrint.Caption = "打印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = False
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(155, 315)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(80, 29)
        Me.cmdPrint.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(268, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "收据号："
        '
        'cboJiaoKuanMode
        '
        Me.cboJiaoKuanMode.BackColor = System.Drawing.Color.White
        Me.cboJiaoKuanMode.Caption = "cboJiaoKuanMode"
        Me.cboJiaoKuanMode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboJiaoKuanMode.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboJiaoKuanMode.EnterFindItem = True
        Me.cboJiaoKuanMode.EnterNullSendTab = False
        Me.cboJiaoKuanMode.EnterSendTab = True
        Me.cboJiaoKuanMode.Location = New System.Drawing.Point(324, 64)
        Me.cboJiaoKuanMode.MaxDropDownItemCounts = CType(8, Short)
        Me.cboJiaoKuanMode.Name = "cboJiaoKuanMode"
        Me.cboJiaoKuanMode.SelectedIndex = -1
        Me.cboJiaoKuanMode.Size = New System.Drawing.Size(183, 21)
        Me.cboJiaoKuanMode.TabIndex = 15
        Me.cboJiaoKuanMode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(256, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "交款方式："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(256, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "交款金额："
        '
        'txtJiaoKuanJinE
        '
        Me.txtJiaoKuanJinE.BackColor = System.Drawing.Color.White
        Me.txtJiaoKuanJinE.Caption = "txtJiaoKuanJinE"
        Me.txtJiaoKuanJinE.EnterNullSendTab = False
        Me.txtJiaoKuanJinE.EnterSendTab = True
        Me.txtJiaoKuanJinE.Location = New System.Drawing.Point(324, 89)
        Me.txtJiaoKuanJinE.Maxlength = CType(32767, Short)
        Me.txtJiaoKuanJinE.Multiline = False
        Me.txtJiaoKuanJinE.Name = "txtJiaoKuanJinE"
        Me.txtJiaoKuanJinE.OnlyRead = False
        Me.txtJiaoKuanJinE.PasswordChar = ChrW(0)
        Me.txtJiaoKuanJinE.SelectionLength = 0
        Me.txtJiaoKuanJinE.SelectionStart = 0
        Me.txtJiaoKuanJinE.Size = New System.Drawing.Size(183, 21)
        Me.txtJiaoKuanJinE.TabIndex = 19
        Me.txtJiaoKuanJinE.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtJiaoKuanJinE.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Caption = "txtID"
        Me.txtID.Enabled = False
        Me.txtID.EnterNullSendTab = False
        Me.txtID.EnterSendTab = False
        Me.txtID.Location = New System.Drawing.Point(474, 14)
        Me.txtID.Maxlength = CType(32767, Short)
        Me.txtID.Multiline = False
        Me.txtID.Name = "txtID"
        Me.txtID.OnlyRead = True
        Me.txtID.PasswordChar = ChrW(0)
        Me.txtID.SelectionLength = 0
        Me.txtID.SelectionStart = 0
        Me.txtID.Size = New System.Drawing.Size(33, 21)
        Me.txtID.TabIndex = 5
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtID.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(434, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "序号："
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
        Me.cboZhuang.Location = New System.Drawing.Point(88, 39)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(129, 21)
        Me.cboZhuang.TabIndex = 7
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(42, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "幢号："
        '
        'Separator1
        '
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(127, Byte), CType(157, Byte), CType(185, Byte))
        Me.Separator1.Location = New System.Drawing.Point(11, 300)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(566, 2)
        Me.Separator1.TabIndex = 2
        Me.Separator1.TabStop = False
        '
        'lblYuE
        '
        Me.lblYuE.AutoSize = True
        Me.lblYuE.ForeColor = System.Drawing.Color.Red
        Me.lblYuE.Location = New System.Drawing.Point(23, 323)
        Me.lblYuE.Name = "lblYuE"
        Me.lblYuE.Size = New System.Drawing.Size(66, 17)
        Me.lblYuE.TabIndex = 3
        Me.lblYuE.Text = "帐户余额："
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Caption = ""
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.txtFangCode)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtFang)
        Me.GroupBox1.Controls.Add(Me.txtJiaoKuanJinE)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.txtReceiptNo)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.cboJiaoKuanMode)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XPStyle
        Me.GroupBox1.LineColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(15, 174)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(558, 117)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txtFangCode
        '
        Me.txtFangCode.BackColor = System.Drawing.Color.White
        Me.txtFangCode.Caption = "txtFangCode"
        Me.txtFangCode.EnterNullSendTab = False
        Me.txtFangCode.EnterSendTab = False
        Me.txtFangCode.Location = New System.Drawing.Point(441, 39)
        Me.txtFangCode.Maxlength = CType(32767, Short)
        Me.txtFangCode.Multiline = False
        Me.txtFangCode.Name = "txtFangCode"
        Me.txtFangCode.OnlyRead = False
        Me.txtFangCode.PasswordChar = ChrW(0)
        Me.txtFangCode.SelectionLength = 0
        Me.txtFangCode.SelectionStart = 0
        Me.txtFangCode.Size = New System.Drawing.Size(66, 21)
        Me.txtFangCode.TabIndex = 11
        Me.txtFangCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFangCode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(402, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 17)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "房号："
        '
        'frmZhangHuYuChun
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(590, 360)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.lblYuE)
        Me.Controls.Add(Me.Separator1)
        Me.Name = "frmZhangHuYuChun"
        Me.Tag = ""
        Me.Text = "帐户资金预存"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
