Partial Public Class frmSplash
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form 重写 Dispose，以清理组件列表。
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

    Friend WithEvents pgb As XP_Style_Control_Library.ProgressBar
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplash))
        Me.pgb = New XP_Style_Control_Library.ProgressBar
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.lblCaption = New System.Windows.Forms.Label
        Me.lblVer = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pgb
        '
        Me.pgb.Location = New System.Drawing.Point(30, 274)
        Me.pgb.Maximum = 100
        Me.pgb.Minimum = 0
        Me.pgb.Name = "pgb"
        Me.pgb.Size = New System.Drawing.Size(438, 16)
        Me.pgb.TabIndex = 0
        Me.pgb.Value = 50
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 15
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Font = New System.Drawing.Font("隶书", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.Red
        Me.lblCaption.Location = New System.Drawing.Point(114, 65)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(213, 27)
        Me.lblCaption.TabIndex = 1
        Me.lblCaption.Text = "YCL物业管理信息系统"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCaption.Visible = False
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblVer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVer.Location = New System.Drawing.Point(391, 16)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(84, 19)
        Me.lblVer.TabIndex = 2
        Me.lblVer.Text = "版本：1.0.0"
        Me.lblVer.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(499, 304)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pgb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.Opacity = 0.8!
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmSplash"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
