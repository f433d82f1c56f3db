<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeGongTan_Other
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents tbbExit As System.Windows.Forms.ToolBarButton

    'Microsoft Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Microsoft Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFeeGongTan_Other))
        Me.tbbExit = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox()
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboDanYuan = New XP_Style_Control_Library.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New XP_Style_Control_Library.GroupBox()
        Me.cboYear = New XP_Style_Control_Library.ComboBox()
        Me.cboMonth = New XP_Style_Control_Library.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdReturn = New XP_Style_Control_Library.Button()
        Me.grd = New XP_Style_Control_Library.EditGrid()
        Me.cmdRefresh = New XP_Style_Control_Library.Button()
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox()
        Me.cmdSave = New XP_Style_Control_Library.Button()
        Me.Separator4 = New XP_Style_Control_Library.Separator()
        Me.Separator2 = New XP_Style_Control_Library.Separator()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.GroupBox3 = New XP_Style_Control_Library.GroupBox()
        Me.txtID = New XP_Style_Control_Library.TextBox()
        Me.txtFee = New XP_Style_Control_Library.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFangCode = New XP_Style_Control_Library.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        'tbbExit
        Me.tbbExit.ImageIndex = 0
        Me.tbbExit.Text = "返回"
        'ImageList1
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        'GroupBox1
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Caption = "筛选条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboDanYuan)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(418, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 102)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "筛选条件"
        'cboXiaoQu
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(48, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(132, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小区："
        'cboDanYuan
        Me.cboDanYuan.BackColor = System.Drawing.Color.White
        Me.cboDanYuan.Caption = "cboDanYuan"
        Me.cboDanYuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanYuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboDanYuan.EnterFindItem = True
        Me.cboDanYuan.EnterNullSendTab = False
        Me.cboDanYuan.EnterSendTab = False
        Me.cboDanYuan.Location = New System.Drawing.Point(48, 70)
        Me.cboDanYuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanYuan.Name = "cboDanYuan"
        Me.cboDanYuan.SelectedIndex = -1
        Me.cboDanYuan.Size = New System.Drawing.Size(132, 21)
        Me.cboDanYuan.TabIndex = 5
        Me.cboDanYuan.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "单元："
        'cboZhuang
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = False
        Me.cboZhuang.Location = New System.Drawing.Point(48, 44)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(132, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "楼幢："
        'GroupBox2
        Me.GroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Caption = "费用条件"
        Me.GroupBox2.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.cboYear)
        Me.GroupBox2.Controls.Add(Me.cboMonth)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox2.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(418, 200)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(192, 76)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "费用条件"
        'cboYear
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Location = New System.Drawing.Point(48, 18)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.Size = New System.Drawing.Size(132, 21)
        Me.cboYear.TabIndex = 1
        Me.cboYear.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'cboMonth
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.Caption = "cboMonth"
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMonth.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboMonth.EnterFindItem = True
        Me.cboMonth.EnterNullSendTab = False
        Me.cboMonth.EnterSendTab = False
        Me.cboMonth.Location = New System.Drawing.Point(48, 44)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.Size = New System.Drawing.Size(132, 21)
        Me.cboMonth.TabIndex = 3
        Me.cboMonth.Tag = ""
        Me.cboMonth.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "年度："
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "月份："
        'cmdReturn
        Me.cmdReturn.BackColor = System.Drawing.Color.White
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(525, 326)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(80, 32)
        Me.cmdReturn.TabIndex = 9
        'grd
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "姓名"
        Me.grd.AutoNextRowCol = 5
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.White
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 2
        Me.grd.ColCaption = "|OwnerCode|房号|姓名|公摊费用|IsCharged"
        Me.grd.ColNameString = "|OwnerCode|房号|姓名|公摊费用|IsCharged"
        Me.grd.Cols = 6
        Me.grd.ColSel = 5
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "20|0|80|85|120|0"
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
        Me.grd.FootNoteColor = System.Drawing.Color.Red
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.Color.Black
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(20, 60)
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
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SignChar_Selected = "√"
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(310, 220)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'cmdRefresh
        Me.cmdRefresh.BackColor = System.Drawing.Color.White
        Me.cmdRefresh.Caption = "刷 新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(436, 326)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(79, 32)
        Me.cmdRefresh.TabIndex = 8
        'cboFeeItem
        Me.cboFeeItem.BackColor = System.Drawing.Color.White
        Me.cboFeeItem.Caption = "cboFeeItem"
        Me.cboFeeItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeItem.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFeeItem.EnterFindItem = True
        Me.cboFeeItem.EnterNullSendTab = False
        Me.cboFeeItem.EnterSendTab = False
        Me.cboFeeItem.Location = New System.Drawing.Point(418, 62)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.Size = New System.Drawing.Size(192, 21)
        Me.cboFeeItem.TabIndex = 2
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'cmdSave
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.Caption = "保存"
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSave.Enabled = False
        Me.cmdSave.EnterRaiseClick = True
        Me.cmdSave.Icon = CType(resources.GetObject("cmdSave.Icon"), System.Drawing.Image)
        Me.cmdSave.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdSave.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdSave.Location = New System.Drawing.Point(350, 326)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(76, 32)
        Me.cmdSave.TabIndex = 7
        'Separator4
        Me.Separator4.BackColor = System.Drawing.Color.White
        Me.Separator4.CausesValidation = False
        Me.Separator4.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator4.Location = New System.Drawing.Point(-13, 343)
        Me.Separator4.Name = "Separator4"
        Me.Separator4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Separator4.ShadowColor = System.Drawing.Color.White
        Me.Separator4.Size = New System.Drawing.Size(2, 20)
        Me.Separator4.TabIndex = 10
        Me.Separator4.TabStop = False
        'Separator2
        Me.Separator2.BackColor = System.Drawing.Color.White
        Me.Separator2.CausesValidation = False
        Me.Separator2.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator2.Location = New System.Drawing.Point(22, 294)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator2.ShadowColor = System.Drawing.Color.White
        Me.Separator2.Size = New System.Drawing.Size(597, 2)
        Me.Separator2.TabIndex = 5
        Me.Separator2.TabStop = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(352, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "费用项目："
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 43)
        Me.Panel1.TabIndex = 17
        'ToolBar1
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbbExit})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(634, 44)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        'GroupBox3
        Me.GroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox3.BackColor = System.Drawing.Color.White
        Me.GroupBox3.Caption = "数据输入"
        Me.GroupBox3.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox3.CausesValidation = False
        Me.GroupBox3.Controls.Add(Me.txtID)
        Me.GroupBox3.Controls.Add(Me.txtFee)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtFangCode)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox3.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(34, 304)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(292, 66)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "数据输入"
        'txtID
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Caption = "txtID"
        Me.txtID.Enabled = False
        Me.txtID.EnterNullSendTab = False
        Me.txtID.EnterSendTab = False
        Me.txtID.Location = New System.Drawing.Point(86, 14)
        Me.txtID.Maxlength = CType(32767, Short)
        Me.txtID.Multiline = False
        Me.txtID.Name = "txtID"
        Me.txtID.OnlyRead = False
        Me.txtID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtID.SelectionLength = 0
        Me.txtID.SelectionStart = 0
        Me.txtID.Size = New System.Drawing.Size(64, 21)
        Me.txtID.TabIndex = 1
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtID.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'txtFee
        Me.txtFee.BackColor = System.Drawing.Color.White
        Me.txtFee.Caption = "txtFee"
        Me.txtFee.Enabled = False
        Me.txtFee.EnterNullSendTab = False
        Me.txtFee.EnterSendTab = False
        Me.txtFee.Location = New System.Drawing.Point(86, 38)
        Me.txtFee.Maxlength = CType(32767, Short)
        Me.txtFee.Multiline = False
        Me.txtFee.Name = "txtFee"
        Me.txtFee.OnlyRead = False
        Me.txtFee.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFee.SelectionLength = 0
        Me.txtFee.SelectionStart = 0
        Me.txtFee.Size = New System.Drawing.Size(64, 21)
        Me.txtFee.TabIndex = 5
        Me.txtFee.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFee.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(24, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "档 案 号："
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(24, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 17)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "公摊费用："
        'txtFangCode
        Me.txtFangCode.BackColor = System.Drawing.Color.White
        Me.txtFangCode.Caption = "txtFangCode"
        Me.txtFangCode.Enabled = False
        Me.txtFangCode.EnterNullSendTab = False
        Me.txtFangCode.EnterSendTab = False
        Me.txtFangCode.Location = New System.Drawing.Point(208, 14)
        Me.txtFangCode.Maxlength = CType(32767, Short)
        Me.txtFangCode.Multiline = False
        Me.txtFangCode.Name = "txtFangCode"
        Me.txtFangCode.OnlyRead = False
        Me.txtFangCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFangCode.SelectionLength = 0
        Me.txtFangCode.SelectionStart = 0
        Me.txtFangCode.Size = New System.Drawing.Size(64, 21)
        Me.txtFangCode.TabIndex = 3
        Me.txtFangCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFangCode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(170, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "房号："
        'frmFeeGongTan_Other
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(634, 385)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Separator4)
        Me.Controls.Add(Me.Separator2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmFeeGongTan_Other"
        Me.Text = "费用公摊页面[手工方式公摊]"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents GroupBox2 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFee As XP_Style_Control_Library.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Separator2 As XP_Style_Control_Library.Separator
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdSave As XP_Style_Control_Library.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cboDanYuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents Separator4 As XP_Style_Control_Library.Separator
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtID As XP_Style_Control_Library.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFangCode As XP_Style_Control_Library.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
End Class
