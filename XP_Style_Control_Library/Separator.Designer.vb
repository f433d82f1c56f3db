Partial Public Class Separator
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblShadow As System.Windows.Forms.Label
    Friend WithEvents lblBar As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblShadow = New System.Windows.Forms.Label
        Me.lblBar = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblShadow
        '
        Me.lblShadow.BackColor = System.Drawing.Color.White
        Me.lblShadow.Location = New System.Drawing.Point(35, 82)
        Me.lblShadow.Name = "lblShadow"
        Me.lblShadow.Size = New System.Drawing.Size(210, 1)
        Me.lblShadow.TabIndex = 11
        '
        'lblBar
        '
        Me.lblBar.BackColor = System.Drawing.Color.FromArgb(CType(127, Byte), CType(157, Byte), CType(185, Byte))
        Me.lblBar.Location = New System.Drawing.Point(33, 37)
        Me.lblBar.Name = "lblBar"
        Me.lblBar.Size = New System.Drawing.Size(210, 1)
        Me.lblBar.TabIndex = 12
        '
        'Separator
        '
        Me.CausesValidation = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblBar, Me.lblShadow})
        Me.Name = "Separator"
        Me.Size = New System.Drawing.Size(313, 134)
        Me.ResumeLayout(False)

    End Sub

End Class
