Option Strict Off
Option Explicit On
Partial Class frmMoneyDispose
	Inherits System.Windows.Forms.Form
#Region "Windows 窗体设计器生成的代码 "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lst = New XP_Style_Control_Library.ListBox
		Me.cbo = New XP_Style_Control_Library.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmdReturn = New XP_Style_Control_Library.Button
		Me.cmdOK = New XP_Style_Control_Library.Button
		Me.SuspendLayout()
		'
		'lst
		'
		Me.lst.BackColor = System.Drawing.Color.WhiteSmoke
		Me.lst.BorderStyle = CType(99, XP_Style_Control_Library.ListBox.BorderStyleEnum)
		Me.lst.EnterSendTab = False
		Me.lst.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.lst.Location = New System.Drawing.Point(18, 18)
		Me.lst.Name = "lst"
		Me.lst.SelectedIndex = -1
		Me.lst.Size = New System.Drawing.Size(172, 212)
		Me.lst.TabIndex = 0
		'
		'cbo
		'
		Me.cbo.BackColor = System.Drawing.Color.White
		Me.cbo.Caption = "cbo"
		Me.cbo.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cbo.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
		Me.cbo.EnterFindItem = True
		Me.cbo.EnterSendTab = False
		Me.cbo.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.cbo.Location = New System.Drawing.Point(244, 94)
		Me.cbo.MaxDropDownItemCounts = 8
		Me.cbo.Name = "cbo"
		Me.cbo.SelectedIndex = -1
		Me.cbo.Size = New System.Drawing.Size(184, 23)
		Me.cbo.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
		Me.Label1.Location = New System.Drawing.Point(244, 68)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(135, 16)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "当前处理方式设置："
		'
		'cmdReturn
		'
		Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
		Me.cmdReturn.Caption = "返回(&R)"
		Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdReturn.EnterRaiseClick = True
		Me.cmdReturn.Icon = Nothing
		Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
		Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
		Me.cmdReturn.Location = New System.Drawing.Point(352, 176)
		Me.cmdReturn.Name = "cmdReturn"
		Me.cmdReturn.Size = New System.Drawing.Size(96, 34)
		Me.cmdReturn.TabIndex = 3
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.Color.WhiteSmoke
		Me.cmdOK.Caption = "确定(&D)"
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
		Me.cmdOK.EnterRaiseClick = True
		Me.cmdOK.Icon = Nothing
		Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
		Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
		Me.cmdOK.Location = New System.Drawing.Point(228, 176)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(96, 34)
		Me.cmdOK.TabIndex = 3
		'
		'frmMoneyDispose
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(476, 247)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdReturn, Me.Label1, Me.cbo, Me.lst, Me.cmdOK})
		Me.Name = "frmMoneyDispose"
		Me.Text = "货币角分位处理设置"
		Me.ResumeLayout(False)

	End Sub
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	'Windows 窗体设计器所必需的
	Private components As System.ComponentModel.IContainer
	'注意: 以下过程是 Windows 窗体设计器所必需的
	'可以用 Windows 窗体设计器修改
	'不要用代码编辑器修改它
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
	Friend WithEvents cmdOK As XP_Style_Control_Library.Button
	Friend WithEvents lst As XP_Style_Control_Library.ListBox
	Friend WithEvents cbo As XP_Style_Control_Library.ComboBox
#End Region
End Class
