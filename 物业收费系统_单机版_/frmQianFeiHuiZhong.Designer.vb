Partial Class frmQianFeiHuiZhong
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboDanYuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboFloor As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboQueryType As XP_Style_Control_Library.ComboBox
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdQuery As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents grdDisplay As XP_Style_Control_Library.EditGrid
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrintSelect As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrintAll As XP_Style_Control_Library.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQianFeiHuiZhong))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdQuery = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cmdPrintSelect = New XP_Style_Control_Library.Button
        Me.cmdPrintAll = New XP_Style_Control_Library.Button
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDanYuan = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFloor = New XP_Style_Control_Library.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboQueryType = New XP_Style_Control_Library.ComboBox
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.grdDisplay = New XP_Style_Control_Library.EditGrid
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.cmdReturn)
        Me.Panel1.Controls.Add(Me.cmdQuery)
        Me.Panel1.Controls.Add(Me.cmdPrint)
        Me.Panel1.Controls.Add(Me.cmdPrintSelect)
        Me.Panel1.Controls.Add(Me.cmdPrintAll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 303)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(616, 54)
        Me.Panel1.TabIndex = 0
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(484, 10)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(100, 34)
        Me.cmdReturn.TabIndex = 0
        '
        'cmdQuery
        '
        Me.cmdQuery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuery.Caption = "查询(&Q)"
        Me.cmdQuery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdQuery.EnterRaiseClick = True
        Me.cmdQuery.Icon = CType(resources.GetObject("cmdQuery.Icon"), System.Drawing.Image)
        Me.cmdQuery.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdQuery.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdQuery.Location = New System.Drawing.Point(374, 10)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(100, 34)
        Me.cmdQuery.TabIndex = 0
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Caption = "打印汇总"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(264, 10)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 34)
        Me.cmdPrint.TabIndex = 0
        '
        'cmdPrintSelect
        '
        Me.cmdPrintSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintSelect.Caption = "打印选定催费单"
        Me.cmdPrintSelect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrintSelect.Enabled = False
        Me.cmdPrintSelect.EnterRaiseClick = True
        Me.cmdPrintSelect.Icon = Nothing
        Me.cmdPrintSelect.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrintSelect.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrintSelect.Location = New System.Drawing.Point(147, 10)
        Me.cmdPrintSelect.Name = "cmdPrintSelect"
        Me.cmdPrintSelect.Size = New System.Drawing.Size(107, 34)
        Me.cmdPrintSelect.TabIndex = 0
        '
        'cmdPrintAll
        '
        Me.cmdPrintAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintAll.Caption = "打印全部催费单"
        Me.cmdPrintAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrintAll.Enabled = False
        Me.cmdPrintAll.EnterRaiseClick = True
        Me.cmdPrintAll.Icon = Nothing
        Me.cmdPrintAll.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrintAll.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrintAll.Location = New System.Drawing.Point(30, 10)
        Me.cmdPrintAll.Name = "cmdPrintAll"
        Me.cmdPrintAll.Size = New System.Drawing.Size(107, 34)
        Me.cmdPrintAll.TabIndex = 0
        '
        'grd
        '
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "档号"
        Me.grd.AutoNextRowCol = CType(6, Short)
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = "欠 费 业 主 信 息 表"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|档号|房号|姓名|费用金额|帐户余额|欠费金额"
        Me.grd.ColNameString = "序号|档号|房号|姓名|费用金额|帐户余额|欠费金额"
        Me.grd.Cols = 7
        Me.grd.ColSel = CType(6, Short)
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "40|91|80|80|100|100|100"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = CType(1, Short)
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FixedRows = CType(1, Short)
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
        Me.grd.LeftCol = CType(1, Short)
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(10, 90)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = True
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(596, 198)
        Me.grd.TabIndex = 1
        Me.grd.TopRow = CType(1, Short)
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "小区："
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(52, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(126, 21)
        Me.cboXiaoQu.TabIndex = 3
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboZhuang
        '
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = False
        Me.cboZhuang.Location = New System.Drawing.Point(232, 18)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(88, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(194, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "楼幢："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(338, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "单元："
        '
        'cboDanYuan
        '
        Me.cboDanYuan.BackColor = System.Drawing.Color.White
        Me.cboDanYuan.Caption = "cboDanYuan"
        Me.cboDanYuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanYuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboDanYuan.EnterFindItem = True
        Me.cboDanYuan.EnterNullSendTab = False
        Me.cboDanYuan.EnterSendTab = False
        Me.cboDanYuan.Location = New System.Drawing.Point(376, 18)
        Me.cboDanYuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanYuan.Name = "cboDanYuan"
        Me.cboDanYuan.SelectedIndex = -1
        Me.cboDanYuan.Size = New System.Drawing.Size(78, 21)
        Me.cboDanYuan.TabIndex = 3
        Me.cboDanYuan.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(472, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "楼层："
        '
        'cboFloor
        '
        Me.cboFloor.BackColor = System.Drawing.Color.White
        Me.cboFloor.Caption = "cboFloor"
        Me.cboFloor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFloor.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboFloor.EnterFindItem = True
        Me.cboFloor.EnterNullSendTab = False
        Me.cboFloor.EnterSendTab = False
        Me.cboFloor.Location = New System.Drawing.Point(510, 18)
        Me.cboFloor.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFloor.Name = "cboFloor"
        Me.cboFloor.SelectedIndex = -1
        Me.cboFloor.Size = New System.Drawing.Size(68, 21)
        Me.cboFloor.TabIndex = 3
        Me.cboFloor.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "查询类别："
        '
        'cboQueryType
        '
        Me.cboQueryType.BackColor = System.Drawing.Color.White
        Me.cboQueryType.Caption = "cboQueryType"
        Me.cboQueryType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboQueryType.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboQueryType.EnterFindItem = True
        Me.cboQueryType.EnterNullSendTab = False
        Me.cboQueryType.EnterSendTab = False
        Me.cboQueryType.Location = New System.Drawing.Point(76, 44)
        Me.cboQueryType.MaxDropDownItemCounts = CType(8, Short)
        Me.cboQueryType.Name = "cboQueryType"
        Me.cboQueryType.SelectedIndex = -1
        Me.cboQueryType.Size = New System.Drawing.Size(138, 21)
        Me.cboQueryType.TabIndex = 3
        Me.cboQueryType.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Caption = ""
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboQueryType)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cboDanYuan)
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboFloor)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.Flat
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(596, 76)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'grdDisplay
        '
        Me.grdDisplay.ArrowMove = True
        Me.grdDisplay.AutoColWidth = ""
        Me.grdDisplay.AutoNextRowCol = CType(6, Short)
        Me.grdDisplay.AutoNextRowColName = ""
        Me.grdDisplay.BackColorBkg = System.Drawing.Color.White
        Me.grdDisplay.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdDisplay.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grdDisplay.Caption = ""
        Me.grdDisplay.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grdDisplay.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grdDisplay.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdDisplay.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdDisplay.Col = 0
        Me.grdDisplay.ColCaption = "年度|月份|编码|费用名称|数量|费率|金额"
        Me.grdDisplay.ColNameString = "年度|月份|编码|费用名称|数量|费率|金额"
        Me.grdDisplay.Cols = 7
        Me.grdDisplay.ColSel = CType(6, Short)
        Me.grdDisplay.ColSign = False
        Me.grdDisplay.ColumnWidth_Design = "35|30|30|80|40|50|50"
        Me.grdDisplay.DeleteCell = True
        Me.grdDisplay.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grdDisplay.EditMode = False
        Me.grdDisplay.EmptySetSign = False
        Me.grdDisplay.FixedCols = CType(0, Short)
        Me.grdDisplay.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grdDisplay.FixedRows = CType(1, Short)
        Me.grdDisplay.FlatManner = True
        Me.grdDisplay.FootNote = ""
        Me.grdDisplay.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grdDisplay.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grdDisplay.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdDisplay.ForeColorFixed = System.Drawing.Color.White
        Me.grdDisplay.ForeColorSel = System.Drawing.Color.Black
        Me.grdDisplay.GridBackColor = System.Drawing.SystemColors.Window
        Me.grdDisplay.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grdDisplay.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdDisplay.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.WithFocus
        Me.grdDisplay.LeftCol = CType(0, Short)
        Me.grdDisplay.LetAlone = False
        Me.grdDisplay.Location = New System.Drawing.Point(126, 176)
        Me.grdDisplay.LockedCell = False
        Me.grdDisplay.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grdDisplay.MulSelect = True
        Me.grdDisplay.Name = "grdDisplay"
        Me.grdDisplay.ReDraw = True
        Me.grdDisplay.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grdDisplay.Row = 1
        Me.grdDisplay.Rows = 3
        Me.grdDisplay.RowSel = 1
        Me.grdDisplay.RowSign = False
        Me.grdDisplay.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grdDisplay.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grdDisplay.SignChar_Selected = ""
        Me.grdDisplay.SignChar_UnSelected = ""
        Me.grdDisplay.Size = New System.Drawing.Size(320, 50)
        Me.grdDisplay.TabIndex = 5
        Me.grdDisplay.TopRow = CType(1, Short)
        Me.grdDisplay.Visible = False
        Me.grdDisplay.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'frmQianFeiHuiZhong
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(616, 357)
        Me.Controls.Add(Me.grdDisplay)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmQianFeiHuiZhong"
        Me.Text = "欠费汇总单页面"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
