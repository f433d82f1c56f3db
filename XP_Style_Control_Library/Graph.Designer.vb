Partial Class Graph
    Inherits System.Windows.Forms.UserControl

#Region "窗体设计器生成的代码 "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lbl_Y = New System.Windows.Forms.Label
        Me.lbl_X = New System.Windows.Forms.Label
        Me.lblRullor = New System.Windows.Forms.Label
        Me.tmrPaint = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lbl_Y
        '
        Me.lbl_Y.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Y.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Y.Location = New System.Drawing.Point(37, 2)
        Me.lbl_Y.Name = "lbl_Y"
        Me.lbl_Y.Size = New System.Drawing.Size(1, 132)
        Me.lbl_Y.TabIndex = 0
        '
        'lbl_X
        '
        Me.lbl_X.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_X.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_X.Location = New System.Drawing.Point(38, 133)
        Me.lbl_X.Name = "lbl_X"
        Me.lbl_X.Size = New System.Drawing.Size(184, 1)
        Me.lbl_X.TabIndex = 1
        '
        'lblRullor
        '
        Me.lblRullor.AutoSize = True
        Me.lblRullor.Location = New System.Drawing.Point(154, 10000)
        Me.lblRullor.Name = "lblRullor"
        Me.lblRullor.Size = New System.Drawing.Size(60, 14)
        Me.lblRullor.TabIndex = 2
        Me.lblRullor.Text = "lblRullor"
        '
        'tmrPaint
        '
        '
        'Graph
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblRullor, Me.lbl_X, Me.lbl_Y})
        Me.ForeColor = System.Drawing.Color.LimeGreen
        Me.Name = "Graph"
        Me.Size = New System.Drawing.Size(248, 152)
        Me.ResumeLayout(False)

    End Sub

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
    Friend WithEvents lbl_Y As System.Windows.Forms.Label
    Friend WithEvents lbl_X As System.Windows.Forms.Label
    Friend WithEvents lblRullor As System.Windows.Forms.Label
    Friend WithEvents tmrPaint As System.Windows.Forms.Timer

#End Region

End Class
