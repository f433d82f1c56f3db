Partial Class frmYeZuInfo_InPut
    Inherits System.Windows.Forms.Form

    '窗体重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tv As XP_Style_Control_Library.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboHuXing As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMianJI As XP_Style_Control_Library.ComboBox
    Friend WithEvents btnReturn As XP_Style_Control_Library.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSex As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboFolk As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtpBirthDay As XP_Style_Control_Library.DatePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTel As XP_Style_Control_Library.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtWorkUnit As XP_Style_Control_Library.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents GroupBox2 As XP_Style_Control_Library.GroupBox
    Friend WithEvents btnOK As XP_Style_Control_Library.Button
    Friend WithEvents btnAdd As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents btnDelete As XP_Style_Control_Library.Button
    Friend WithEvents txtNo As XP_Style_Control_Library.TextBox
    Friend WithEvents btnCancel As XP_Style_Control_Library.Button
    Friend WithEvents lblXiaoQuName As System.Windows.Forms.Label
    Friend WithEvents btnEdit As XP_Style_Control_Library.Button
    Friend WithEvents cboZuangHao As XP_Style_Control_Library.ComboBox
    Friend WithEvents cbodanyuanhao As XP_Style_Control_Library.ComboBox
    Friend WithEvents dtpInDay As XP_Style_Control_Library.DatePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cboFloor As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboType As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboStat As XP_Style_Control_Library.ComboBox

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmYeZuInfo_InPut))
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tv = New XP_Style_Control_Library.TreeView
        Me.btnReturn = New XP_Style_Control_Library.Button
        Me.txtNo = New XP_Style_Control_Library.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCode = New XP_Style_Control_Library.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboHuXing = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboMianJI = New XP_Style_Control_Library.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtName = New XP_Style_Control_Library.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboSex = New XP_Style_Control_Library.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboFolk = New XP_Style_Control_Library.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtpBirthDay = New XP_Style_Control_Library.DatePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtTel = New XP_Style_Control_Library.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtWorkUnit = New XP_Style_Control_Library.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboZuangHao = New XP_Style_Control_Library.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cbodanyuanhao = New XP_Style_Control_Library.ComboBox
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.cboStat = New XP_Style_Control_Library.ComboBox
        Me.dtpInDay = New XP_Style_Control_Library.DatePicker
        Me.cboFloor = New XP_Style_Control_Library.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.cboType = New XP_Style_Control_Library.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox2 = New XP_Style_Control_Library.GroupBox
        Me.btnOK = New XP_Style_Control_Library.Button
        Me.btnAdd = New XP_Style_Control_Library.Button
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.btnDelete = New XP_Style_Control_Library.Button
        Me.btnCancel = New XP_Style_Control_Library.Button
        Me.lblXiaoQuName = New System.Windows.Forms.Label
        Me.btnEdit = New XP_Style_Control_Library.Button
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton2, Me.ToolBarButton1})
        Me.ToolBar1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(656, 44)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Text = "返回"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 44)
        Me.Panel1.TabIndex = 0
        '
        'tv
        '
        Me.tv.EnterSendTab = True
        Me.tv.Location = New System.Drawing.Point(8, 72)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(194, 254)
        Me.tv.TabIndex = 2
        '
        'btnReturn
        '
        Me.btnReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReturn.BackColor = System.Drawing.Color.White
        Me.btnReturn.Caption = "返回"
        Me.btnReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReturn.EnterRaiseClick = True
        Me.btnReturn.Icon = CType(resources.GetObject("btnReturn.Icon"), System.Drawing.Image)
        Me.btnReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.btnReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.btnReturn.Location = New System.Drawing.Point(545, 347)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(80, 28)
        Me.btnReturn.TabIndex = 11
        '
        'txtNo
        '
        Me.txtNo.BackColor = System.Drawing.Color.White
        Me.txtNo.Caption = "txtNo"
        Me.txtNo.Enabled = False
        Me.txtNo.EnterNullSendTab = False
        Me.txtNo.EnterSendTab = True
        Me.txtNo.ForeColor = System.Drawing.Color.Green
        Me.txtNo.Location = New System.Drawing.Point(89, 22)
        Me.txtNo.Maxlength = Short.MaxValue
        Me.txtNo.Multiline = False
        Me.txtNo.Name = "txtNo"
        Me.txtNo.OnlyRead = True
        Me.txtNo.PasswordChar = ChrW(0)
        Me.txtNo.SelectionLength = 0
        Me.txtNo.SelectionStart = 0
        Me.txtNo.Size = New System.Drawing.Size(112, 21)
        Me.txtNo.TabIndex = 1
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNo.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(26, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "档 案 号："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(26, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "门牌编号："
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.Caption = "txtCode"
        Me.txtCode.Enabled = False
        Me.txtCode.EnterNullSendTab = True
        Me.txtCode.EnterSendTab = True
        Me.txtCode.Location = New System.Drawing.Point(89, 118)
        Me.txtCode.Maxlength = Short.MaxValue
        Me.txtCode.Multiline = False
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnlyRead = False
        Me.txtCode.PasswordChar = ChrW(0)
        Me.txtCode.SelectionLength = 0
        Me.txtCode.SelectionStart = 0
        Me.txtCode.Size = New System.Drawing.Size(112, 21)
        Me.txtCode.TabIndex = 19
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(26, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "户    型："
        '
        'cboHuXing
        '
        Me.cboHuXing.BackColor = System.Drawing.Color.White
        Me.cboHuXing.Caption = "cboHuXing"
        Me.cboHuXing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboHuXing.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboHuXing.Enabled = False
        Me.cboHuXing.EnterFindItem = True
        Me.cboHuXing.EnterNullSendTab = True
        Me.cboHuXing.EnterSendTab = True
        Me.cboHuXing.Location = New System.Drawing.Point(89, 70)
        Me.cboHuXing.MaxDropDownItemCounts = 8
        Me.cboHuXing.Name = "cboHuXing"
        Me.cboHuXing.SelectedIndex = -1
        Me.cboHuXing.Size = New System.Drawing.Size(112, 21)
        Me.cboHuXing.TabIndex = 9
        Me.cboHuXing.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(226, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "建筑面积："
        '
        'cboMianJI
        '
        Me.cboMianJI.BackColor = System.Drawing.Color.White
        Me.cboMianJI.Caption = "cboMianJI"
        Me.cboMianJI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMianJI.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboMianJI.Enabled = False
        Me.cboMianJI.EnterFindItem = True
        Me.cboMianJI.EnterNullSendTab = True
        Me.cboMianJI.EnterSendTab = True
        Me.cboMianJI.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cboMianJI.Location = New System.Drawing.Point(290, 70)
        Me.cboMianJI.MaxDropDownItemCounts = 8
        Me.cboMianJI.Name = "cboMianJI"
        Me.cboMianJI.SelectedIndex = -1
        Me.cboMianJI.Size = New System.Drawing.Size(112, 21)
        Me.cboMianJI.TabIndex = 11
        Me.cboMianJI.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(405, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 17)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "M"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(413, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(9, 15)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "2"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "户主姓名："
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.Enabled = False
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = True
        Me.txtName.ForeColor = System.Drawing.Color.Green
        Me.txtName.Location = New System.Drawing.Point(86, 21)
        Me.txtName.Maxlength = Short.MaxValue
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyRead = False
        Me.txtName.PasswordChar = ChrW(0)
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(92, 21)
        Me.txtName.TabIndex = 1
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(190, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "性别："
        '
        'cboSex
        '
        Me.cboSex.BackColor = System.Drawing.Color.White
        Me.cboSex.Caption = "cboSex"
        Me.cboSex.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSex.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboSex.Enabled = False
        Me.cboSex.EnterFindItem = True
        Me.cboSex.EnterNullSendTab = True
        Me.cboSex.EnterSendTab = True
        Me.cboSex.Location = New System.Drawing.Point(226, 21)
        Me.cboSex.MaxDropDownItemCounts = 8
        Me.cboSex.Name = "cboSex"
        Me.cboSex.SelectedIndex = -1
        Me.cboSex.Size = New System.Drawing.Size(46, 21)
        Me.cboSex.TabIndex = 3
        Me.cboSex.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(278, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "民族："
        '
        'cboFolk
        '
        Me.cboFolk.BackColor = System.Drawing.Color.White
        Me.cboFolk.Caption = "cboFolk"
        Me.cboFolk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFolk.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFolk.Enabled = False
        Me.cboFolk.EnterFindItem = True
        Me.cboFolk.EnterNullSendTab = True
        Me.cboFolk.EnterSendTab = True
        Me.cboFolk.Location = New System.Drawing.Point(314, 21)
        Me.cboFolk.MaxDropDownItemCounts = 8
        Me.cboFolk.Name = "cboFolk"
        Me.cboFolk.SelectedIndex = -1
        Me.cboFolk.Size = New System.Drawing.Size(92, 21)
        Me.cboFolk.TabIndex = 5
        Me.cboFolk.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 17)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "出生日期："
        '
        'dtpBirthDay
        '
        Me.dtpBirthDay.BackColor = System.Drawing.Color.White
        Me.dtpBirthDay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpBirthDay.Enabled = False
        Me.dtpBirthDay.EnterSendTab = True
        Me.dtpBirthDay.Location = New System.Drawing.Point(86, 49)
        Me.dtpBirthDay.Name = "dtpBirthDay"
        Me.dtpBirthDay.Size = New System.Drawing.Size(92, 21)
        Me.dtpBirthDay.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(190, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 17)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "联系方式："
        '
        'txtTel
        '
        Me.txtTel.BackColor = System.Drawing.Color.White
        Me.txtTel.Caption = "txtTel"
        Me.txtTel.Enabled = False
        Me.txtTel.EnterNullSendTab = True
        Me.txtTel.EnterSendTab = True
        Me.txtTel.Location = New System.Drawing.Point(252, 49)
        Me.txtTel.Maxlength = Short.MaxValue
        Me.txtTel.Multiline = False
        Me.txtTel.Name = "txtTel"
        Me.txtTel.OnlyRead = False
        Me.txtTel.PasswordChar = ChrW(0)
        Me.txtTel.SelectionLength = 0
        Me.txtTel.SelectionStart = 0
        Me.txtTel.Size = New System.Drawing.Size(154, 21)
        Me.txtTel.TabIndex = 9
        Me.txtTel.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtTel.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(24, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 17)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "工作单位："
        '
        'txtWorkUnit
        '
        Me.txtWorkUnit.BackColor = System.Drawing.Color.White
        Me.txtWorkUnit.Caption = "txtWorkUnit"
        Me.txtWorkUnit.Enabled = False
        Me.txtWorkUnit.EnterNullSendTab = True
        Me.txtWorkUnit.EnterSendTab = False
        Me.txtWorkUnit.Location = New System.Drawing.Point(86, 75)
        Me.txtWorkUnit.Maxlength = Short.MaxValue
        Me.txtWorkUnit.Multiline = False
        Me.txtWorkUnit.Name = "txtWorkUnit"
        Me.txtWorkUnit.OnlyRead = False
        Me.txtWorkUnit.PasswordChar = ChrW(0)
        Me.txtWorkUnit.SelectionLength = 0
        Me.txtWorkUnit.SelectionStart = 0
        Me.txtWorkUnit.Size = New System.Drawing.Size(320, 21)
        Me.txtWorkUnit.TabIndex = 11
        Me.txtWorkUnit.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtWorkUnit.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(226, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 17)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "楼 /幢号："
        '
        'cboZuangHao
        '
        Me.cboZuangHao.BackColor = System.Drawing.Color.White
        Me.cboZuangHao.Caption = "cboZuangHao"
        Me.cboZuangHao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZuangHao.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZuangHao.Enabled = False
        Me.cboZuangHao.EnterFindItem = True
        Me.cboZuangHao.EnterNullSendTab = False
        Me.cboZuangHao.EnterSendTab = True
        Me.cboZuangHao.Location = New System.Drawing.Point(290, 22)
        Me.cboZuangHao.MaxDropDownItemCounts = 8
        Me.cboZuangHao.Name = "cboZuangHao"
        Me.cboZuangHao.SelectedIndex = -1
        Me.cboZuangHao.Size = New System.Drawing.Size(112, 21)
        Me.cboZuangHao.TabIndex = 3
        Me.cboZuangHao.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(26, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 17)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "单 元 号："
        '
        'cbodanyuanhao
        '
        Me.cbodanyuanhao.BackColor = System.Drawing.Color.White
        Me.cbodanyuanhao.Caption = "cbodanyuanhao"
        Me.cbodanyuanhao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbodanyuanhao.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cbodanyuanhao.Enabled = False
        Me.cbodanyuanhao.EnterFindItem = True
        Me.cbodanyuanhao.EnterNullSendTab = False
        Me.cbodanyuanhao.EnterSendTab = True
        Me.cbodanyuanhao.Location = New System.Drawing.Point(89, 46)
        Me.cbodanyuanhao.MaxDropDownItemCounts = 8
        Me.cbodanyuanhao.Name = "cbodanyuanhao"
        Me.cbodanyuanhao.SelectedIndex = -1
        Me.cbodanyuanhao.Size = New System.Drawing.Size(112, 21)
        Me.cbodanyuanhao.TabIndex = 5
        Me.cbodanyuanhao.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Caption = "房屋信息"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboStat)
        Me.GroupBox1.Controls.Add(Me.cboMianJI)
        Me.GroupBox1.Controls.Add(Me.cboZuangHao)
        Me.GroupBox1.Controls.Add(Me.dtpInDay)
        Me.GroupBox1.Controls.Add(Me.cboFloor)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.cbodanyuanhao)
        Me.GroupBox1.Controls.Add(Me.cboHuXing)
        Me.GroupBox1.Controls.Add(Me.txtNo)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cboType)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(208, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(438, 147)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "房屋信息"
        '
        'cboStat
        '
        Me.cboStat.BackColor = System.Drawing.Color.White
        Me.cboStat.Caption = "cboStat"
        Me.cboStat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboStat.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboStat.Enabled = False
        Me.cboStat.EnterFindItem = True
        Me.cboStat.EnterNullSendTab = False
        Me.cboStat.EnterSendTab = True
        Me.cboStat.Location = New System.Drawing.Point(290, 94)
        Me.cboStat.MaxDropDownItemCounts = 8
        Me.cboStat.Name = "cboStat"
        Me.cboStat.SelectedIndex = -1
        Me.cboStat.Size = New System.Drawing.Size(112, 21)
        Me.cboStat.TabIndex = 17
        Me.cboStat.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'dtpInDay
        '
        Me.dtpInDay.BackColor = System.Drawing.Color.White
        Me.dtpInDay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpInDay.Enabled = False
        Me.dtpInDay.EnterSendTab = False
        Me.dtpInDay.Location = New System.Drawing.Point(290, 118)
        Me.dtpInDay.Name = "dtpInDay"
        Me.dtpInDay.Size = New System.Drawing.Size(112, 21)
        Me.dtpInDay.TabIndex = 21
        '
        'cboFloor
        '
        Me.cboFloor.BackColor = System.Drawing.Color.White
        Me.cboFloor.Caption = "cboFloor"
        Me.cboFloor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFloor.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFloor.Enabled = False
        Me.cboFloor.EnterFindItem = True
        Me.cboFloor.EnterNullSendTab = True
        Me.cboFloor.EnterSendTab = True
        Me.cboFloor.Location = New System.Drawing.Point(290, 46)
        Me.cboFloor.MaxDropDownItemCounts = 8
        Me.cboFloor.Name = "cboFloor"
        Me.cboFloor.SelectedIndex = -1
        Me.cboFloor.Size = New System.Drawing.Size(112, 21)
        Me.cboFloor.TabIndex = 7
        Me.cboFloor.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(226, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 17)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "入住日期："
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(226, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 17)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "楼    层："
        '
        'cboType
        '
        Me.cboType.BackColor = System.Drawing.Color.White
        Me.cboType.Caption = "cboType"
        Me.cboType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboType.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboType.Enabled = False
        Me.cboType.EnterFindItem = True
        Me.cboType.EnterNullSendTab = False
        Me.cboType.EnterSendTab = True
        Me.cboType.Location = New System.Drawing.Point(89, 94)
        Me.cboType.MaxDropDownItemCounts = 8
        Me.cboType.Name = "cboType"
        Me.cboType.SelectedIndex = -1
        Me.cboType.Size = New System.Drawing.Size(112, 21)
        Me.cboType.TabIndex = 15
        Me.cboType.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(26, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 17)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "物业类型："
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(226, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 17)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "物业状态："
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Caption = "户主信息"
        Me.GroupBox2.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Controls.Add(Me.dtpBirthDay)
        Me.GroupBox2.Controls.Add(Me.cboFolk)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.txtTel)
        Me.GroupBox2.Controls.Add(Me.cboSex)
        Me.GroupBox2.Controls.Add(Me.txtWorkUnit)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox2.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(208, 220)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(438, 105)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "户主信息"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.White
        Me.btnOK.Caption = "确定"
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Enabled = False
        Me.btnOK.EnterRaiseClick = True
        Me.btnOK.Icon = Nothing
        Me.btnOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.btnOK.IconSize = New System.Drawing.Size(16, 16)
        Me.btnOK.Location = New System.Drawing.Point(371, 347)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 28)
        Me.btnOK.TabIndex = 9
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.Color.White
        Me.btnAdd.Caption = "添加"
        Me.btnAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAdd.EnterRaiseClick = True
        Me.btnAdd.Icon = Nothing
        Me.btnAdd.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.btnAdd.IconSize = New System.Drawing.Size(16, 16)
        Me.btnAdd.Location = New System.Drawing.Point(284, 347)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 28)
        Me.btnAdd.TabIndex = 8
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.White
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(6, 337)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(644, 2)
        Me.Separator1.TabIndex = 5
        Me.Separator1.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.Caption = "删除"
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Enabled = False
        Me.btnDelete.EnterRaiseClick = True
        Me.btnDelete.Icon = Nothing
        Me.btnDelete.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.btnDelete.IconSize = New System.Drawing.Size(16, 16)
        Me.btnDelete.Location = New System.Drawing.Point(110, 347)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(80, 28)
        Me.btnDelete.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.Caption = "取消"
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Enabled = False
        Me.btnCancel.EnterRaiseClick = True
        Me.btnCancel.Icon = Nothing
        Me.btnCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.btnCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.btnCancel.Location = New System.Drawing.Point(458, 347)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 28)
        Me.btnCancel.TabIndex = 10
        '
        'lblXiaoQuName
        '
        Me.lblXiaoQuName.AutoSize = True
        Me.lblXiaoQuName.ForeColor = System.Drawing.Color.Red
        Me.lblXiaoQuName.Location = New System.Drawing.Point(8, 52)
        Me.lblXiaoQuName.Name = "lblXiaoQuName"
        Me.lblXiaoQuName.Size = New System.Drawing.Size(79, 17)
        Me.lblXiaoQuName.TabIndex = 1
        Me.lblXiaoQuName.Text = "当前小区名称"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.BackColor = System.Drawing.Color.White
        Me.btnEdit.Caption = "编辑"
        Me.btnEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEdit.Enabled = False
        Me.btnEdit.EnterRaiseClick = True
        Me.btnEdit.Icon = Nothing
        Me.btnEdit.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.btnEdit.IconSize = New System.Drawing.Size(16, 16)
        Me.btnEdit.Location = New System.Drawing.Point(197, 347)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(80, 28)
        Me.btnEdit.TabIndex = 7
        '
        'frmYeZuInfo_InPut
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(656, 386)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblXiaoQuName)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmYeZuInfo_InPut"
        Me.Tag = ""
        Me.Text = "业主信息输入"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
