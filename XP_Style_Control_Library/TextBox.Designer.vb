Partial Public Class TextBox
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
    Friend WithEvents txtEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtRuller As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtEdit = New System.Windows.Forms.TextBox
        Me.txtRuller = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtEdit
        '
        Me.txtEdit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEdit.AutoSize = False
        Me.txtEdit.BackColor = System.Drawing.Color.White
        Me.txtEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEdit.Location = New System.Drawing.Point(2, 4)
        Me.txtEdit.Multiline = True
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.Size = New System.Drawing.Size(97, 16)
        Me.txtEdit.TabIndex = 0
        Me.txtEdit.TabStop = False
        Me.txtEdit.Text = "Aldenia TextBox"
        '
        'txtRuller
        '
        Me.txtRuller.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRuller.BackColor = System.Drawing.Color.White
        Me.txtRuller.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRuller.Enabled = False
        Me.txtRuller.Location = New System.Drawing.Point(178, 168)
        Me.txtRuller.Name = "txtRuller"
        Me.txtRuller.Size = New System.Drawing.Size(41, 21)
        Me.txtRuller.TabIndex = 1
        Me.txtRuller.TabStop = False
        Me.txtRuller.Text = "txtRuller"
        '
        'TextBox
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtEdit, Me.txtRuller})
        Me.Name = "TextBox"
        Me.Size = New System.Drawing.Size(100, 21)
        Me.ResumeLayout(False)

    End Sub

End Class
