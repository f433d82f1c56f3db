Partial Class DatePicker
    Inherits System.Windows.Forms.UserControl

#Region " Windows 窗体设计器生成的代码 "

    'UserControl 重写 Dispose 以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '此调用是 Windows 窗体设计器所必需的。
    Private components As System.ComponentModel.IContainer

    '注意：以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    Friend WithEvents lblRuller As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents tmrOpacity As System.Windows.Forms.Timer
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrLoadPopUpForm As System.Windows.Forms.Timer
    Friend WithEvents txtRuller As System.Windows.Forms.TextBox
    Friend WithEvents tmrUnLoadPopUpForm As System.Windows.Forms.Timer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblRuller = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.txtDay = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRuller = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tmrOpacity = New System.Windows.Forms.Timer(Me.components)
        Me.tmrLoadPopUpForm = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUnLoadPopUpForm = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRuller
        '
        Me.lblRuller.AutoSize = True
        Me.lblRuller.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblRuller.Location = New System.Drawing.Point(17, 17)
        Me.lblRuller.Name = "lblRuller"
        Me.lblRuller.Size = New System.Drawing.Size(42, 17)
        Me.lblRuller.TabIndex = 0
        Me.lblRuller.Text = "Label1"
        Me.lblRuller.Visible = False
        '
        'txtYear
        '
        Me.txtYear.BackColor = System.Drawing.Color.White
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtYear.Location = New System.Drawing.Point(4, 4)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(24, 14)
        Me.txtYear.TabIndex = 0
        Me.txtYear.Text = "2004"
        '
        'txtMonth
        '
        Me.txtMonth.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMonth.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMonth.Location = New System.Drawing.Point(38, 4)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(11, 14)
        Me.txtMonth.TabIndex = 2
        Me.txtMonth.Text = "01"
        '
        'txtDay
        '
        Me.txtDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDay.Location = New System.Drawing.Point(58, 4)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(12, 14)
        Me.txtDay.TabIndex = 4
        Me.txtDay.Text = "01"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(28, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "-"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(48, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "-"
        '
        'txtRuller
        '
        Me.txtRuller.Location = New System.Drawing.Point(-100, 0)
        Me.txtRuller.Name = "txtRuller"
        Me.txtRuller.Size = New System.Drawing.Size(62, 21)
        Me.txtRuller.TabIndex = 3
        Me.txtRuller.Text = "txtRuller"
        Me.txtRuller.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.txtDay)
        Me.Panel1.Controls.Add(Me.txtMonth)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtYear)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(72, 19)
        Me.Panel1.TabIndex = 0
        '
        'tmrOpacity
        '
        Me.tmrOpacity.Interval = 10
        '
        'DatePicker
        '
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtRuller)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Name = "DatePicker"
        Me.Size = New System.Drawing.Size(92, 21)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
