Partial Class CheckBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "Windows 窗体设计器生成的代码 "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblCaption = New System.Windows.Forms.Label
        Me.picICON = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.Location = New System.Drawing.Point(14, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(91, 14)
        Me.lblCaption.TabIndex = 0
        Me.lblCaption.Text = "Aldenia CheckBox"
        '
        'picICON
        '
        Me.picICON.Name = "picICON"
        Me.picICON.Size = New System.Drawing.Size(13, 13)
        Me.picICON.TabIndex = 2
        '
        'CheckBox
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.picICON, Me.lblCaption})
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "CheckBox"
        Me.Size = New System.Drawing.Size(106, 13)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents picICON As System.Windows.Forms.Panel

#End Region
End Class
