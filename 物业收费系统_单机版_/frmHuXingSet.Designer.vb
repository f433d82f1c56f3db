<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHuXingSet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents Separator2 As XP_Style_Control_Library.Separator
    Friend WithEvents cmdAdd As XP_Style_Control_Library.Button
    Friend WithEvents cmdDelete As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdEdit As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents txtCaption As XP_Style_Control_Library.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMianJi As XP_Style_Control_Library.TextBox
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.Separator2 = New XP_Style_Control_Library.Separator
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdAdd = New XP_Style_Control_Library.Button
        Me.cmdDelete = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdEdit = New XP_Style_Control_Library.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCode = New XP_Style_Control_Library.TextBox
        Me.txtCaption = New XP_Style_Control_Library.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMianJi = New XP_Style_Control_Library.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(32, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "当前小区名称："
        '
        'Separator1
        '
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(30, 42)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(432, 2)
        Me.Separator1.TabIndex = 1
        Me.Separator1.TabStop = False
        '
        'Separator2
        '
        Me.Separator2.CausesValidation = False
        Me.Separator2.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator2.Location = New System.Drawing.Point(236, 212)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator2.ShadowColor = System.Drawing.Color.White
        Me.Separator2.Size = New System.Drawing.Size(222, 2)
        Me.Separator2.TabIndex = 7
        Me.Separator2.TabStop = False
        '
        'cmdReturn
        '
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = Nothing
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(392, 260)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(68, 24)
        Me.cmdReturn.TabIndex = 13
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "名称"
        Me.grd.AutoNextRowCol = 2
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.SystemColors.Control
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.Empty
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|编码|名称|面积"
        Me.grd.ColNameString = "|编码|名称|面积"
        Me.grd.Cols = 4
        Me.grd.ColSel = 3
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "20|50|80|60"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(30, 66)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(216, 226)
        Me.grd.TabIndex = 2
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdAdd
        '
        Me.cmdAdd.Caption = "添加"
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAdd.EnterRaiseClick = True
        Me.cmdAdd.Icon = Nothing
        Me.cmdAdd.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdAdd.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdAdd.Location = New System.Drawing.Point(240, 260)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(68, 24)
        Me.cmdAdd.TabIndex = 11
        '
        'cmdDelete
        '
        Me.cmdDelete.Caption = "删除"
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.EnterRaiseClick = True
        Me.cmdDelete.Icon = Nothing
        Me.cmdDelete.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdDelete.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdDelete.Location = New System.Drawing.Point(240, 230)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(68, 24)
        Me.cmdDelete.TabIndex = 8
        '
        'cmdCancel
        '
        Me.cmdCancel.Caption = "取消"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(316, 260)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(68, 24)
        Me.cmdCancel.TabIndex = 12
        '
        'cmdOK
        '
        Me.cmdOK.Caption = "确定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(316, 230)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(68, 24)
        Me.cmdOK.TabIndex = 9
        '
        'cmdEdit
        '
        Me.cmdEdit.Caption = "编辑"
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEdit.Enabled = False
        Me.cmdEdit.EnterRaiseClick = True
        Me.cmdEdit.Icon = Nothing
        Me.cmdEdit.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdEdit.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdEdit.Location = New System.Drawing.Point(392, 230)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(68, 24)
        Me.cmdEdit.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(268, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "编码："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(268, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "名称："
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.Caption = "txtCode"
        Me.txtCode.Enabled = False
        Me.txtCode.EnterNullSendTab = False
        Me.txtCode.EnterSendTab = True
        Me.txtCode.Location = New System.Drawing.Point(310, 82)
        Me.txtCode.Maxlength = CType(32767, Short)
        Me.txtCode.Multiline = False
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnlyNumeric = False
        Me.txtCode.OnlyRead = False
        Me.txtCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCode.SelectionLength = 0
        Me.txtCode.SelectionStart = 0
        Me.txtCode.Size = New System.Drawing.Size(118, 21)
        Me.txtCode.TabIndex = 4
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCode.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtCaption
        '
        Me.txtCaption.BackColor = System.Drawing.Color.White
        Me.txtCaption.Caption = "txtCaption"
        Me.txtCaption.Enabled = False
        Me.txtCaption.EnterNullSendTab = False
        Me.txtCaption.EnterSendTab = True
        Me.txtCaption.Location = New System.Drawing.Point(310, 122)
        Me.txtCaption.Maxlength = CType(32767, Short)
        Me.txtCaption.Multiline = False
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.OnlyNumeric = False
        Me.txtCaption.OnlyRead = False
        Me.txtCaption.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCaption.SelectionLength = 0
        Me.txtCaption.SelectionStart = 0
        Me.txtCaption.Size = New System.Drawing.Size(118, 21)
        Me.txtCaption.TabIndex = 6
        Me.txtCaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCaption.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(268, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "面积："
        '
        'txtMianJi
        '
        Me.txtMianJi.BackColor = System.Drawing.Color.White
        Me.txtMianJi.Caption = "txtMianJi"
        Me.txtMianJi.Enabled = False
        Me.txtMianJi.EnterNullSendTab = False
        Me.txtMianJi.EnterSendTab = False
        Me.txtMianJi.Location = New System.Drawing.Point(310, 162)
        Me.txtMianJi.Maxlength = CType(32767, Short)
        Me.txtMianJi.Multiline = False
        Me.txtMianJi.Name = "txtMianJi"
        Me.txtMianJi.OnlyNumeric = True
        Me.txtMianJi.OnlyRead = False
        Me.txtMianJi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMianJi.SelectionLength = 0
        Me.txtMianJi.SelectionStart = 0
        Me.txtMianJi.Size = New System.Drawing.Size(118, 21)
        Me.txtMianJi.TabIndex = 15
        Me.txtMianJi.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtMianJi.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'frmHuXingSet
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(486, 321)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtMianJi)
        Me.Controls.Add(Me.Separator2)
        Me.Controls.Add(Me.Separator1)
        Me.Name = "frmHuXingSet"
        Me.Text = "户型设置"
        Me.ResumeLayout(False)

    End Sub

End Class
