Partial Class StatusBar
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
    'Windows 窗体设计器所必需的
    Friend WithEvents lblRuller As System.Windows.Forms.Label
    Friend WithEvents tmrDayTime As System.Windows.Forms.Timer
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改此过程。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblRuller = New System.Windows.Forms.Label()
        Me.tmrDayTime = New System.Windows.Forms.Timer(Me.components)
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblRuller
        '
        Me.lblRuller.AutoSize = True
        Me.lblRuller.Name = "lblRuller"
        Me.lblRuller.Size = New System.Drawing.Size(60, 14)
        Me.lblRuller.TabIndex = 0
        Me.lblRuller.Text = "lblRuller"
        Me.lblRuller.Visible = False
        '
        'tmrDayTime
        '
        Me.tmrDayTime.Interval = 1000
        '
        'tmrDelay
        '
        Me.tmrDelay.Enabled = True
        Me.tmrDelay.Interval = 1000
        '
        'StatusBar
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblRuller})
        Me.Name = "StatusBar"
        Me.Size = New System.Drawing.Size(304, 22)
        Me.ResumeLayout(False)

    End Sub

End Class
