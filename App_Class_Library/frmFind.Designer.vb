<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdAll As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents txtInPut As XP_Style_Control_Library.TextBox
    Friend WithEvents lstItem As XP_Style_Control_Library.ListBox
    Friend WithEvents rbtJQ As XP_Style_Control_Library.RadioButton
    Friend WithEvents rbtMH As XP_Style_Control_Library.RadioButton

    '注意：以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtInPut = New XP_Style_Control_Library.TextBox
        Me.rbtJQ = New XP_Style_Control_Library.RadioButton
        Me.rbtMH = New XP_Style_Control_Library.RadioButton
        Me.lstItem = New XP_Style_Control_Library.ListBox
        Me.cmdAll = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(202, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "请输入检索条件："
        '
        'txtInPut
        '
        Me.txtInPut.BackColor = System.Drawing.Color.White
        Me.txtInPut.Caption = "txtInPut"
        Me.txtInPut.EnterSendTab = True
        Me.txtInPut.Location = New System.Drawing.Point(202, 56)
        Me.txtInPut.Maxlength = CType(32767, Short)
        Me.txtInPut.Multiline = True
        Me.txtInPut.Name = "txtInPut"
        Me.txtInPut.OnlyRead = False
        Me.txtInPut.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtInPut.SelectionLength = 0
        Me.txtInPut.SelectionStart = 0
        Me.txtInPut.Size = New System.Drawing.Size(218, 50)
        Me.txtInPut.TabIndex = 2
        Me.txtInPut.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        '
        'rbtJQ
        '
        Me.rbtJQ.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.rbtJQ.Caption = "精确检索"
        Me.rbtJQ.Checked = True
        Me.rbtJQ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbtJQ.EnterSendTab = True
        Me.rbtJQ.Location = New System.Drawing.Point(220, 128)
        Me.rbtJQ.Name = "rbtJQ"
        Me.rbtJQ.Size = New System.Drawing.Size(74, 16)
        Me.rbtJQ.TabIndex = 3
        '
        'rbtMH
        '
        Me.rbtMH.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.rbtMH.Caption = "模糊检索"
        Me.rbtMH.Checked = False
        Me.rbtMH.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbtMH.EnterSendTab = True
        Me.rbtMH.Location = New System.Drawing.Point(328, 128)
        Me.rbtMH.Name = "rbtMH"
        Me.rbtMH.Size = New System.Drawing.Size(74, 16)
        Me.rbtMH.TabIndex = 3
        '
        'lstItem
        '
        Me.lstItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.lstItem.BorderStyle = XP_Style_Control_Library.ListBox.BorderStyleEnum.XpStyle
        Me.lstItem.EnterSendTab = True
        Me.lstItem.Location = New System.Drawing.Point(20, 18)
        Me.lstItem.Name = "lstItem"
        Me.lstItem.SelectedIndex = -1
        Me.lstItem.Size = New System.Drawing.Size(134, 194)
        Me.lstItem.TabIndex = 4
        '
        'cmdAll
        '
        Me.cmdAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdAll.Caption = "全 部(&A)"
        Me.cmdAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAll.EnterRaiseClick = True
        Me.cmdAll.Icon = Nothing
        Me.cmdAll.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdAll.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdAll.Location = New System.Drawing.Point(184, 180)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.Size = New System.Drawing.Size(82, 32)
        Me.cmdAll.TabIndex = 5
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdOK.Caption = "确 定(&D)"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(275, 180)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(82, 32)
        Me.cmdOK.TabIndex = 5
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdCancel.Caption = "取 消(&C)"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(366, 180)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(82, 32)
        Me.cmdCancel.TabIndex = 5
        '
        'frmFind
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(476, 232)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdAll, Me.lstItem, Me.rbtJQ, Me.txtInPut, Me.Label1, Me.rbtMH, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFind"
        Me.Opacity = 0.9!
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "检索 . . ."
        Me.ResumeLayout(False)

    End Sub

End Class
