Partial Class ListBox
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

    '窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lstDisplay As System.Windows.Forms.ListBox

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lstDisplay = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'lstDisplay
        '
        Me.lstDisplay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstDisplay.ItemHeight = 12
        Me.lstDisplay.Location = New System.Drawing.Point(75, 37)
        Me.lstDisplay.Name = "lstDisplay"
        Me.lstDisplay.Size = New System.Drawing.Size(151, 48)
        Me.lstDisplay.TabIndex = 0
        '
        'ListBox
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstDisplay})
        Me.Name = "ListBox"
        Me.Size = New System.Drawing.Size(310, 133)
        Me.ResumeLayout(False)

    End Sub

End Class
