Partial Class xitongshujuchushihua
    Inherits System.Windows.Forms.Form

    '窗体重写 dispose 以清理组件列表。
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。 
    '不要使用代码编辑器修改它。
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As XP_Style_Control_Library.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New XP_Style_Control_Library.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(39, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(398, 199)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "注意："
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.Button1.Caption = "开始初始化"
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.EnterRaiseClick = True
        Me.Button1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Icon = Nothing
        Me.Button1.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.Button1.IconSize = New System.Drawing.Size(16, 16)
        Me.Button1.Location = New System.Drawing.Point(171, 223)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(146, 36)
        Me.Button1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 96)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "    本操作为高级权限操作，对数据进行清零，如果已经开始营业或必须进行,请了解以下信息:本操作将会清除物" & _
        "业管理费、水费、电费、暖气费、燃气费、缴费金额、预存费用、水电气暖公摊、其他" & _
        "相关报表记录、操作员转结帐记录、计量类收费原始数据等所有产生数字的金额、报表。"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 54)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "    本操会保留业主信息、小区信息设置、物业类参数设置、费率、收费项目等，如果想全部都删除，请进入相关菜单进行设置！"
        '
        'xitongshujuchushihua
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.ClientSize = New System.Drawing.Size(471, 265)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "xitongshujuchushihua"
        Me.Text = "系统数据初始化"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
