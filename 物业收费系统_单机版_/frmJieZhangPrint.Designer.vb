<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJieZhangPrint
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents pgb As XP_Style_Control_Library.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cboOperator As XP_Style_Control_Library.ComboBox
    Friend WithEvents DatePicker1 As XP_Style_Control_Library.DatePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboReceipt As XP_Style_Control_Library.ComboBox
    Friend WithEvents lblYuCun As System.Windows.Forms.Label
    Friend WithEvents lblTuiKuan As System.Windows.Forms.Label
    Friend WithEvents lblXianJin As System.Windows.Forms.Label
    Friend WithEvents lblShiShou As System.Windows.Forms.Label
    Friend WithEvents lblYouXiaoFee As System.Windows.Forms.Label
    Friend WithEvents lblZhuoFeiFee As System.Windows.Forms.Label
    Friend WithEvents lblYuChunMoney As System.Windows.Forms.Label
    Friend WithEvents lblTuiFeiMoney As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblTuiFei As System.Windows.Forms.Label

    'Form 需要 Windows Form 设计器。
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows Form 设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJieZhangPrint))
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.lblYuCun = New System.Windows.Forms.Label
        Me.lblTuiKuan = New System.Windows.Forms.Label
        Me.lblXianJin = New System.Windows.Forms.Label
        Me.lblShiShou = New System.Windows.Forms.Label
        Me.lblYouXiaoFee = New System.Windows.Forms.Label
        Me.lblZhuoFeiFee = New System.Windows.Forms.Label
        Me.lblYuChunMoney = New System.Windows.Forms.Label
        Me.lblTuiFeiMoney = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblTuiFei = New System.Windows.Forms.Label
        Me.pgb = New XP_Style_Control_Library.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cboOperator = New XP_Style_Control_Library.ComboBox
        Me.DatePicker1 = New XP_Style_Control_Library.DatePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboReceipt = New XP_Style_Control_Library.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(513, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "单位：元"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Caption = ""
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.lblYuCun)
        Me.GroupBox1.Controls.Add(Me.lblTuiKuan)
        Me.GroupBox1.Controls.Add(Me.lblXianJin)
        Me.GroupBox1.Controls.Add(Me.lblShiShou)
        Me.GroupBox1.Controls.Add(Me.lblYouXiaoFee)
        Me.GroupBox1.Controls.Add(Me.lblZhuoFeiFee)
        Me.GroupBox1.Controls.Add(Me.lblYuChunMoney)
        Me.GroupBox1.Controls.Add(Me.lblTuiFeiMoney)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lblTuiFei)
        Me.GroupBox1.Controls.Add(Me.pgb)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(13, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(562, 224)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'lblYuCun
        '
        Me.lblYuCun.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblYuCun.ForeColor = System.Drawing.Color.Black
        Me.lblYuCun.Location = New System.Drawing.Point(112, 32)
        Me.lblYuCun.Name = "lblYuCun"
        Me.lblYuCun.Size = New System.Drawing.Size(94, 14)
        Me.lblYuCun.TabIndex = 1
        Me.lblYuCun.Text = "lblYuCun"
        Me.lblYuCun.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTuiKuan
        '
        Me.lblTuiKuan.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTuiKuan.ForeColor = System.Drawing.Color.Black
        Me.lblTuiKuan.Location = New System.Drawing.Point(112, 56)
        Me.lblTuiKuan.Name = "lblTuiKuan"
        Me.lblTuiKuan.Size = New System.Drawing.Size(94, 14)
        Me.lblTuiKuan.TabIndex = 3
        Me.lblTuiKuan.Text = "lblTuiKuan"
        Me.lblTuiKuan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblXianJin
        '
        Me.lblXianJin.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblXianJin.ForeColor = System.Drawing.Color.Black
        Me.lblXianJin.Location = New System.Drawing.Point(112, 96)
        Me.lblXianJin.Name = "lblXianJin"
        Me.lblXianJin.Size = New System.Drawing.Size(94, 14)
        Me.lblXianJin.TabIndex = 5
        Me.lblXianJin.Text = "lblXianJin"
        Me.lblXianJin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblShiShou
        '
        Me.lblShiShou.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblShiShou.ForeColor = System.Drawing.Color.Black
        Me.lblShiShou.Location = New System.Drawing.Point(112, 168)
        Me.lblShiShou.Name = "lblShiShou"
        Me.lblShiShou.Size = New System.Drawing.Size(94, 14)
        Me.lblShiShou.TabIndex = 9
        Me.lblShiShou.Text = "lblShiShou"
        Me.lblShiShou.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYouXiaoFee
        '
        Me.lblYouXiaoFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblYouXiaoFee.ForeColor = System.Drawing.Color.Black
        Me.lblYouXiaoFee.Location = New System.Drawing.Point(450, 64)
        Me.lblYouXiaoFee.Name = "lblYouXiaoFee"
        Me.lblYouXiaoFee.Size = New System.Drawing.Size(66, 14)
        Me.lblYouXiaoFee.TabIndex = 12
        Me.lblYouXiaoFee.Text = "lblYouXiaoFee"
        Me.lblYouXiaoFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZhuoFeiFee
        '
        Me.lblZhuoFeiFee.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblZhuoFeiFee.ForeColor = System.Drawing.Color.Black
        Me.lblZhuoFeiFee.Location = New System.Drawing.Point(450, 88)
        Me.lblZhuoFeiFee.Name = "lblZhuoFeiFee"
        Me.lblZhuoFeiFee.Size = New System.Drawing.Size(66, 14)
        Me.lblZhuoFeiFee.TabIndex = 14
        Me.lblZhuoFeiFee.Text = "lblZhuoFeiFee"
        Me.lblZhuoFeiFee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblYuChunMoney
        '
        Me.lblYuChunMoney.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblYuChunMoney.ForeColor = System.Drawing.Color.Black
        Me.lblYuChunMoney.Location = New System.Drawing.Point(450, 120)
        Me.lblYuChunMoney.Name = "lblYuChunMoney"
        Me.lblYuChunMoney.Size = New System.Drawing.Size(66, 14)
        Me.lblYuChunMoney.TabIndex = 17
        Me.lblYuChunMoney.Text = "lblYuChunMoney"
        Me.lblYuChunMoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTuiFeiMoney
        '
        Me.lblTuiFeiMoney.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTuiFeiMoney.ForeColor = System.Drawing.Color.Black
        Me.lblTuiFeiMoney.Location = New System.Drawing.Point(450, 144)
        Me.lblTuiFeiMoney.Name = "lblTuiFeiMoney"
        Me.lblTuiFeiMoney.Size = New System.Drawing.Size(66, 14)
        Me.lblTuiFeiMoney.TabIndex = 19
        Me.lblTuiFeiMoney.Text = "lblTuiFeiMoney"
        Me.lblTuiFeiMoney.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(46, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "预存金额："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(46, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "退款金额："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "实收金额："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(300, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "资金收据(张)："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(300, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 17)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "费用收据(张)："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(410, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "收费："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(410, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "退款："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(410, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "退费："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(410, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 17)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "预存："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(46, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 17)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "现金支付："
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(46, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 17)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "退费金额："
        '
        'lblTuiFei
        '
        Me.lblTuiFei.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTuiFei.ForeColor = System.Drawing.Color.Black
        Me.lblTuiFei.Location = New System.Drawing.Point(112, 120)
        Me.lblTuiFei.Name = "lblTuiFei"
        Me.lblTuiFei.Size = New System.Drawing.Size(94, 14)
        Me.lblTuiFei.TabIndex = 7
        Me.lblTuiFei.Text = "lblTuiFei"
        Me.lblTuiFei.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pgb
        '
        Me.pgb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pgb.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgb.Location = New System.Drawing.Point(0, 206)
        Me.pgb.Maximum = CType(100, Long)
        Me.pgb.Minimum = CType(0, Long)
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(562, 18)
        Me.pgb.TabIndex = 20
        Me.pgb.Value = CType(50, Long)
        Me.pgb.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "操作员："
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmdRefresh)
        Me.Panel1.Controls.Add(Me.cmdReturn)
        Me.Panel1.Controls.Add(Me.cmdPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 278)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 63)
        Me.Panel1.TabIndex = 8
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdRefresh.Caption = "刷新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(350, 14)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(100, 34)
        Me.cmdRefresh.TabIndex = 1
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(460, 14)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(100, 34)
        Me.cmdReturn.TabIndex = 2
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdPrint.Caption = "打印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = False
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(240, 14)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 34)
        Me.cmdPrint.TabIndex = 0
        '
        'cboOperator
        '
        Me.cboOperator.BackColor = System.Drawing.Color.White
        Me.cboOperator.Caption = "cboOperator"
        Me.cboOperator.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOperator.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboOperator.EnterFindItem = True
        Me.cboOperator.EnterNullSendTab = False
        Me.cboOperator.EnterSendTab = True
        Me.cboOperator.Location = New System.Drawing.Point(70, 14)
        Me.cboOperator.MaxDropDownItemCounts = CType(8, Short)
        Me.cboOperator.Name = "cboOperator"
        Me.cboOperator.SelectedIndex = -1
        Me.cboOperator.Size = New System.Drawing.Size(98, 21)
        Me.cboOperator.TabIndex = 1
        Me.cboOperator.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'DatePicker1
        '
        Me.DatePicker1.BackColor = System.Drawing.Color.White
        Me.DatePicker1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DatePicker1.EnterSendTab = True
        Me.DatePicker1.Location = New System.Drawing.Point(230, 14)
        Me.DatePicker1.Name = "DatePicker1"
        Me.DatePicker1.Size = New System.Drawing.Size(88, 21)
        Me.DatePicker1.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(178, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 17)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "操作员："
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(328, 18)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 17)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "收据号："
        '
        'cboReceipt
        '
        Me.cboReceipt.BackColor = System.Drawing.Color.White
        Me.cboReceipt.Caption = "cboOperator"
        Me.cboReceipt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboReceipt.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboReceipt.EnterFindItem = True
        Me.cboReceipt.EnterNullSendTab = False
        Me.cboReceipt.EnterSendTab = True
        Me.cboReceipt.Location = New System.Drawing.Point(380, 14)
        Me.cboReceipt.MaxDropDownItemCounts = CType(8, Short)
        Me.cboReceipt.Name = "cboReceipt"
        Me.cboReceipt.SelectedIndex = -1
        Me.cboReceipt.Size = New System.Drawing.Size(104, 21)
        Me.cboReceipt.TabIndex = 5
        Me.cboReceipt.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'frmJieZhangPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(584, 341)
        Me.Controls.Add(Me.DatePicker1)
        Me.Controls.Add(Me.cboOperator)
        Me.Controls.Add(Me.cboReceipt)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmJieZhangPrint"
        Me.Text = "结帐单补打"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
