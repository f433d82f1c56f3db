Partial Class frmCode
    Inherits System.Windows.Forms.Form

    '窗体重写 Dispose，以清理组件列表。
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents txtCaption As XP_Style_Control_Library.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As XP_Style_Control_Library.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdModify As XP_Style_Control_Library.Button
    Friend WithEvents cmdAdd As XP_Style_Control_Library.Button
    Friend WithEvents cmdDelete As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents Label5 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmCode))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.txtCode = New XP_Style_Control_Library.TextBox
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.txtCaption = New XP_Style_Control_Library.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDescription = New XP_Style_Control_Library.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdModify = New XP_Style_Control_Library.Button
        Me.cmdAdd = New XP_Style_Control_Library.Button
        Me.cmdDelete = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(404, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "编码："
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdReturn.Caption = "返 回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdReturn.Location = New System.Drawing.Point(494, 264)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(84, 26)
        Me.cmdReturn.TabIndex = 14
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.Caption = "txtCode"
        Me.txtCode.Enabled = False
        Me.txtCode.EnterNullSendTab = False
        Me.txtCode.EnterSendTab = True
        Me.txtCode.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtCode.Location = New System.Drawing.Point(446, 32)
        Me.txtCode.Maxlength = CType(32767, Short)
        Me.txtCode.Multiline = False
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnlyNumeric = False
        Me.txtCode.OnlyRead = False
        Me.txtCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCode.SelectionLength = 0
        Me.txtCode.SelectionStart = 0
        Me.txtCode.Size = New System.Drawing.Size(140, 23)
        Me.txtCode.TabIndex = 2
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCode.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "描述"
        Me.grd.AutoNextRowCol = 3
        Me.grd.AutoNextRowColName = Nothing
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.AliceBlue
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.Empty
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|编码|名称|描述"
        Me.grd.ColNameString = "|编码|名称|描述"
        Me.grd.Cols = 4
        Me.grd.ColSel = 3
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "20|50|150|130"
        Me.grd.DeleteCell = False
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentBoth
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
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.WithFocus
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(18, 18)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 1
        Me.grd.Rows = 2
        Me.grd.RowSel = 1
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(354, 218)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtCaption
        '
        Me.txtCaption.BackColor = System.Drawing.Color.White
        Me.txtCaption.Caption = "txtCaption"
        Me.txtCaption.Enabled = False
        Me.txtCaption.EnterNullSendTab = False
        Me.txtCaption.EnterSendTab = True
        Me.txtCaption.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtCaption.Location = New System.Drawing.Point(446, 62)
        Me.txtCaption.Maxlength = CType(32767, Short)
        Me.txtCaption.Multiline = False
        Me.txtCaption.Name = "txtCaption"
        Me.txtCaption.OnlyNumeric = False
        Me.txtCaption.OnlyRead = False
        Me.txtCaption.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCaption.SelectionLength = 0
        Me.txtCaption.SelectionStart = 0
        Me.txtCaption.Size = New System.Drawing.Size(140, 23)
        Me.txtCaption.TabIndex = 4
        Me.txtCaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCaption.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(404, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 19)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "名称："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(107, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(404, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "描述："
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.Color.White
        Me.txtDescription.Caption = "txtDescription"
        Me.txtDescription.Enabled = False
        Me.txtDescription.EnterNullSendTab = False
        Me.txtDescription.EnterSendTab = True
        Me.txtDescription.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(446, 90)
        Me.txtDescription.Maxlength = CType(32767, Short)
        Me.txtDescription.Multiline = False
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.OnlyNumeric = False
        Me.txtDescription.OnlyRead = False
        Me.txtDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDescription.SelectionLength = 0
        Me.txtDescription.SelectionStart = 0
        Me.txtDescription.Size = New System.Drawing.Size(140, 23)
        Me.txtDescription.TabIndex = 6
        Me.txtDescription.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDescription.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Teal
        Me.Label4.Location = New System.Drawing.Point(384, 208)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(227, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "提示：编码为互不重复的两位有效数字。"
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdOK.Caption = "确 定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdOK.Location = New System.Drawing.Point(312, 264)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(84, 26)
        Me.cmdOK.TabIndex = 12
        '
        'cmdModify
        '
        Me.cmdModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModify.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdModify.Caption = "修 改"
        Me.cmdModify.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdModify.Enabled = False
        Me.cmdModify.EnterRaiseClick = True
        Me.cmdModify.Icon = Nothing
        Me.cmdModify.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdModify.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdModify.Location = New System.Drawing.Point(222, 264)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.Size = New System.Drawing.Size(84, 26)
        Me.cmdModify.TabIndex = 11
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdAdd.Caption = "添 加"
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAdd.EnterRaiseClick = True
        Me.cmdAdd.Icon = Nothing
        Me.cmdAdd.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdAdd.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdAdd.Location = New System.Drawing.Point(130, 264)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(84, 26)
        Me.cmdAdd.TabIndex = 10
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdDelete.Caption = "删 除"
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdDelete.Enabled = False
        Me.cmdDelete.EnterRaiseClick = True
        Me.cmdDelete.Icon = CType(resources.GetObject("cmdDelete.Icon"), System.Drawing.Image)
        Me.cmdDelete.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdDelete.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdDelete.Location = New System.Drawing.Point(40, 264)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(84, 26)
        Me.cmdDelete.TabIndex = 9
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdCancel.Caption = "取 消"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdCancel.Location = New System.Drawing.Point(404, 264)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 26)
        Me.cmdCancel.TabIndex = 13
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(0, 250)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(616, 2)
        Me.Separator1.TabIndex = 8
        Me.Separator1.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label5.Location = New System.Drawing.Point(0, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(616, 50)
        Me.Label5.TabIndex = 15
        '
        'frmCode
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(616, 300)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.txtCaption)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdModify)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Label5)
        Me.Name = "frmCode"
        Me.Text = "编码表"
        Me.ResumeLayout(False)

    End Sub

End Class
