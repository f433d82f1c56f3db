<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGongTanConfig
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboType As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboLinkTo As XP_Style_Control_Library.ComboBox
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents txtCaption As XP_Style_Control_Library.TextBox
    Friend WithEvents txtDescription As XP_Style_Control_Library.TextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCode = New XP_Style_Control_Library.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCaption = New XP_Style_Control_Library.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboType = New XP_Style_Control_Library.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboLinkTo = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDescription = New XP_Style_Control_Library.TextBox
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.Cols = 6
        Me.grd.FixedCols = 1
        Me.grd.FixedRows = 1
        Me.grd.Rows = 2
        Me.grd.ColCaption = "|编码|名称|类型|联结|描述"
        Me.grd.ColNameString = "|编码|名称|type|objectto|description"
        Me.grd.ColumnWidth_Design = "20|50|100|50|50|120"
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.Location = New System.Drawing.Point(18, 18)
        Me.grd.Name = "grd"
        Me.grd.Size = New System.Drawing.Size(360, 256)
        Me.grd.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(392, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "编码："
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(440, 20)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnlyRead = True
        Me.txtCode.Size = New System.Drawing.Size(140, 21)
        Me.txtCode.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(392, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "名称："
        '
        'txtCaption
        '
        Me.txtCaption.EnterSendTab = True
        Me.txtCaption.Location = New System.Drawing.Point(440, 54)
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.Size = New System.Drawing.Size(140, 21)
        Me.txtCaption.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(392, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "类型："
        '
        'cboType
        '
        Me.cboType.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboType.EnterSendTab = True
        Me.cboType.Location = New System.Drawing.Point(440, 88)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(140, 21)
        Me.cboType.TabIndex = 6
        Me.cboType.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(392, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "联结："
        '
        'cboLinkTo
        '
        Me.cboLinkTo.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboLinkTo.EnterSendTab = True
        Me.cboLinkTo.Location = New System.Drawing.Point(440, 122)
        Me.cboLinkTo.Name = "cboLinkTo"
        Me.cboLinkTo.Size = New System.Drawing.Size(140, 21)
        Me.cboLinkTo.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(392, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "描述："
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(440, 156)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(140, 21)
        Me.txtDescription.TabIndex = 10
        '
        'Separator1
        '
        Me.Separator1.Location = New System.Drawing.Point(18, 286)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.Size = New System.Drawing.Size(562, 2)
        Me.Separator1.TabIndex = 11
        Me.Separator1.TabStop = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Caption = "刷新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.Location = New System.Drawing.Point(360, 300)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(68, 24)
        Me.cmdRefresh.TabIndex = 12
        '
        'cmdOK
        '
        Me.cmdOK.Caption = "保存"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.Location = New System.Drawing.Point(436, 300)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(68, 24)
        Me.cmdOK.TabIndex = 13
        '
        'cmdReturn
        '
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.Location = New System.Drawing.Point(512, 300)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(68, 24)
        Me.cmdReturn.TabIndex = 14
        '
        'frmGongTanConfig
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(598, 340)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboLinkTo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdReturn)
        Me.Name = "frmGongTanConfig"
        Me.Text = "按用量公摊配置"
        Me.ResumeLayout(False)

    End Sub
End Class
