<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
#Region "Windows Form 设计器生成的代码 "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogin))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.picCancel = New System.Windows.Forms.PictureBox
        Me.picLogin = New System.Windows.Forms.PictureBox
        Me.tmrScroll = New System.Windows.Forms.Timer(Me.components)
        Me.txtUID = New System.Windows.Forms.TextBox
        Me.txtPWD = New System.Windows.Forms.TextBox
        Me._Label5_1 = New System.Windows.Forms.Label
        Me._Label5_0 = New System.Windows.Forms.Label
        Me._Line1_1 = New System.Windows.Forms.Label
        Me._Line1_0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblProduceName = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me._Line1_2 = New System.Windows.Forms.Label
        Me._Line1_3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SuspendLayout()
        '
        'picCancel
        '
        Me.picCancel.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(204, Byte), CType(235, Byte))
        Me.picCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCancel.Image = CType(resources.GetObject("picCancel.Image"), System.Drawing.Image)
        Me.picCancel.Location = New System.Drawing.Point(244, 145)
        Me.picCancel.Name = "picCancel"
        Me.picCancel.Size = New System.Drawing.Size(68, 22)
        Me.picCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCancel.TabIndex = 22
        Me.picCancel.TabStop = False
        Me.ToolTip.SetToolTip(Me.picCancel, "单击取消登录")
        '
        'picLogin
        '
        Me.picLogin.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(204, Byte), CType(235, Byte))
        Me.picLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picLogin.Image = CType(resources.GetObject("picLogin.Image"), System.Drawing.Image)
        Me.picLogin.Location = New System.Drawing.Point(244, 115)
        Me.picLogin.Name = "picLogin"
        Me.picLogin.Size = New System.Drawing.Size(66, 22)
        Me.picLogin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogin.TabIndex = 19
        Me.picLogin.TabStop = False
        Me.ToolTip.SetToolTip(Me.picLogin, "单击确定登录")
        '
        'tmrScroll
        '
        Me.tmrScroll.Enabled = True
        Me.tmrScroll.Interval = 500
        '
        'txtUID
        '
        Me.txtUID.AcceptsReturn = True
        Me.txtUID.AutoSize = False
        Me.txtUID.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(204, Byte), CType(235, Byte))
        Me.txtUID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUID.ForeColor = System.Drawing.Color.Black
        Me.txtUID.Location = New System.Drawing.Point(129, 117)
        Me.txtUID.MaxLength = 0
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(101, 18)
        Me.txtUID.TabIndex = 0
        Me.txtUID.Text = "txtUID"
        '
        'txtPWD
        '
        Me.txtPWD.AcceptsReturn = True
        Me.txtPWD.AutoSize = False
        Me.txtPWD.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(204, Byte), CType(235, Byte))
        Me.txtPWD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPWD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPWD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPWD.Location = New System.Drawing.Point(129, 147)
        Me.txtPWD.MaxLength = 0
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.Size = New System.Drawing.Size(101, 18)
        Me.txtPWD.TabIndex = 2
        Me.txtPWD.Text = "txtPWD"
        '
        '_Label5_1
        '
        Me._Label5_1.BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))
        Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_1.Location = New System.Drawing.Point(132, 150)
        Me._Label5_1.Name = "_Label5_1"
        Me._Label5_1.Size = New System.Drawing.Size(101, 18)
        Me._Label5_1.TabIndex = 3
        Me._Label5_1.Text = "Label5"
        '
        '_Label5_0
        '
        Me._Label5_0.BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))
        Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_0.Location = New System.Drawing.Point(132, 120)
        Me._Label5_0.Name = "_Label5_0"
        Me._Label5_0.Size = New System.Drawing.Size(101, 18)
        Me._Label5_0.TabIndex = 1
        Me._Label5_0.Text = "Label5"
        '
        '_Line1_1
        '
        Me._Line1_1.BackColor = System.Drawing.Color.FromArgb(CType(150, Byte), CType(170, Byte), CType(221, Byte))
        Me._Line1_1.Location = New System.Drawing.Point(26, 209)
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_1.Size = New System.Drawing.Size(334, 1)
        Me._Line1_1.TabIndex = 5
        '
        '_Line1_0
        '
        Me._Line1_0.BackColor = System.Drawing.Color.FromArgb(CType(150, Byte), CType(170, Byte), CType(221, Byte))
        Me._Line1_0.Location = New System.Drawing.Point(26, 39)
        Me._Line1_0.Name = "_Line1_0"
        Me._Line1_0.Size = New System.Drawing.Size(334, 1)
        Me._Line1_0.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(89, Byte), CType(107, Byte), CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "欢迎使用"
        '
        'lblProduceName
        '
        Me.lblProduceName.BackColor = System.Drawing.Color.Transparent
        Me.lblProduceName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProduceName.Font = New System.Drawing.Font("隶书", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblProduceName.ForeColor = System.Drawing.Color.Red
        Me.lblProduceName.Location = New System.Drawing.Point(90, 19)
        Me.lblProduceName.Name = "lblProduceName"
        Me.lblProduceName.Size = New System.Drawing.Size(268, 18)
        Me.lblProduceName.TabIndex = 8
        Me.lblProduceName.Text = "lblProduceName"
        Me.lblProduceName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(49, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "嗨！您好，请您合法登录 =>"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(204, Byte), CType(235, Byte))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(77, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "用户名："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(204, Byte), CType(235, Byte))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(77, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "密  码："
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompany.ForeColor = System.Drawing.Color.FromArgb(CType(89, Byte), CType(107, Byte), CType(178, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(26, 218)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(333, 12)
        Me.lblCompany.TabIndex = 4
        Me.lblCompany.Text = "lblCompany"
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(53, 97)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(287, 87)
        Me.Image3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image3.TabIndex = 16
        Me.Image3.TabStop = False
        '
        '_Line1_2
        '
        Me._Line1_2.BackColor = System.Drawing.Color.White
        Me._Line1_2.Location = New System.Drawing.Point(26, 40)
        Me._Line1_2.Name = "_Line1_2"
        Me._Line1_2.Size = New System.Drawing.Size(334, 1)
        Me._Line1_2.TabIndex = 17
        '
        '_Line1_3
        '
        Me._Line1_3.BackColor = System.Drawing.Color.White
        Me._Line1_3.Location = New System.Drawing.Point(26, 210)
        Me._Line1_3.Name = "_Line1_3"
        Me._Line1_3.Size = New System.Drawing.Size(334, 1)
        Me._Line1_3.TabIndex = 18
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(1, -5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(388, 248)
        Me.GroupBox1.TabIndex = 23
        Me.GroupBox1.TabStop = False
        '
        'frmLogin
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(214, Byte), CType(219, Byte), CType(239, Byte))
        Me.ClientSize = New System.Drawing.Size(388, 243)
        Me.ControlBox = False
        Me.Controls.Add(Me._Line1_0)
        Me.Controls.Add(Me.picCancel)
        Me.Controls.Add(Me.picLogin)
        Me.Controls.Add(Me.txtUID)
        Me.Controls.Add(Me.txtPWD)
        Me.Controls.Add(Me._Label5_1)
        Me.Controls.Add(Me._Label5_0)
        Me.Controls.Add(Me._Line1_1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblProduceName)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me._Line1_2)
        Me.Controls.Add(Me._Line1_3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(267, 245)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLogin"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents tmrScroll As System.Windows.Forms.Timer
    Public WithEvents txtUID As System.Windows.Forms.TextBox
    Public WithEvents txtPWD As System.Windows.Forms.TextBox
    Public WithEvents _Label5_1 As System.Windows.Forms.Label
    Public WithEvents _Label5_0 As System.Windows.Forms.Label
    Public WithEvents _Line1_1 As System.Windows.Forms.Label
    Public WithEvents _Line1_0 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblProduceName As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblCompany As System.Windows.Forms.Label
    Public WithEvents Image3 As System.Windows.Forms.PictureBox
    Public WithEvents _Line1_2 As System.Windows.Forms.Label
    Public WithEvents _Line1_3 As System.Windows.Forms.Label
    Friend WithEvents picLogin As System.Windows.Forms.PictureBox
    Friend WithEvents picCancel As System.Windows.Forms.PictureBox
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
#End Region
End Class
