<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPropertySet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCurrentXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents txtManager As XP_Style_Control_Library.TextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCurrentXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.txtManager = New XP_Style_Control_Library.TextBox
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "当前小区："
        '
        'cboCurrentXiaoQu
        '
        Me.cboCurrentXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboCurrentXiaoQu.Caption = "cboCurrentXiaoQu"
        Me.cboCurrentXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboCurrentXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboCurrentXiaoQu.EnterFindItem = True
        Me.cboCurrentXiaoQu.EnterNullSendTab = False
        Me.cboCurrentXiaoQu.EnterSendTab = False
        Me.cboCurrentXiaoQu.Location = New System.Drawing.Point(124, 38)
        Me.cboCurrentXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboCurrentXiaoQu.Name = "cboCurrentXiaoQu"
        Me.cboCurrentXiaoQu.Size = New System.Drawing.Size(130, 21)
        Me.cboCurrentXiaoQu.TabIndex = 1
        Me.cboCurrentXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtManager
        '
        Me.txtManager.BackColor = System.Drawing.Color.White
        Me.txtManager.Caption = "txtManager"
        Me.txtManager.EnterNullSendTab = False
        Me.txtManager.EnterSendTab = True
        Me.txtManager.Location = New System.Drawing.Point(124, 72)
        Me.txtManager.Maxlength = CType(32767, Short)
        Me.txtManager.Multiline = False
        Me.txtManager.Name = "txtManager"
        Me.txtManager.OnlyRead = False
        Me.txtManager.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtManager.SelectionLength = 0
        Me.txtManager.SelectionStart = 0
        Me.txtManager.Size = New System.Drawing.Size(130, 21)
        Me.txtManager.TabIndex = 2
        Me.txtManager.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtManager.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = Nothing
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(178, 142)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(98, 32)
        Me.cmdReturn.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(40, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "小区负责人："
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Caption = "确定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(58, 142)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(98, 32)
        Me.cmdOK.TabIndex = 3
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(24, 120)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(270, 2)
        Me.Separator1.TabIndex = 4
        Me.Separator1.TabStop = False
        '
        'frmPropertySet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(316, 193)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Separator1, Me.cmdReturn, Me.txtManager, Me.cboCurrentXiaoQu, Me.Label1, Me.Label2, Me.cmdOK})
        Me.Name = "frmPropertySet"
        Me.Tag = ""
        Me.Text = "小区基本信息参数设置"
        Me.ResumeLayout(False)

    End Sub

End Class
