<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWuYeFei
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
    Private components As System.ComponentModel.IContainer
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cboDanyuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFeeTotal As XP_Style_Control_Library.TextBox
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdStart As XP_Style_Control_Library.Button
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboFeeRate As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents GroupBox2 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWuYeFei))
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cboDanyuan = New XP_Style_Control_Library.ComboBox
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFeeTotal = New XP_Style_Control_Library.TextBox
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdStart = New XP_Style_Control_Library.Button
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboMonth = New XP_Style_Control_Library.ComboBox
        Me.cboFeeRate = New XP_Style_Control_Library.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.GroupBox2 = New XP_Style_Control_Library.GroupBox
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdReturn
        '
        Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
        Me.cmdReturn.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdReturn.Location = New System.Drawing.Point(472, 316)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(88, 32)
        Me.cmdReturn.TabIndex = 8
        '
        'cboDanyuan
        '
        Me.cboDanyuan.BackColor = System.Drawing.Color.White
        Me.cboDanyuan.Caption = "cboDanyuan"
        Me.cboDanyuan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDanyuan.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboDanyuan.EnterFindItem = True
        Me.cboDanyuan.EnterNullSendTab = False
        Me.cboDanyuan.EnterSendTab = False
        Me.cboDanyuan.Location = New System.Drawing.Point(88, 64)
        Me.cboDanyuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanyuan.Name = "cboDanyuan"
        Me.cboDanyuan.SelectedIndex = -1
        Me.cboDanyuan.Size = New System.Drawing.Size(120, 21)
        Me.cboDanyuan.TabIndex = 5
        Me.cboDanyuan.TabStop = False
        Me.cboDanyuan.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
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
        Me.cboZhuang.Location = New System.Drawing.Point(88, 41)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(120, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.TabStop = False
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "幢  号："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(34, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "单元号："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "计费年度："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "计费费率："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 17)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "费用合计："
        '
        'txtFeeTotal
        '
        Me.txtFeeTotal.BackColor = System.Drawing.Color.White
        Me.txtFeeTotal.Caption = "txtFeeTotal"
        Me.txtFeeTotal.EnterNullSendTab = False
        Me.txtFeeTotal.EnterSendTab = True
        Me.txtFeeTotal.Location = New System.Drawing.Point(88, 92)
        Me.txtFeeTotal.Maxlength = CType(32767, Short)
        Me.txtFeeTotal.Multiline = False
        Me.txtFeeTotal.Name = "txtFeeTotal"
        Me.txtFeeTotal.OnlyRead = True
        Me.txtFeeTotal.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFeeTotal.SelectionLength = 0
        Me.txtFeeTotal.SelectionStart = 0
        Me.txtFeeTotal.Size = New System.Drawing.Size(120, 21)
        Me.txtFeeTotal.TabIndex = 7
        Me.txtFeeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFeeTotal.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdOK.Caption = "保存"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Icon = CType(resources.GetObject("cmdOK.Icon"), System.Drawing.Image)
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
        Me.cmdOK.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdOK.Location = New System.Drawing.Point(184, 316)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 32)
        Me.cmdOK.TabIndex = 5
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdStart.Caption = "计算"
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStart.Enabled = False
        Me.cmdStart.EnterRaiseClick = False
        Me.cmdStart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdStart.Icon = CType(resources.GetObject("cmdStart.Icon"), System.Drawing.Image)
        Me.cmdStart.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
        Me.cmdStart.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdStart.Location = New System.Drawing.Point(280, 316)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(88, 32)
        Me.cmdStart.TabIndex = 6
        '
        'cboYear
        '
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Location = New System.Drawing.Point(88, 44)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.Size = New System.Drawing.Size(120, 21)
        Me.cboYear.TabIndex = 3
        Me.cboYear.TabStop = False
        Me.cboYear.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(46, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "月份："
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.Caption = "cboMonth"
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMonth.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboMonth.EnterFindItem = True
        Me.cboMonth.EnterNullSendTab = False
        Me.cboMonth.EnterSendTab = False
        Me.cboMonth.Location = New System.Drawing.Point(88, 68)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.Size = New System.Drawing.Size(120, 21)
        Me.cboMonth.TabIndex = 5
        Me.cboMonth.TabStop = False
        Me.cboMonth.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboFeeRate
        '
        Me.cboFeeRate.BackColor = System.Drawing.Color.White
        Me.cboFeeRate.Caption = "cboFeeRate"
        Me.cboFeeRate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFeeRate.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropDown
        Me.cboFeeRate.EnterFindItem = True
        Me.cboFeeRate.EnterNullSendTab = False
        Me.cboFeeRate.EnterSendTab = False
        Me.cboFeeRate.Location = New System.Drawing.Point(88, 20)
        Me.cboFeeRate.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeRate.Name = "cboFeeRate"
        Me.cboFeeRate.SelectedIndex = -1
        Me.cboFeeRate.Size = New System.Drawing.Size(120, 21)
        Me.cboFeeRate.TabIndex = 1
        Me.cboFeeRate.TabStop = False
        Me.cboFeeRate.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小  区："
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(88, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(120, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.TabStop = False
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "名称"
        Me.grd.AutoNextRowCol = 7
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = "需要计算的物业"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|房号|入档号|stat|名称|面积|费用|IsCharged"
        Me.grd.ColNameString = "序号|房号|入档号|stat|名称|面积|费用|IsCharged"
        Me.grd.Cols = 8
        Me.grd.ColSel = 7
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "30|50|0|0|102|||0"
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
        Me.grd.Location = New System.Drawing.Point(12, 8)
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
        Me.grd.Size = New System.Drawing.Size(306, 284)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Caption = "物业条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboDanyuan)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(342, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(236, 96)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "物业条件"
        '
        'GroupBox2
        '
        Me.GroupBox2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Caption = "费用条件"
        Me.GroupBox2.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox2.CausesValidation = False
        Me.GroupBox2.Controls.Add(Me.cboFeeRate)
        Me.GroupBox2.Controls.Add(Me.cboYear)
        Me.GroupBox2.Controls.Add(Me.cboMonth)
        Me.GroupBox2.Controls.Add(Me.txtFeeTotal)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox2.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(342, 164)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(236, 126)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "费用条件"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRefresh.Caption = "刷新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Right
        Me.cmdRefresh.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdRefresh.Location = New System.Drawing.Point(376, 316)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(88, 32)
        Me.cmdRefresh.TabIndex = 7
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
        Me.cboFeeItem.Location = New System.Drawing.Point(414, 26)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.Size = New System.Drawing.Size(164, 21)
        Me.cboFeeItem.TabIndex = 2
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(346, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "费用项目："
        '
        'Separator1
        '
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(12, 304)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(564, 2)
        Me.Separator1.TabIndex = 9
        Me.Separator1.TabStop = False
        '
        'frmWuYeFei
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(592, 360)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Name = "frmWuYeFei"
        Me.Tag = ""
        Me.Text = "物业管理费计算"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
