Partial Class ComboBox

    'La procédure substituée Dispose remplace dispose du personnalisé.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not PopUpForm Is Nothing) Then
                Me.PopUpForm.Close()
                Me.PopUpList = Nothing
                Me.PopUpForm = Nothing
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'La procédure suivante est requise par le Concepteur de composants
    'lui-même.  Ne la modifier pas à l'aide de l'éditeur de code.
    Friend WithEvents tmrLoadPopUpForm As System.Windows.Forms.Timer
    Friend WithEvents txtEdit As System.Windows.Forms.TextBox
    Friend WithEvents tmrUnloadPopUpForm As System.Windows.Forms.Timer
    Friend WithEvents lstList As System.Windows.Forms.ListBox
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lstRullor As System.Windows.Forms.ListBox
    Friend WithEvents txtRullor As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lstList = New System.Windows.Forms.ListBox
        Me.txtEdit = New System.Windows.Forms.TextBox
        Me.txtRullor = New System.Windows.Forms.TextBox
        Me.tmrLoadPopUpForm = New System.Windows.Forms.Timer(Me.components)
        Me.lstRullor = New System.Windows.Forms.ListBox
        Me.tmrUnloadPopUpForm = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lstList
        '
        Me.lstList.BackColor = System.Drawing.Color.Khaki
        Me.lstList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstList.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstList.ItemHeight = 12
        Me.lstList.Location = New System.Drawing.Point(14, 48)
        Me.lstList.Name = "lstList"
        Me.lstList.Size = New System.Drawing.Size(254, 144)
        Me.lstList.TabIndex = 1
        Me.lstList.TabStop = False
        '
        'txtEdit
        '
        Me.txtEdit.BackColor = System.Drawing.Color.PeachPuff
        Me.txtEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEdit.Location = New System.Drawing.Point(18, 16)
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.Size = New System.Drawing.Size(218, 14)
        Me.txtEdit.TabIndex = 0
        Me.txtEdit.Text = "Demo ComboBox"
        '
        'txtRullor
        '
        Me.txtRullor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRullor.Location = New System.Drawing.Point(1000, 0)
        Me.txtRullor.Name = "txtRullor"
        Me.txtRullor.Size = New System.Drawing.Size(70, 21)
        Me.txtRullor.TabIndex = 8
        Me.txtRullor.TabStop = False
        Me.txtRullor.Text = "txtRullor"
        '
        'tmrLoadPopUpForm
        '
        '
        'lstRullor
        '
        Me.lstRullor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstRullor.ItemHeight = 12
        Me.lstRullor.Items.AddRange(New Object() {"列表框的尺子，判断下拉列表框的高度。"})
        Me.lstRullor.Location = New System.Drawing.Point(10000, 7)
        Me.lstRullor.Name = "lstRullor"
        Me.lstRullor.Size = New System.Drawing.Size(110, 12)
        Me.lstRullor.TabIndex = 9
        Me.lstRullor.TabStop = False
        '
        'tmrUnloadPopUpForm
        '
        '
        'ComboBox
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lstRullor)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.lstList)
        Me.Controls.Add(Me.txtRullor)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "ComboBox"
        Me.Size = New System.Drawing.Size(282, 206)
        Me.ResumeLayout(False)

    End Sub

End Class
