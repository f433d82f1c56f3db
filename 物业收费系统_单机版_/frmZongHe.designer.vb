<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZongHe
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtFangCode As XP_Style_Control_Library.TextBox
    Friend WithEvents cboJiaoFeiFangShi As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdStart As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtReceipt As XP_Style_Control_Library.TextBox
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents txtFeeTotal As XP_Style_Control_Library.TextBox
    Friend WithEvents txtCash As XP_Style_Control_Library.TextBox
    Friend WithEvents txtGiveChange As XP_Style_Control_Library.TextBox
    Friend WithEvents Separator2 As XP_Style_Control_Library.Separator
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtID As XP_Style_Control_Library.TextBox
    Friend WithEvents grdFee As XP_Style_Control_Library.EditGrid
    Friend WithEvents GroupBox3 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboDanyuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents txtAccountBalance As XP_Style_Control_Library.TextBox
    Friend WithEvents gpxInput As XP_Style_Control_Library.GroupBox
    Friend WithEvents chkTurnTo As XP_Style_Control_Library.CheckBox
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    'Windows 窗体设计器要求以下过程
    'Windows 窗体设计器可以修改它。
    '不要用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmZongHe))
        Me.txtFangCode = New XP_Style_Control_Library.TextBox
        Me.txtAccountBalance = New XP_Style_Control_Library.TextBox
        Me.cboJiaoFeiFangShi = New XP_Style_Control_Library.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblCaption = New System.Windows.Forms.Label
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdStart = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtReceipt = New XP_Style_Control_Library.TextBox
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.txtID = New XP_Style_Control_Library.TextBox
        Me.txtFeeTotal = New XP_Style_Control_Library.TextBox
        Me.txtCash = New XP_Style_Control_Library.TextBox
        Me.txtGiveChange = New XP_Style_Control_Library.TextBox
        Me.Separator2 = New XP_Style_Control_Library.Separator
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.cboDanyuan = New XP_Style_Control_Library.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.gpxInput = New XP_Style_Control_Library.GroupBox
        Me.grdFee = New XP_Style_Control_Library.EditGrid
        Me.GroupBox3 = New XP_Style_Control_Library.GroupBox
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.chkTurnTo = New XP_Style_Control_Library.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.gpxInput.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFangCode
        '
        Me.txtFangCode.BackColor = System.Drawing.SystemColors.Info
        Me.txtFangCode.Caption = "txtFangCode"
        Me.txtFangCode.EnterNullSendTab = False
        Me.txtFangCode.EnterSendTab = False
        Me.txtFangCode.Location = New System.Drawing.Point(78, 66)
        Me.txtFangCode.Maxlength = CType(32767, Short)
        Me.txtFangCode.Multiline = False
        Me.txtFangCode.Name = "txtFangCode"
        Me.txtFangCode.OnlyNumeric = False
        Me.txtFangCode.OnlyRead = False
        Me.txtFangCode.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtFangCode.SelectionLength = 0
        Me.txtFangCode.SelectionStart = 0
        Me.txtFangCode.Size = New System.Drawing.Size(118, 21)
        Me.txtFangCode.TabIndex = 5
        Me.txtFangCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFangCode.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtAccountBalance
        '
        Me.txtAccountBalance.BackColor = System.Drawing.Color.White
        Me.txtAccountBalance.Caption = "txtAccountBalance"
        Me.txtAccountBalance.EnterNullSendTab = False
        Me.txtAccountBalance.EnterSendTab = True
        Me.txtAccountBalance.ForeColor = System.Drawing.Color.ForestGreen
        Me.txtAccountBalance.Location = New System.Drawing.Point(392, 16)
        Me.txtAccountBalance.Maxlength = CType(32767, Short)
        Me.txtAccountBalance.Multiline = False
        Me.txtAccountBalance.Name = "txtAccountBalance"
        Me.txtAccountBalance.OnlyNumeric = False
        Me.txtAccountBalance.OnlyRead = True
        Me.txtAccountBalance.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtAccountBalance.SelectionLength = 0
        Me.txtAccountBalance.SelectionStart = 0
        Me.txtAccountBalance.Size = New System.Drawing.Size(60, 21)
        Me.txtAccountBalance.TabIndex = 3
        Me.txtAccountBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtAccountBalance.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboJiaoFeiFangShi
        '
        Me.cboJiaoFeiFangShi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboJiaoFeiFangShi.BackColor = System.Drawing.Color.White
        Me.cboJiaoFeiFangShi.Caption = "cboJiaoFeiFangShi"
        Me.cboJiaoFeiFangShi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboJiaoFeiFangShi.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboJiaoFeiFangShi.Enabled = False
        Me.cboJiaoFeiFangShi.EnterFindItem = True
        Me.cboJiaoFeiFangShi.EnterNullSendTab = False
        Me.cboJiaoFeiFangShi.EnterSendTab = True
        Me.cboJiaoFeiFangShi.Location = New System.Drawing.Point(112, 340)
        Me.cboJiaoFeiFangShi.MaxDropDownItemCounts = CType(8, Short)
        Me.cboJiaoFeiFangShi.Name = "cboJiaoFeiFangShi"
        Me.cboJiaoFeiFangShi.OnlyNumeric = False
        Me.cboJiaoFeiFangShi.OnlyRead = False
        Me.cboJiaoFeiFangShi.SelectedIndex = -1
        Me.cboJiaoFeiFangShi.SelectionLength = 0
        Me.cboJiaoFeiFangShi.SelectionStart = 0
        Me.cboJiaoFeiFangShi.Size = New System.Drawing.Size(128, 21)
        Me.cboJiaoFeiFangShi.TabIndex = 7
        Me.cboJiaoFeiFangShi.TabStop = False
        Me.cboJiaoFeiFangShi.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "收据号："
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.White
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdReturn.Location = New System.Drawing.Point(630, 382)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(90, 30)
        Me.cmdReturn.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "房号(&F)："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(200, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "费用合计："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "费用项目："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.ForestGreen
        Me.Label12.Location = New System.Drawing.Point(330, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 17)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "帐户余额："
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(48, 343)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 17)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "缴费方式："
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(275, 343)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 17)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "实收现金："
        '
        'lblCaption
        '
        Me.lblCaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Location = New System.Drawing.Point(502, 343)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(66, 17)
        Me.lblCaption.TabIndex = 10
        Me.lblCaption.Text = "现金找零："
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.Color.White
        Me.cmdOK.Caption = "确定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Icon = CType(resources.GetObject("cmdOK.Icon"), System.Drawing.Image)
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdOK.Location = New System.Drawing.Point(336, 382)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 30)
        Me.cmdOK.TabIndex = 16
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.BackColor = System.Drawing.Color.White
        Me.cmdStart.Caption = "开始"
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStart.EnterRaiseClick = True
        Me.cmdStart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdStart.Icon = CType(resources.GetObject("cmdStart.Icon"), System.Drawing.Image)
        Me.cmdStart.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdStart.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdStart.Location = New System.Drawing.Point(532, 382)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(90, 30)
        Me.cmdStart.TabIndex = 18
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.White
        Me.cmdPrint.Caption = "打印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdPrint.Location = New System.Drawing.Point(124, 382)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(83, 30)
        Me.cmdPrint.TabIndex = 14
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.Caption = "取消"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Icon = CType(resources.GetObject("cmdCancel.Icon"), System.Drawing.Image)
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdCancel.Location = New System.Drawing.Point(434, 382)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 30)
        Me.cmdCancel.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 45)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 17)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "档号(&D)："
        '
        'txtReceipt
        '
        Me.txtReceipt.BackColor = System.Drawing.Color.White
        Me.txtReceipt.Caption = "txtReceipt"
        Me.txtReceipt.EnterNullSendTab = False
        Me.txtReceipt.EnterSendTab = False
        Me.txtReceipt.Location = New System.Drawing.Point(78, 18)
        Me.txtReceipt.Maxlength = CType(32767, Short)
        Me.txtReceipt.Multiline = False
        Me.txtReceipt.Name = "txtReceipt"
        Me.txtReceipt.OnlyNumeric = False
        Me.txtReceipt.OnlyRead = True
        Me.txtReceipt.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtReceipt.SelectionLength = 0
        Me.txtReceipt.SelectionStart = 0
        Me.txtReceipt.Size = New System.Drawing.Size(118, 21)
        Me.txtReceipt.TabIndex = 1
        Me.txtReceipt.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtReceipt.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.White
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(12, 368)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(720, 2)
        Me.Separator1.TabIndex = 12
        Me.Separator1.TabStop = False
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.AliceBlue
        Me.txtID.Caption = "txtID"
        Me.txtID.EnterNullSendTab = False
        Me.txtID.EnterSendTab = False
        Me.txtID.Location = New System.Drawing.Point(78, 42)
        Me.txtID.Maxlength = CType(32767, Short)
        Me.txtID.Multiline = False
        Me.txtID.Name = "txtID"
        Me.txtID.OnlyNumeric = False
        Me.txtID.OnlyRead = False
        Me.txtID.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtID.SelectionLength = 0
        Me.txtID.SelectionStart = 0
        Me.txtID.Size = New System.Drawing.Size(118, 21)
        Me.txtID.TabIndex = 3
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtID.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtFeeTotal
        '
        Me.txtFeeTotal.BackColor = System.Drawing.Color.White
        Me.txtFeeTotal.Caption = "txtFeeTotal"
        Me.txtFeeTotal.EnterNullSendTab = False
        Me.txtFeeTotal.EnterSendTab = True
        Me.txtFeeTotal.Location = New System.Drawing.Point(262, 16)
        Me.txtFeeTotal.Maxlength = CType(32767, Short)
        Me.txtFeeTotal.Multiline = False
        Me.txtFeeTotal.Name = "txtFeeTotal"
        Me.txtFeeTotal.OnlyNumeric = False
        Me.txtFeeTotal.OnlyRead = True
        Me.txtFeeTotal.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtFeeTotal.SelectionLength = 0
        Me.txtFeeTotal.SelectionStart = 0
        Me.txtFeeTotal.Size = New System.Drawing.Size(60, 21)
        Me.txtFeeTotal.TabIndex = 1
        Me.txtFeeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFeeTotal.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtCash
        '
        Me.txtCash.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCash.BackColor = System.Drawing.Color.White
        Me.txtCash.Caption = "txtCash"
        Me.txtCash.Enabled = False
        Me.txtCash.EnterNullSendTab = False
        Me.txtCash.EnterSendTab = False
        Me.txtCash.Location = New System.Drawing.Point(339, 340)
        Me.txtCash.Maxlength = CType(32767, Short)
        Me.txtCash.Multiline = False
        Me.txtCash.Name = "txtCash"
        Me.txtCash.OnlyNumeric = False
        Me.txtCash.OnlyRead = False
        Me.txtCash.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtCash.SelectionLength = 0
        Me.txtCash.SelectionStart = 0
        Me.txtCash.Size = New System.Drawing.Size(128, 21)
        Me.txtCash.TabIndex = 9
        Me.txtCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCash.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtGiveChange
        '
        Me.txtGiveChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtGiveChange.BackColor = System.Drawing.Color.White
        Me.txtGiveChange.Caption = "txtGiveChange"
        Me.txtGiveChange.Enabled = False
        Me.txtGiveChange.EnterNullSendTab = False
        Me.txtGiveChange.EnterSendTab = True
        Me.txtGiveChange.Location = New System.Drawing.Point(566, 340)
        Me.txtGiveChange.Maxlength = CType(32767, Short)
        Me.txtGiveChange.Multiline = False
        Me.txtGiveChange.Name = "txtGiveChange"
        Me.txtGiveChange.OnlyNumeric = False
        Me.txtGiveChange.OnlyRead = True
        Me.txtGiveChange.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtGiveChange.SelectionLength = 0
        Me.txtGiveChange.SelectionStart = 0
        Me.txtGiveChange.Size = New System.Drawing.Size(128, 21)
        Me.txtGiveChange.TabIndex = 11
        Me.txtGiveChange.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtGiveChange.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Separator2
        '
        Me.Separator2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator2.BackColor = System.Drawing.Color.White
        Me.Separator2.CausesValidation = False
        Me.Separator2.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator2.Location = New System.Drawing.Point(12, 328)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator2.ShadowColor = System.Drawing.Color.White
        Me.Separator2.Size = New System.Drawing.Size(720, 2)
        Me.Separator2.TabIndex = 5
        Me.Separator2.TabStop = False
        '
        'grd
        '
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "姓名"
        Me.grd.AutoNextRowCol = 3
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.White
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = "业主列表"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.CaptionColor = System.Drawing.Color.RoyalBlue
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|档号|房号|姓名"
        Me.grd.ColNameString = "序号|档号|房号|姓名"
        Me.grd.Cols = 4
        Me.grd.ColSel = 3
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "30|||90|"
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
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(10, 12)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Free
        Me.grd.MulSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Both
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = True
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(244, 308)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Caption = "物业条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboDanyuan)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(266, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 94)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "物业条件"
        '
        'cboDanyuan
        '
        Me.cboDanyuan.BackColor = System.Drawing.Color.White
        Me.cboDanyuan.Caption = "cboDanyuan"
        Me.cboDanyuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanyuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboDanyuan.EnterFindItem = True
        Me.cboDanyuan.EnterNullSendTab = False
        Me.cboDanyuan.EnterSendTab = False
        Me.cboDanyuan.Location = New System.Drawing.Point(78, 64)
        Me.cboDanyuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanyuan.Name = "cboDanyuan"
        Me.cboDanyuan.OnlyNumeric = False
        Me.cboDanyuan.OnlyRead = False
        Me.cboDanyuan.SelectedIndex = -1
        Me.cboDanyuan.SelectionLength = 0
        Me.cboDanyuan.SelectionStart = 0
        Me.cboDanyuan.Size = New System.Drawing.Size(120, 21)
        Me.cboDanyuan.TabIndex = 5
        Me.cboDanyuan.TabStop = False
        Me.cboDanyuan.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 17)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "幢  号："
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(24, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(54, 17)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "单元号："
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(78, 16)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(120, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.TabStop = False
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 17)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "小  区："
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
        Me.cboZhuang.Location = New System.Drawing.Point(78, 40)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.OnlyNumeric = False
        Me.cboZhuang.OnlyRead = False
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.SelectionLength = 0
        Me.cboZhuang.SelectionStart = 0
        Me.cboZhuang.Size = New System.Drawing.Size(120, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.TabStop = False
        Me.cboZhuang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'gpxInput
        '
        Me.gpxInput.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.gpxInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpxInput.BackColor = System.Drawing.Color.White
        Me.gpxInput.Caption = "输入栏目"
        Me.gpxInput.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.gpxInput.CausesValidation = False
        Me.gpxInput.Controls.Add(Me.Label1)
        Me.gpxInput.Controls.Add(Me.txtReceipt)
        Me.gpxInput.Controls.Add(Me.txtID)
        Me.gpxInput.Controls.Add(Me.Label18)
        Me.gpxInput.Controls.Add(Me.Label2)
        Me.gpxInput.Controls.Add(Me.txtFangCode)
        Me.gpxInput.Enabled = False
        Me.gpxInput.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.gpxInput.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.gpxInput.Location = New System.Drawing.Point(510, 180)
        Me.gpxInput.Name = "gpxInput"
        Me.gpxInput.Size = New System.Drawing.Size(224, 94)
        Me.gpxInput.TabIndex = 3
        Me.gpxInput.TabStop = False
        Me.gpxInput.Text = "输入栏目"
        '
        'grdFee
        '
        Me.grdFee.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdFee.ArrowMove = True
        Me.grdFee.AutoColWidth = "费用名称"
        Me.grdFee.AutoNextRowCol = 9
        Me.grdFee.AutoNextRowColName = ""
        Me.grdFee.BackColor = System.Drawing.Color.White
        Me.grdFee.BackColorBkg = System.Drawing.Color.White
        Me.grdFee.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grdFee.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grdFee.Caption = "未  缴  费  费  用  明  细"
        Me.grdFee.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grdFee.CaptionColor = System.Drawing.Color.RoyalBlue
        Me.grdFee.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdFee.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdFee.Col = 1
        Me.grdFee.ColCaption = "序号|年度|月份|费用编码|费用名称|上期读数|本期读数|计费用量|费率|金额|"
        Me.grdFee.ColNameString = "序号|年度|月份|费用编码|费用名称|上期读数|本期读数|计费用量|费率|金额|"
        Me.grdFee.Cols = 10
        Me.grdFee.ColSel = 9
        Me.grdFee.ColSign = False
        Me.grdFee.ColumnWidth_Design = "30|40|30|0|117|55|55|55|30|55||"
        Me.grdFee.DeleteCell = True
        Me.grdFee.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grdFee.EditMode = False
        Me.grdFee.EmptySetSign = False
        Me.grdFee.FixedCols = 1
        Me.grdFee.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grdFee.FixedRows = 1
        Me.grdFee.FlatManner = False
        Me.grdFee.FootNote = ""
        Me.grdFee.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grdFee.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grdFee.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdFee.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grdFee.ForeColorSel = System.Drawing.Color.Black
        Me.grdFee.GridBackColor = System.Drawing.SystemColors.Window
        Me.grdFee.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grdFee.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdFee.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grdFee.LeftCol = 1
        Me.grdFee.LetAlone = False
        Me.grdFee.Location = New System.Drawing.Point(264, 12)
        Me.grdFee.LockedCell = False
        Me.grdFee.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Free
        Me.grdFee.MulSelect = True
        Me.grdFee.Name = "grdFee"
        Me.grdFee.ReDraw = True
        Me.grdFee.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Both
        Me.grdFee.Row = 1
        Me.grdFee.Rows = 3
        Me.grdFee.RowSel = 1
        Me.grdFee.RowSign = True
        Me.grdFee.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grdFee.SelectionLength = 0
        Me.grdFee.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grdFee.SelectionStart = 1
        Me.grdFee.SignChar_Selected = ""
        Me.grdFee.SignChar_UnSelected = ""
        Me.grdFee.Size = New System.Drawing.Size(472, 158)
        Me.grdFee.TabIndex = 1
        Me.grdFee.TopRow = 1
        Me.grdFee.WheelCols = 1
        Me.grdFee.WheelRows = 3
        Me.grdFee.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Caption = ""
        Me.GroupBox3.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox3.CausesValidation = False
        Me.GroupBox3.Controls.Add(Me.cboFeeItem)
        Me.GroupBox3.Controls.Add(Me.txtFeeTotal)
        Me.GroupBox3.Controls.Add(Me.txtAccountBalance)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox3.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(266, 274)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(468, 46)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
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
        Me.cboFeeItem.Location = New System.Drawing.Point(72, 16)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.OnlyNumeric = False
        Me.cboFeeItem.OnlyRead = False
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.SelectionLength = 0
        Me.cboFeeItem.SelectionStart = 0
        Me.cboFeeItem.Size = New System.Drawing.Size(120, 21)
        Me.cboFeeItem.TabIndex = 20
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.Color.White
        Me.cmdRefresh.Caption = "刷新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdRefresh.Location = New System.Drawing.Point(36, 382)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(82, 30)
        Me.cmdRefresh.TabIndex = 13
        '
        'chkTurnTo
        '
        Me.chkTurnTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTurnTo.BackColor = System.Drawing.Color.White
        Me.chkTurnTo.Caption = "转入帐户"
        Me.chkTurnTo.Checked = False
        Me.chkTurnTo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTurnTo.Enabled = False
        Me.chkTurnTo.EnterSendTab = True
        Me.chkTurnTo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.chkTurnTo.Location = New System.Drawing.Point(262, 389)
        Me.chkTurnTo.Name = "chkTurnTo"
        Me.chkTurnTo.Size = New System.Drawing.Size(66, 19)
        Me.chkTurnTo.TabIndex = 15
        '
        'frmZongHe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(746, 425)
        Me.Controls.Add(Me.gpxInput)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.txtCash)
        Me.Controls.Add(Me.txtGiveChange)
        Me.Controls.Add(Me.grdFee)
        Me.Controls.Add(Me.cboJiaoFeiFangShi)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.chkTurnTo)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.Separator2)
        Me.Name = "frmZongHe"
        Me.Tag = ""
        Me.Text = "费用综合收费页面"
        Me.GroupBox1.ResumeLayout(False)
        Me.gpxInput.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
