<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJiLiangJianZhang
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的。
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJiLiangJianZhang))
        Me.Label1 = New System.Windows.Forms.Label
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.txtName = New XP_Style_Control_Library.TextBox
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.cmdStart = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboCell = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtReading = New XP_Style_Control_Library.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.txtFang = New XP_Style_Control_Library.TextBox
        Me.txtID = New XP_Style_Control_Library.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(302, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小区："
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "档号"
        Me.grd.AutoNextRowCol = 3
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.SystemColors.Control
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = "业主列表"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 0
        Me.grd.ColCaption = "档号|房号|姓名|上期读数"
        Me.grd.ColNameString = "档号|房号|姓名|上期读数"
        Me.grd.Cols = 4
        Me.grd.ColSel = 3
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "75||50|55"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 0
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 0
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(20, 30)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Both
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(244, 242)
        Me.grd.TabIndex = 1
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(352, 50)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(140, 21)
        Me.cboXiaoQu.TabIndex = 2
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = False
        Me.txtName.Location = New System.Drawing.Point(362, 212)
        Me.txtName.Maxlength = CType(32767, Short)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyNumeric = False
        Me.txtName.OnlyRead = False
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(130, 21)
        Me.txtName.TabIndex = 3
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(400, 298)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(84, 28)
        Me.cmdReturn.TabIndex = 4
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdCancel.Caption = "取消"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = CType(resources.GetObject("cmdCancel.Icon"), System.Drawing.Image)
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(296, 298)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(84, 28)
        Me.cmdCancel.TabIndex = 4
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdStart.Caption = "开始"
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStart.EnterRaiseClick = True
        Me.cmdStart.Icon = CType(resources.GetObject("cmdStart.Icon"), System.Drawing.Image)
        Me.cmdStart.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdStart.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdStart.Location = New System.Drawing.Point(192, 298)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(84, 28)
        Me.cmdStart.TabIndex = 4
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdOK.Caption = "确定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = CType(resources.GetObject("cmdOK.Icon"), System.Drawing.Image)
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(88, 298)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(84, 28)
        Me.cmdOK.TabIndex = 4
        '
        'cboZhuang
        '
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = False
        Me.cboZhuang.Location = New System.Drawing.Point(352, 78)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.OnlyNumeric = False
        Me.cboZhuang.OnlyRead = False
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.SelectionLength = 0
        Me.cboZhuang.SelectionStart = 0
        Me.cboZhuang.Size = New System.Drawing.Size(140, 21)
        Me.cboZhuang.TabIndex = 2
        Me.cboZhuang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(302, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "楼幢："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(302, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "单元："
        '
        'cboCell
        '
        Me.cboCell.BackColor = System.Drawing.Color.White
        Me.cboCell.Caption = "cboCell"
        Me.cboCell.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboCell.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboCell.EnterFindItem = True
        Me.cboCell.EnterNullSendTab = False
        Me.cboCell.EnterSendTab = False
        Me.cboCell.Location = New System.Drawing.Point(352, 106)
        Me.cboCell.MaxDropDownItemCounts = CType(8, Short)
        Me.cboCell.Name = "cboCell"
        Me.cboCell.OnlyNumeric = False
        Me.cboCell.OnlyRead = False
        Me.cboCell.SelectedIndex = -1
        Me.cboCell.SelectionLength = 0
        Me.cboCell.SelectionStart = 0
        Me.cboCell.Size = New System.Drawing.Size(140, 21)
        Me.cboCell.TabIndex = 2
        Me.cboCell.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(306, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "档案号："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(306, 189)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "房  号："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(306, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "姓  名："
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(294, 243)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "上期读数："
        '
        'txtReading
        '
        Me.txtReading.BackColor = System.Drawing.SystemColors.Info
        Me.txtReading.Caption = "txtReading"
        Me.txtReading.EnterNullSendTab = False
        Me.txtReading.EnterSendTab = False
        Me.txtReading.ForeColor = System.Drawing.Color.Green
        Me.txtReading.Location = New System.Drawing.Point(362, 240)
        Me.txtReading.Maxlength = CType(32767, Short)
        Me.txtReading.Multiline = False
        Me.txtReading.Name = "txtReading"
        Me.txtReading.OnlyNumeric = False
        Me.txtReading.OnlyRead = False
        Me.txtReading.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtReading.SelectionLength = 0
        Me.txtReading.SelectionStart = 0
        Me.txtReading.Size = New System.Drawing.Size(130, 21)
        Me.txtReading.TabIndex = 3
        Me.txtReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtReading.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(222, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "计量类费用项目："
        '
        'cboFeeItem
        '
        Me.cboFeeItem.BackColor = System.Drawing.Color.White
        Me.cboFeeItem.Caption = "cboFeeItem"
        Me.cboFeeItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeItem.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFeeItem.EnterFindItem = True
        Me.cboFeeItem.EnterNullSendTab = False
        Me.cboFeeItem.EnterSendTab = False
        Me.cboFeeItem.Location = New System.Drawing.Point(326, 16)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.OnlyNumeric = False
        Me.cboFeeItem.OnlyRead = False
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.SelectionLength = 0
        Me.cboFeeItem.SelectionStart = 0
        Me.cboFeeItem.Size = New System.Drawing.Size(166, 21)
        Me.cboFeeItem.TabIndex = 2
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtFang
        '
        Me.txtFang.BackColor = System.Drawing.SystemColors.Info
        Me.txtFang.Caption = "txtFang"
        Me.txtFang.EnterNullSendTab = False
        Me.txtFang.EnterSendTab = False
        Me.txtFang.ForeColor = System.Drawing.SystemColors.Highlight
        Me.txtFang.Location = New System.Drawing.Point(362, 184)
        Me.txtFang.Maxlength = CType(32767, Short)
        Me.txtFang.Multiline = False
        Me.txtFang.Name = "txtFang"
        Me.txtFang.OnlyNumeric = False
        Me.txtFang.OnlyRead = False
        Me.txtFang.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFang.SelectionLength = 0
        Me.txtFang.SelectionStart = 0
        Me.txtFang.Size = New System.Drawing.Size(130, 21)
        Me.txtFang.TabIndex = 3
        Me.txtFang.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Info
        Me.txtID.Caption = "txtID"
        Me.txtID.EnterNullSendTab = False
        Me.txtID.EnterSendTab = False
        Me.txtID.ForeColor = System.Drawing.SystemColors.Highlight
        Me.txtID.Location = New System.Drawing.Point(362, 156)
        Me.txtID.Maxlength = CType(32767, Short)
        Me.txtID.Multiline = False
        Me.txtID.Name = "txtID"
        Me.txtID.OnlyNumeric = False
        Me.txtID.OnlyRead = False
        Me.txtID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtID.SelectionLength = 0
        Me.txtID.SelectionStart = 0
        Me.txtID.Size = New System.Drawing.Size(130, 21)
        Me.txtID.TabIndex = 3
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtID.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label9.Location = New System.Drawing.Point(0, 286)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(518, 48)
        Me.Label9.TabIndex = 5
        '
        'frmJiLiangJianZhang
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(518, 334)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboZhuang)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboCell)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtReading)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.txtFang)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.Label9)
        Me.Name = "frmJiLiangJianZhang"
        Me.Text = "计量类上期读数建帐页面"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents cmdStart As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCell As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtReading As XP_Style_Control_Library.TextBox
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents txtFang As XP_Style_Control_Library.TextBox
    Friend WithEvents txtID As XP_Style_Control_Library.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
