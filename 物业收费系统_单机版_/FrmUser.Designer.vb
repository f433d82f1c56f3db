Partial Friend Class FrmUser
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmUser))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboUser = New XP_Style_Control_Library.ComboBox
        Me.cmdExit = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdEdit = New XP_Style_Control_Library.Button
        Me.cmdAdd = New XP_Style_Control_Library.Button
        Me.cmdDelete = New XP_Style_Control_Library.Button
        Me.txtName = New XP_Style_Control_Library.TextBox
        Me.txtUser = New XP_Style_Control_Library.TextBox
        Me.TxtPassword = New XP_Style_Control_Library.TextBox
        Me.cboPope = New XP_Style_Control_Library.ComboBox
        Me.txtbeizhu = New XP_Style_Control_Library.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me._lblLabels_3 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLabels = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmdLookPassWord = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cboUser
        '
        Me.cboUser.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cboUser.Caption = "cboUser"
        Me.cboUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboUser.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.Simple
        Me.cboUser.EnterFindItem = True
        Me.cboUser.EnterNullSendTab = False
        Me.cboUser.EnterSendTab = True
        Me.cboUser.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboUser.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboUser.Location = New System.Drawing.Point(44, 26)
        Me.cboUser.MaxDropDownItemCounts = CType(8, Short)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.OnlyNumeric = False
        Me.cboUser.OnlyRead = False
        Me.cboUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboUser.SelectedIndex = -1
        Me.cboUser.SelectionLength = 0
        Me.cboUser.SelectionStart = 0
        Me.cboUser.Size = New System.Drawing.Size(174, 229)
        Me.cboUser.TabIndex = 19
        Me.cboUser.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdExit.Caption = "返回"
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.EnterRaiseClick = True
        Me.cmdExit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdExit.Icon = CType(resources.GetObject("cmdExit.Icon"), System.Drawing.Image)
        Me.cmdExit.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdExit.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdExit.Location = New System.Drawing.Point(454, 288)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(80, 28)
        Me.cmdExit.TabIndex = 18
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdCancel.Caption = "取消(&C)"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdCancel.Location = New System.Drawing.Point(368, 288)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(80, 28)
        Me.cmdCancel.TabIndex = 17
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdOK.Caption = "确定(&D)"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdOK.Location = New System.Drawing.Point(282, 288)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(80, 28)
        Me.cmdOK.TabIndex = 16
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdEdit.Caption = "编辑(&E)"
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.EnterRaiseClick = True
        Me.cmdEdit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdEdit.Icon = Nothing
        Me.cmdEdit.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdEdit.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdEdit.Location = New System.Drawing.Point(196, 288)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(80, 28)
        Me.cmdEdit.TabIndex = 15
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdAdd.Caption = "添加(&A)"
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAdd.EnterRaiseClick = True
        Me.cmdAdd.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdAdd.Icon = Nothing
        Me.cmdAdd.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdAdd.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdAdd.Location = New System.Drawing.Point(110, 288)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAdd.Size = New System.Drawing.Size(80, 28)
        Me.cmdAdd.TabIndex = 14
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdDelete.Caption = "删除"
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.EnterRaiseClick = True
        Me.cmdDelete.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdDelete.Icon = CType(resources.GetObject("cmdDelete.Icon"), System.Drawing.Image)
        Me.cmdDelete.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdDelete.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdDelete.Location = New System.Drawing.Point(24, 288)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(80, 28)
        Me.cmdDelete.TabIndex = 13
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Enabled = False
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = True
        Me.txtName.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(332, 67)
        Me.txtName.Maxlength = CType(32767, Short)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyNumeric = False
        Me.txtName.OnlyRead = False
        Me.txtName.PasswordChar = vbNullChar
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(169, 21)
        Me.txtName.TabIndex = 5
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.Color.White
        Me.txtUser.Caption = "txtUser"
        Me.txtUser.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUser.Enabled = False
        Me.txtUser.EnterNullSendTab = False
        Me.txtUser.EnterSendTab = True
        Me.txtUser.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtUser.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUser.Location = New System.Drawing.Point(332, 34)
        Me.txtUser.Maxlength = CType(32767, Short)
        Me.txtUser.Multiline = False
        Me.txtUser.Name = "txtUser"
        Me.txtUser.OnlyNumeric = False
        Me.txtUser.OnlyRead = False
        Me.txtUser.PasswordChar = vbNullChar
        Me.txtUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUser.SelectionLength = 0
        Me.txtUser.SelectionStart = 0
        Me.txtUser.Size = New System.Drawing.Size(169, 21)
        Me.txtUser.TabIndex = 4
        Me.txtUser.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtUser.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'TxtPassword
        '
        Me.TxtPassword.BackColor = System.Drawing.Color.White
        Me.TxtPassword.Caption = "TxtPassword"
        Me.TxtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPassword.Enabled = False
        Me.TxtPassword.EnterNullSendTab = False
        Me.TxtPassword.EnterSendTab = True
        Me.TxtPassword.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPassword.Location = New System.Drawing.Point(332, 100)
        Me.TxtPassword.Maxlength = CType(32767, Short)
        Me.TxtPassword.Multiline = False
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.OnlyNumeric = False
        Me.TxtPassword.OnlyRead = False
        Me.TxtPassword.PasswordChar = "*"
        Me.TxtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPassword.SelectionLength = 0
        Me.TxtPassword.SelectionStart = 0
        Me.TxtPassword.Size = New System.Drawing.Size(124, 21)
        Me.TxtPassword.TabIndex = 3
        Me.TxtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.TxtPassword.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboPope
        '
        Me.cboPope.BackColor = System.Drawing.SystemColors.Window
        Me.cboPope.Caption = "cboPope"
        Me.cboPope.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPope.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboPope.Enabled = False
        Me.cboPope.EnterFindItem = True
        Me.cboPope.EnterNullSendTab = False
        Me.cboPope.EnterSendTab = False
        Me.cboPope.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboPope.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPope.Location = New System.Drawing.Point(332, 133)
        Me.cboPope.MaxDropDownItemCounts = CType(8, Short)
        Me.cboPope.Name = "cboPope"
        Me.cboPope.OnlyNumeric = False
        Me.cboPope.OnlyRead = False
        Me.cboPope.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPope.SelectedIndex = -1
        Me.cboPope.SelectionLength = 0
        Me.cboPope.SelectionStart = 0
        Me.cboPope.Size = New System.Drawing.Size(169, 21)
        Me.cboPope.TabIndex = 2
        Me.cboPope.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtbeizhu
        '
        Me.txtbeizhu.BackColor = System.Drawing.Color.White
        Me.txtbeizhu.Caption = "txtbeizhu"
        Me.txtbeizhu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtbeizhu.Enabled = False
        Me.txtbeizhu.EnterNullSendTab = False
        Me.txtbeizhu.EnterSendTab = True
        Me.txtbeizhu.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtbeizhu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtbeizhu.Location = New System.Drawing.Point(332, 166)
        Me.txtbeizhu.Maxlength = CType(32767, Short)
        Me.txtbeizhu.Multiline = False
        Me.txtbeizhu.Name = "txtbeizhu"
        Me.txtbeizhu.OnlyNumeric = False
        Me.txtbeizhu.OnlyRead = False
        Me.txtbeizhu.PasswordChar = vbNullChar
        Me.txtbeizhu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtbeizhu.SelectionLength = 0
        Me.txtbeizhu.SelectionStart = 0
        Me.txtbeizhu.Size = New System.Drawing.Size(169, 21)
        Me.txtbeizhu.TabIndex = 0
        Me.txtbeizhu.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtbeizhu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(254, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(264, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "注意：编辑时仅能修改用户对模块操作的权限。"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label19.Location = New System.Drawing.Point(258, 71)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(66, 17)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "用户姓名："
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblLabels_3
        '
        Me._lblLabels_3.AutoSize = True
        Me._lblLabels_3.BackColor = System.Drawing.Color.Transparent
        Me._lblLabels_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabels_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._lblLabels_3.ForeColor = System.Drawing.Color.MediumBlue
        Me._lblLabels_3.Location = New System.Drawing.Point(258, 104)
        Me._lblLabels_3.Name = "_lblLabels_3"
        Me._lblLabels_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabels_3.Size = New System.Drawing.Size(66, 17)
        Me._lblLabels_3.TabIndex = 10
        Me._lblLabels_3.Text = "操作密码："
        Me._lblLabels_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.Color.Transparent
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_0.ForeColor = System.Drawing.Color.MediumBlue
        Me._Label1_0.Location = New System.Drawing.Point(258, 38)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(66, 17)
        Me._Label1_0.TabIndex = 9
        Me._Label1_0.Text = "用户编号："
        Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.Color.Transparent
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_2.ForeColor = System.Drawing.Color.MediumBlue
        Me._Label1_2.Location = New System.Drawing.Point(258, 137)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(66, 17)
        Me._Label1_2.TabIndex = 8
        Me._Label1_2.Text = "操作权限："
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label4.Location = New System.Drawing.Point(258, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "备    注："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'lblLabels
        '
        Me.lblLabels.Location = New System.Drawing.Point(0, 0)
        Me.lblLabels.Name = "lblLabels"
        Me.lblLabels.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Teal
        Me.Label5.Location = New System.Drawing.Point(290, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(184, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "用户编码为互不重复的3位编码。"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label6.Location = New System.Drawing.Point(0, 276)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(558, 50)
        Me.Label6.TabIndex = 22
        '
        'cmdLookPassWord
        '
        Me.cmdLookPassWord.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdLookPassWord.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLookPassWord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdLookPassWord.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdLookPassWord.Location = New System.Drawing.Point(466, 100)
        Me.cmdLookPassWord.Name = "cmdLookPassWord"
        Me.cmdLookPassWord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLookPassWord.Size = New System.Drawing.Size(34, 21)
        Me.cmdLookPassWord.TabIndex = 23
        Me.cmdLookPassWord.Text = "→"
        '
        'FrmUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 19)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(558, 326)
        Me.Controls.Add(Me.cboPope)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.txtbeizhu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdLookPassWord)
        Me.Controls.Add(Me.cboUser)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me._lblLabels_3)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Name = "FrmUser"
        Me.Text = "操作员管理页面..."
        Me.ResumeLayout(False)

    End Sub
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents cboUser As XP_Style_Control_Library.ComboBox
	Public WithEvents cmdExit As XP_Style_Control_Library.Button
    Public WithEvents cmdCancel As XP_Style_Control_Library.Button
    Public WithEvents cmdOK As XP_Style_Control_Library.Button
    Public WithEvents cmdEdit As XP_Style_Control_Library.Button
    Public WithEvents cmdAdd As XP_Style_Control_Library.Button
    Public WithEvents cmdDelete As XP_Style_Control_Library.Button
    Public WithEvents txtName As XP_Style_Control_Library.TextBox
    Public WithEvents txtUser As XP_Style_Control_Library.TextBox
    Public WithEvents TxtPassword As XP_Style_Control_Library.TextBox
    Public WithEvents cboPope As XP_Style_Control_Library.ComboBox
    Public WithEvents txtbeizhu As XP_Style_Control_Library.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents _lblLabels_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblLabels As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdLookPassWord As System.Windows.Forms.Button
#End Region 
End Class
