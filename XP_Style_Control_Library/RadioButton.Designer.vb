Partial Class RadioButton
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblCaption = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCaption.Location = New System.Drawing.Point(38, 12)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(110, 14)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "Aldenia RadioButton"
        '
        'RadioButton
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCaption})
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "RadioButton"
        Me.Size = New System.Drawing.Size(154, 32)
        Me.ResumeLayout(False)

    End Sub

End Class
