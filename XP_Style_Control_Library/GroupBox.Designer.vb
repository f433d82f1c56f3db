Partial Class GroupBox
    Inherits System.Windows.Forms.ContainerControl

#Region " Windows 窗体设计器生成的代码 "

    '释放
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblRullor As Label

    '窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。急不可将它修改为
    '使用代码编辑器。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblRullor = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblRullor
        '
        Me.lblRullor.AutoSize = True
        Me.lblRullor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRullor.Location = New System.Drawing.Point(17, 17)
        Me.lblRullor.Name = "lblRullor"
        Me.lblRullor.Size = New System.Drawing.Size(91, 17)
        Me.lblRullor.TabIndex = 0
        Me.lblRullor.Text = "Aldenia GroupBox"
        Me.lblRullor.Visible = False
        '
        'GroupBox
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CausesValidation = False
        Me.Controls.Add(Me.lblRullor)
        Me.Size = New System.Drawing.Size(222, 125)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
