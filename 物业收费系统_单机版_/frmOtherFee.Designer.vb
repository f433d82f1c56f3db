Partial Class frmOtherFee
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents txtDangHao As XP_Style_Control_Library.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDanYuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFang As XP_Style_Control_Library.TextBox
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents txtJinE As XP_Style_Control_Library.TextBox
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents GroupBox2 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents cmdAdd As XP_Style_Control_Library.Button
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    'Form 的典型过程
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOtherFee))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdReturn = New XP_Style_Control_Library.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDangHao = New XP_Style_Control_Library.TextBox()
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDanYuan = New XP_Style_Control_Library.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFang = New XP_Style_Control_Library.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtName = New XP_Style_Control_Library.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox()
        Me.txtJinE = New XP_Style_Control_Library.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboMonth = New XP_Style_Control_Library.ComboBox()
        Me.cboYear = New XP_Style_Control_Library.ComboBox()
        Me.grd = New XP_Style_Control_Library.EditGrid()
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox()
        Me.GroupBox2 = New XP_Style_Control_Library.GroupBox()
        Me.Separator1 = New XP_Style_Control_Library.Separator()
        Me.cmdAdd = New XP_Style_Control_Library.Button()
        Me.cmdCancel = New XP_Style_Control_Library.Button()
        Me.cmdOK = New XP_Style_Control_Library.Button()
        Me.cmdRefresh = New XP_Style_Control_Library.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(640, 43)
        Me.Panel1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(640, 44)
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.Text = " 返回"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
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
        Me.cmdReturn.Location = New System.Drawing.Point(517, 359)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(91, 30)
        Me.cmdReturn.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小区："
        '
        'txtDangHao
        '
        Me.txtDangHao.BackColor = System.Drawing.Color.White
        Me.txtDangHao.Caption = "txtDangHao"
        Me.txtDangHao.EnterNullSendTab = False
        Me.txtDangHao.EnterSendTab = True
        Me.txtDangHao.Location = New System.Drawing.Point(70, 25)
        Me.txtDangHao.Maxlength = CType(32767, Short)
        Me.txtDangHao.Multiline = False
        Me.txtDangHao.Name = "txtDangHao"
        Me.txtDangHao.OnlyRead = False
        Me.txtDangHao.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDangHao.SelectionLength = 0
        Me.txtDangHao.SelectionStart = 0
        Me.txtDangHao.Size = New System.Drawing.Size(93, 21)
        Me.txtDangHao.TabIndex = 1
        Me.txtDangHao.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDangHao.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = True
        Me.cboXiaoQu.Location = New System.Drawing.Point(70, 27)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(147, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "档号："
        '
        'cboZhuang
        '
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = True
        Me.cboZhuang.Location = New System.Drawing.Point(70, 61)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(147, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "幢号："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "单元："
        '
        'cboDanYuan
        '
        Me.cboDanYuan.BackColor = System.Drawing.Color.White
        Me.cboDanYuan.Caption = "cboDanYuan"
        Me.cboDanYuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanYuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboDanYuan.EnterFindItem = True
        Me.cboDanYuan.EnterNullSendTab = False
        Me.cboDanYuan.EnterSendTab = True
        Me.cboDanYuan.Location = New System.Drawing.Point(70, 95)
        Me.cboDanYuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanYuan.Name = "cboDanYuan"
        Me.cboDanYuan.SelectedIndex = -1
        Me.cboDanYuan.Size = New System.Drawing.Size(147, 21)
        Me.cboDanYuan.TabIndex = 5
        Me.cboDanYuan.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(27, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "房号："
        '
        'txtFang
        '
        Me.txtFang.BackColor = System.Drawing.Color.White
        Me.txtFang.Caption = "txtFang"
        Me.txtFang.EnterNullSendTab = False
        Me.txtFang.EnterSendTab = True
        Me.txtFang.Location = New System.Drawing.Point(70, 56)
        Me.txtFang.Maxlength = CType(32767, Short)
        Me.txtFang.Multiline = False
        Me.txtFang.Name = "txtFang"
        Me.txtFang.OnlyRead = False
        Me.txtFang.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFang.SelectionLength = 0
        Me.txtFang.SelectionStart = 0
        Me.txtFang.Size = New System.Drawing.Size(93, 21)
        Me.txtFang.TabIndex = 3
        Me.txtFang.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "姓名："
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.Enabled = False
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = True
        Me.txtName.Location = New System.Drawing.Point(70, 87)
        Me.txtName.Maxlength = CType(32767, Short)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyRead = False
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(93, 21)
        Me.txtName.TabIndex = 5
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(185, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "费用项目："
        '
        'cboFeeItem
        '
        Me.cboFeeItem.BackColor = System.Drawing.Color.White
        Me.cboFeeItem.Caption = "cboFeeItem"
        Me.cboFeeItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeItem.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFeeItem.EnterFindItem = True
        Me.cboFeeItem.EnterNullSendTab = False
        Me.cboFeeItem.EnterSendTab = True
        Me.cboFeeItem.Location = New System.Drawing.Point(252, 56)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.Size = New System.Drawing.Size(121, 21)
        Me.cboFeeItem.TabIndex = 7
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtJinE
        '
        Me.txtJinE.BackColor = System.Drawing.Color.White
        Me.txtJinE.Caption = "txtJinE"
        Me.txtJinE.EnterNullSendTab = False
        Me.txtJinE.EnterSendTab = True
        Me.txtJinE.Location = New System.Drawing.Point(252, 87)
        Me.txtJinE.Maxlength = CType(32767, Short)
        Me.txtJinE.Multiline = False
        Me.txtJinE.Name = "txtJinE"
        Me.txtJinE.OnlyRead = False
        Me.txtJinE.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtJinE.SelectionLength = 0
        Me.txtJinE.SelectionStart = 0
        Me.txtJinE.Size = New System.Drawing.Size(121, 21)
        Me.txtJinE.TabIndex = 9
        Me.txtJinE.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtJinE.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(185, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "发生金额："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(255, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "年度："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(255, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 17)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "月份："
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.Caption = "cboMonth"
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMonth.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboMonth.EnterFindItem = True
        Me.cboMonth.EnterNullSendTab = False
        Me.cboMonth.EnterSendTab = True
        Me.cboMonth.Location = New System.Drawing.Point(298, 95)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.Size = New System.Drawing.Size(75, 21)
        Me.cboMonth.TabIndex = 9
        Me.cboMonth.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboYear
        '
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = True
        Me.cboYear.Location = New System.Drawing.Point(298, 61)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.Size = New System.Drawing.Size(75, 21)
        Me.cboYear.TabIndex = 7
        Me.cboYear.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "姓名"
        Me.grd.AutoNextRowCol = 3
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(169, Byte), CType(197, Byte), CType(239, Byte))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(210, Byte), CType(220, Byte), CType(240, Byte))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|档号|房号|姓名"
        Me.grd.ColNameString = "|档号|房号|姓名"
        Me.grd.Cols = 4
        Me.grd.ColSel = 3
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "15|50|50|72"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.WithFocus
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(15, 61)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = False
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(191, 267)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.Caption = "物业条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cboYear)
        Me.GroupBox1.Controls.Add(Me.cboDanYuan)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cboMonth)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Standard
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(172, Byte), CType(168, Byte), CType(153, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(220, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 136)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "物业条件"
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox2.Caption = "数据录入"
        Me.GroupBox2.CaptionColor = System.Drawing.Color.FromArgb(CType(0, Byte), CType(70, Byte), CType(213, Byte))
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.cboFeeItem)
        Me.GroupBox2.Controls.Add(Me.txtJinE)
        Me.GroupBox2.Controls.Add(Me.txtDangHao)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtFang)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtName)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Standard
        Me.GroupBox2.LineColor = System.Drawing.Color.FromArgb(CType(172, Byte), CType(168, Byte), CType(153, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(220, 201)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(402, 126)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "数据录入"
        '
        'Separator1
        '
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(127, Byte), CType(157, Byte), CType(185, Byte))
        Me.Separator1.Location = New System.Drawing.Point(18, 343)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(605, 2)
        Me.Separator1.TabIndex = 3
        Me.Separator1.TabStop = False
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdAdd.Caption = "新增(&A)"
        Me.cmdAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdAdd.EnterRaiseClick = True
        Me.cmdAdd.Icon = Nothing
        Me.cmdAdd.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdAdd.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdAdd.Location = New System.Drawing.Point(309, 359)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(91, 30)
        Me.cmdAdd.TabIndex = 6
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdCancel.Caption = "取消(&C)"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(413, 359)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(91, 30)
        Me.cmdCancel.TabIndex = 7
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdOK.Caption = "确定(&D)"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(205, 359)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(91, 30)
        Me.cmdOK.TabIndex = 5
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRefresh.Caption = "刷新(&R)"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = Nothing
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(68, 359)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(91, 30)
        Me.cmdRefresh.TabIndex = 4
        '
        'frmOtherFee
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(640, 405)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmOtherFee"
        Me.Tag = ""
        Me.Text = "其他有偿服务收费"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
