Partial Class Button
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblCaptionSize = New System.Windows.Forms.Label
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRaiseClick = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblCaptionSize
        '
        Me.lblCaptionSize.AutoSize = True
        Me.lblCaptionSize.BackColor = System.Drawing.SystemColors.Control
        Me.lblCaptionSize.Location = New System.Drawing.Point(128, 162)
        Me.lblCaptionSize.Name = "lblCaptionSize"
        Me.lblCaptionSize.Size = New System.Drawing.Size(91, 14)
        Me.lblCaptionSize.TabIndex = 1
        Me.lblCaptionSize.Text = "lblCaptionSize"
        Me.lblCaptionSize.Visible = False
        '
        'tmrDelay
        '
        Me.tmrDelay.Interval = 10
        '
        'tmrRaiseClick
        '
        Me.tmrRaiseClick.Interval = 10
        '
        'Button
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCaptionSize})
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "Button"
        Me.Size = New System.Drawing.Size(202, 90)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCaptionSize As System.Windows.Forms.Label
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents tmrRaiseClick As System.Windows.Forms.Timer

End Class
