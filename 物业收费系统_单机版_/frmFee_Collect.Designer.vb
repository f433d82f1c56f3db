<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFee_Collect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents cmdPRV As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboDanYuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboFeeType As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboGather As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Label7 As Label
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFee_Collect))
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.cmdPRV = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDanYuan = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboFeeType = New XP_Style_Control_Library.ComboBox
        Me.cboGather = New XP_Style_Control_Library.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboMonth = New XP_Style_Control_Library.ComboBox
        Me.SuspendLayout()
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(127, 157, 185)
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(589, 374)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(98, 32)
        Me.cmdReturn.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(169, 197, 239)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 366)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 48)
        Me.Panel1.TabIndex = 13
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.Color.FromArgb(127, 157, 185)
        Me.cmdRefresh.Caption = "刷新(&S)"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdRefresh.Location = New System.Drawing.Point(480, 374)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(100, 32)
        Me.cmdRefresh.TabIndex = 16
        '
        'cmdPRV
        '
        Me.cmdPRV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPRV.BackColor = System.Drawing.Color.FromArgb(127, 157, 185)
        Me.cmdPRV.Caption = "预览(&V)"
        Me.cmdPRV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPRV.EnterRaiseClick = True
        Me.cmdPRV.Icon = CType(resources.GetObject("cmdPRV.Icon"), System.Drawing.Image)
        Me.cmdPRV.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPRV.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPRV.Location = New System.Drawing.Point(373, 374)
        Me.cmdPRV.Name = "cmdPRV"
        Me.cmdPRV.Size = New System.Drawing.Size(98, 32)
        Me.cmdPRV.TabIndex = 15
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(127, 157, 185)
        Me.cmdPrint.Caption = "打印(&D)"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(264, 374)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 32)
        Me.cmdPrint.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(268, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "缴纳费用明细汇总表"
        '
        'Separator1
        '
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(127, 157, 185)
        Me.Separator1.Location = New System.Drawing.Point(270, 50)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(188, 2)
        Me.Separator1.TabIndex = 1
        Me.Separator1.TabStop = False
        '
        'grd
        '
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "费用项目"
        Me.grd.AutoNextRowCol = 9
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(169, 197, 239)
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(210, 220, 240)
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(0, 70, 213)
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 0
        Me.grd.ColCaption = "年度|月份|房号|姓名|费用项目|金额|缴费状况|收据号|档案号|费用编码"
        Me.grd.ColNameString = "年度|月份|房号|姓名|费用项目|金额|缴费状况|收据号|档案号|费用编码"
        Me.grd.Cols = 10
        Me.grd.ColSel = 9
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "45|35|75|65|209|80|70|110|0|0"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentBoth
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 0
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.FixedRows = 1
        Me.grd.FlatManner = False
        Me.grd.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.FootNote = ""
        Me.grd.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.FootNoteColor = System.Drawing.Color.FromArgb(0, 70, 213)
        Me.grd.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.ForeColorFixed = System.Drawing.Color.Black
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(192, 192, 255)
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 0
        Me.grd.LetAlone = True
        Me.grd.Location = New System.Drawing.Point(14, 108)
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
        Me.grd.Size = New System.Drawing.Size(692, 244)
        Me.grd.TabIndex = 12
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(80, 32)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(146, 21)
        Me.cboXiaoQu.TabIndex = 3
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "小区："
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
        Me.cboZhuang.Location = New System.Drawing.Point(80, 54)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.OnlyNumeric = False
        Me.cboZhuang.OnlyRead = False
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.SelectionLength = 0
        Me.cboZhuang.SelectionStart = 0
        Me.cboZhuang.Size = New System.Drawing.Size(146, 21)
        Me.cboZhuang.TabIndex = 5
        Me.cboZhuang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "幢号："
        '
        'cboDanYuan
        '
        Me.cboDanYuan.BackColor = System.Drawing.Color.White
        Me.cboDanYuan.Caption = "cboDanYuan"
        Me.cboDanYuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanYuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboDanYuan.EnterFindItem = True
        Me.cboDanYuan.EnterNullSendTab = False
        Me.cboDanYuan.EnterSendTab = False
        Me.cboDanYuan.Location = New System.Drawing.Point(80, 76)
        Me.cboDanYuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanYuan.Name = "cboDanYuan"
        Me.cboDanYuan.OnlyNumeric = False
        Me.cboDanYuan.OnlyRead = False
        Me.cboDanYuan.SelectedIndex = -1
        Me.cboDanYuan.SelectionLength = 0
        Me.cboDanYuan.SelectionStart = 0
        Me.cboDanYuan.Size = New System.Drawing.Size(146, 21)
        Me.cboDanYuan.TabIndex = 7
        Me.cboDanYuan.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "单元："
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(484, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "费用项目："
        '
        'cboFeeType
        '
        Me.cboFeeType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFeeType.BackColor = System.Drawing.Color.White
        Me.cboFeeType.Caption = "cboFeeType"
        Me.cboFeeType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeType.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFeeType.EnterFindItem = True
        Me.cboFeeType.EnterNullSendTab = False
        Me.cboFeeType.EnterSendTab = False
        Me.cboFeeType.Location = New System.Drawing.Point(548, 54)
        Me.cboFeeType.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeType.Name = "cboFeeType"
        Me.cboFeeType.OnlyNumeric = False
        Me.cboFeeType.OnlyRead = False
        Me.cboFeeType.SelectedIndex = -1
        Me.cboFeeType.SelectionLength = 0
        Me.cboFeeType.SelectionStart = 0
        Me.cboFeeType.Size = New System.Drawing.Size(146, 21)
        Me.cboFeeType.TabIndex = 9
        Me.cboFeeType.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cboGather
        '
        Me.cboGather.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGather.BackColor = System.Drawing.Color.White
        Me.cboGather.Caption = "cboGather"
        Me.cboGather.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboGather.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboGather.EnterFindItem = True
        Me.cboGather.EnterNullSendTab = False
        Me.cboGather.EnterSendTab = False
        Me.cboGather.Location = New System.Drawing.Point(548, 76)
        Me.cboGather.MaxDropDownItemCounts = CType(8, Short)
        Me.cboGather.Name = "cboGather"
        Me.cboGather.OnlyNumeric = False
        Me.cboGather.OnlyRead = False
        Me.cboGather.SelectedIndex = -1
        Me.cboGather.SelectionLength = 0
        Me.cboGather.SelectionStart = 0
        Me.cboGather.Size = New System.Drawing.Size(146, 21)
        Me.cboGather.TabIndex = 11
        Me.cboGather.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(484, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "缴费状况："
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(508, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 17)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "年度："
        '
        'cboYear
        '
        Me.cboYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Location = New System.Drawing.Point(548, 32)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.OnlyNumeric = False
        Me.cboYear.OnlyRead = False
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.SelectionLength = 0
        Me.cboYear.SelectionStart = 0
        Me.cboYear.Size = New System.Drawing.Size(58, 21)
        Me.cboYear.TabIndex = 9
        Me.cboYear.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(612, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "月份："
        '
        'cboMonth
        '
        Me.cboMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.Caption = "cboMonth"
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMonth.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboMonth.EnterFindItem = True
        Me.cboMonth.EnterNullSendTab = False
        Me.cboMonth.EnterSendTab = False
        Me.cboMonth.Location = New System.Drawing.Point(650, 32)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.OnlyNumeric = False
        Me.cboMonth.OnlyRead = False
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.SelectionLength = 0
        Me.cboMonth.SelectionStart = 0
        Me.cboMonth.Size = New System.Drawing.Size(44, 21)
        Me.cboMonth.TabIndex = 9
        Me.cboMonth.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'frmFee_Collect
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(720, 414)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdPRV)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cboFeeType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cboZhuang)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboDanYuan)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboGather)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Separator1)
        Me.Name = "frmFee_Collect"
        Me.Text = "费用明细汇总页面"
        Me.ResumeLayout(False)

    End Sub
End Class
