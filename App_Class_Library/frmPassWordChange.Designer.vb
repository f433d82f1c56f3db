Partial Class frmPassWordChange
#Region "Windows 窗体设计器生成的代码 "
    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtUNM As XP_Style_Control_Library.TextBox
    Public WithEvents cmdOK As XP_Style_Control_Library.Button
    Public WithEvents cmdCancel As XP_Style_Control_Library.Button
    Public WithEvents txtPWDone As XP_Style_Control_Library.TextBox
    Public WithEvents txtPWDtwo As XP_Style_Control_Library.TextBox
    Public WithEvents txtOldPWD As XP_Style_Control_Library.TextBox
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents lblCurrentUserName As System.Windows.Forms.Label
    Public WithEvents _Label1_3 As System.Windows.Forms.Label
    Public WithEvents _Label1_2 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    '注意:下面的 Windows 窗体设计器需要该方法
    '可以使用 Windows 窗体设计器修改它。  不要使用代码编辑器修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPassWordChange))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.txtUNM = New XP_Style_Control_Library.TextBox
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.txtPWDone = New XP_Style_Control_Library.TextBox
        Me.txtPWDtwo = New XP_Style_Control_Library.TextBox
        Me.txtOldPWD = New XP_Style_Control_Library.TextBox
        Me._Label1_4 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.lblCurrentUserName = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtUNM
        '
        Me.txtUNM.BackColor = System.Drawing.Color.White
        Me.txtUNM.Caption = "txtUNM"
        Me.txtUNM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUNM.EnterNullSendTab = False
        Me.txtUNM.EnterSendTab = True
        Me.txtUNM.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtUNM.ForeColor = System.Drawing.Color.Black
        Me.txtUNM.ImeMode = System.Windows.Forms.ImeMode.On
        Me.txtUNM.Location = New System.Drawing.Point(228, 52)
        Me.txtUNM.Maxlength = 32767
        Me.txtUNM.Multiline = False
        Me.txtUNM.Name = "txtUNM"
        Me.txtUNM.OnlyRead = False
        Me.txtUNM.PasswordChar = ChrW(0)
        Me.txtUNM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUNM.SelectionLength = 0
        Me.txtUNM.SelectionStart = 0
        Me.txtUNM.Size = New System.Drawing.Size(172, 23)
        Me.txtUNM.TabIndex = 3
        Me.txtUNM.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtUNM.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdOK.Caption = "确定(&D)"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(86, 180)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(116, 32)
        Me.cmdOK.TabIndex = 10
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdCancel.Caption = "取消(&C)"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(248, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(116, 32)
        Me.cmdCancel.TabIndex = 11
        '
        'txtPWDone
        '
        Me.txtPWDone.BackColor = System.Drawing.Color.White
        Me.txtPWDone.Caption = "Text1"
        Me.txtPWDone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPWDone.EnterNullSendTab = False
        Me.txtPWDone.EnterSendTab = True
        Me.txtPWDone.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtPWDone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPWDone.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPWDone.Location = New System.Drawing.Point(228, 108)
        Me.txtPWDone.Maxlength = 32767
        Me.txtPWDone.Multiline = False
        Me.txtPWDone.Name = "txtPWDone"
        Me.txtPWDone.OnlyRead = False
        Me.txtPWDone.PasswordChar = "*"
        Me.txtPWDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPWDone.SelectionLength = 0
        Me.txtPWDone.SelectionStart = 0
        Me.txtPWDone.Size = New System.Drawing.Size(172, 23)
        Me.txtPWDone.TabIndex = 7
        Me.txtPWDone.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPWDone.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtPWDtwo
        '
        Me.txtPWDtwo.BackColor = System.Drawing.Color.White
        Me.txtPWDtwo.Caption = "Text1"
        Me.txtPWDtwo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPWDtwo.EnterNullSendTab = False
        Me.txtPWDtwo.EnterSendTab = True
        Me.txtPWDtwo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtPWDtwo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPWDtwo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPWDtwo.Location = New System.Drawing.Point(228, 136)
        Me.txtPWDtwo.Maxlength = 32767
        Me.txtPWDtwo.Multiline = False
        Me.txtPWDtwo.Name = "txtPWDtwo"
        Me.txtPWDtwo.OnlyRead = False
        Me.txtPWDtwo.PasswordChar = "*"
        Me.txtPWDtwo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPWDtwo.SelectionLength = 0
        Me.txtPWDtwo.SelectionStart = 0
        Me.txtPWDtwo.Size = New System.Drawing.Size(172, 23)
        Me.txtPWDtwo.TabIndex = 9
        Me.txtPWDtwo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPWDtwo.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtOldPWD
        '
        Me.txtOldPWD.BackColor = System.Drawing.Color.White
        Me.txtOldPWD.Caption = "Text1"
        Me.txtOldPWD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOldPWD.EnterNullSendTab = False
        Me.txtOldPWD.EnterSendTab = True
        Me.txtOldPWD.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtOldPWD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOldPWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOldPWD.Location = New System.Drawing.Point(228, 80)
        Me.txtOldPWD.Maxlength = 32767
        Me.txtOldPWD.Multiline = False
        Me.txtOldPWD.Name = "txtOldPWD"
        Me.txtOldPWD.OnlyRead = False
        Me.txtOldPWD.PasswordChar = "*"
        Me.txtOldPWD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOldPWD.SelectionLength = 0
        Me.txtOldPWD.SelectionStart = 0
        Me.txtOldPWD.Size = New System.Drawing.Size(172, 23)
        Me.txtOldPWD.TabIndex = 5
        Me.txtOldPWD.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtOldPWD.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.Color.WhiteSmoke
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(158, 56)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(77, 19)
        Me._Label1_4.TabIndex = 2
        Me._Label1_4.Text = "用 户 名："
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(52, 72)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(64, 61)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 12
        Me.Image1.TabStop = False
        '
        'lblCurrentUserName
        '
        Me.lblCurrentUserName.AutoSize = True
        Me.lblCurrentUserName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCurrentUserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentUserName.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCurrentUserName.ForeColor = System.Drawing.Color.Blue
        Me.lblCurrentUserName.Location = New System.Drawing.Point(106, 20)
        Me.lblCurrentUserName.Name = "lblCurrentUserName"
        Me.lblCurrentUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentUserName.Size = New System.Drawing.Size(140, 19)
        Me.lblCurrentUserName.TabIndex = 1
        Me.lblCurrentUserName.Text = "lblCurrentUserName"
        '
        '_Label1_3
        '
        Me._Label1_3.AutoSize = True
        Me._Label1_3.BackColor = System.Drawing.Color.WhiteSmoke
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(32, 20)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(77, 19)
        Me._Label1_3.TabIndex = 0
        Me._Label1_3.Text = "当前用户："
        '
        '_Label1_2
        '
        Me._Label1_2.AutoSize = True
        Me._Label1_2.BackColor = System.Drawing.Color.WhiteSmoke
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(158, 137)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(77, 19)
        Me._Label1_2.TabIndex = 8
        Me._Label1_2.Text = "密码校验："
        '
        '_Label1_1
        '
        Me._Label1_1.AutoSize = True
        Me._Label1_1.BackColor = System.Drawing.Color.WhiteSmoke
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(158, 110)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(77, 19)
        Me._Label1_1.TabIndex = 6
        Me._Label1_1.Text = "新 密 码："
        '
        '_Label1_0
        '
        Me._Label1_0.AutoSize = True
        Me._Label1_0.BackColor = System.Drawing.Color.WhiteSmoke
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(158, 83)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(77, 19)
        Me._Label1_0.TabIndex = 4
        Me._Label1_0.Text = "原 密 码："
        '
        'frmPassWordChange
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(442, 229)
        Me.Controls.Add(Me.txtUNM)
        Me.Controls.Add(Me.txtPWDone)
        Me.Controls.Add(Me.txtPWDtwo)
        Me.Controls.Add(Me.txtOldPWD)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me.lblCurrentUserName)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Controls.Add(Me.Image1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(131, 146)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPassWordChange"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "变更用户名和密码 . . ."
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
