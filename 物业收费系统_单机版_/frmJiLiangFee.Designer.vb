Partial Class frmJiLiangFee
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
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cboFeeRate As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cboDanyuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdStart As XP_Style_Control_Library.Button
    Friend WithEvents cmdRefresh As XP_Style_Control_Library.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdIOK As XP_Style_Control_Library.Button
    Friend WithEvents cmdInPut As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents txtID As XP_Style_Control_Library.TextBox
    Friend WithEvents txtLastReading As XP_Style_Control_Library.TextBox
    Friend WithEvents txtThisReading As XP_Style_Control_Library.TextBox
    Friend WithEvents txtFeeTotal As XP_Style_Control_Library.TextBox
    Friend WithEvents cmdINext As XP_Style_Control_Library.Button
    Friend WithEvents cmdICancel As XP_Style_Control_Library.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFang As XP_Style_Control_Library.TextBox
    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJiLiangFee))
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New XP_Style_Control_Library.GroupBox
        Me.cboFeeRate = New XP_Style_Control_Library.ComboBox
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.cboMonth = New XP_Style_Control_Library.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtID = New XP_Style_Control_Library.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.cboDanyuan = New XP_Style_Control_Library.ComboBox
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cmdStart = New XP_Style_Control_Library.Button
        Me.cmdRefresh = New XP_Style_Control_Library.Button
        Me.txtFeeTotal = New XP_Style_Control_Library.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox3 = New XP_Style_Control_Library.GroupBox
        Me.txtLastReading = New XP_Style_Control_Library.TextBox
        Me.txtThisReading = New XP_Style_Control_Library.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmdINext = New XP_Style_Control_Library.Button
        Me.cmdInPut = New XP_Style_Control_Library.Button
        Me.cmdIOK = New XP_Style_Control_Library.Button
        Me.cmdICancel = New XP_Style_Control_Library.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtFang = New XP_Style_Control_Library.TextBox
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.cboFeeItem.Location = New System.Drawing.Point(458, 36)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.OnlyNumeric = False
        Me.cboFeeItem.OnlyRead = False
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.SelectionLength = 0
        Me.cboFeeItem.SelectionStart = 0
        Me.cboFeeItem.Size = New System.Drawing.Size(280, 21)
        Me.cboFeeItem.TabIndex = 2
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(390, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "费用项目："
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
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.FlatStyle = CType(99, XP_Style_Control_Library.GroupBox.FlatStyleEnum)
        Me.GroupBox2.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(590, 70)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(148, 96)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "费用条件"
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
        Me.cboFeeRate.Location = New System.Drawing.Point(70, 18)
        Me.cboFeeRate.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeRate.Name = "cboFeeRate"
        Me.cboFeeRate.OnlyNumeric = False
        Me.cboFeeRate.OnlyRead = False
        Me.cboFeeRate.SelectedIndex = -1
        Me.cboFeeRate.SelectionLength = 0
        Me.cboFeeRate.SelectionStart = 0
        Me.cboFeeRate.Size = New System.Drawing.Size(64, 21)
        Me.cboFeeRate.TabIndex = 1
        Me.cboFeeRate.TabStop = False
        Me.cboFeeRate.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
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
        Me.cboYear.Location = New System.Drawing.Point(70, 41)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.OnlyNumeric = False
        Me.cboYear.OnlyRead = False
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.SelectionLength = 0
        Me.cboYear.SelectionStart = 0
        Me.cboYear.Size = New System.Drawing.Size(64, 21)
        Me.cboYear.TabIndex = 3
        Me.cboYear.TabStop = False
        Me.cboYear.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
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
        Me.cboMonth.Location = New System.Drawing.Point(70, 64)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.OnlyNumeric = False
        Me.cboMonth.OnlyRead = False
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.SelectionLength = 0
        Me.cboMonth.SelectionStart = 0
        Me.cboMonth.Size = New System.Drawing.Size(64, 21)
        Me.cboMonth.TabIndex = 5
        Me.cboMonth.TabStop = False
        Me.cboMonth.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(34, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 17)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "月份："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "计费年度："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "计费费率："
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Info
        Me.txtID.Caption = "txtID"
        Me.txtID.Enabled = False
        Me.txtID.EnterNullSendTab = False
        Me.txtID.EnterSendTab = False
        Me.txtID.Location = New System.Drawing.Point(96, 30)
        Me.txtID.Maxlength = 32767S
        Me.txtID.Multiline = False
        Me.txtID.Name = "txtID"
        Me.txtID.OnlyNumeric = False
        Me.txtID.OnlyRead = False
        Me.txtID.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtID.SelectionLength = 0
        Me.txtID.SelectionStart = 0
        Me.txtID.Size = New System.Drawing.Size(110, 21)
        Me.txtID.TabIndex = 1
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtID.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(52, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "档号："
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Caption = "物业条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.cboDanyuan)
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.cboZhuang)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.FlatStyle = CType(99, XP_Style_Control_Library.GroupBox.FlatStyleEnum)
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(388, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(196, 96)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "物业条件"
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
        Me.cboDanyuan.Location = New System.Drawing.Point(62, 64)
        Me.cboDanyuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanyuan.Name = "cboDanyuan"
        Me.cboDanyuan.OnlyNumeric = False
        Me.cboDanyuan.OnlyRead = False
        Me.cboDanyuan.SelectedIndex = -1
        Me.cboDanyuan.SelectionLength = 0
        Me.cboDanyuan.SelectionStart = 0
        Me.cboDanyuan.Size = New System.Drawing.Size(120, 21)
        Me.cboDanyuan.TabIndex = 5
        Me.cboDanyuan.TabStop = False
        Me.cboDanyuan.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(62, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(120, 21)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.TabStop = False
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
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
        Me.cboZhuang.Location = New System.Drawing.Point(62, 41)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.OnlyNumeric = False
        Me.cboZhuang.OnlyRead = False
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.SelectionLength = 0
        Me.cboZhuang.SelectionStart = 0
        Me.cboZhuang.Size = New System.Drawing.Size(120, 21)
        Me.cboZhuang.TabIndex = 3
        Me.cboZhuang.TabStop = False
        Me.cboZhuang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "幢  号："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "单元号："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小  区："
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "名称"
        Me.grd.AutoNextRowCol = 9
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = "需要录入的物业"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|房号|入档号|stat|名称|上期读数|本期读数|实际用量|费用|LRead|IsCharged"
        Me.grd.ColNameString = "序号|房号|入档号|stat|名称|上期读数|本期读数|实际用量|费用|LRead|IsCharged"
        Me.grd.Cols = 11
        Me.grd.ColSel = 10
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "30|40|0|0|72|52|52|52||0|0"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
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
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(12, 12)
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
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(362, 316)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdReturn
        '
        Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdReturn.Location = New System.Drawing.Point(286, 4)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(88, 28)
        Me.cmdReturn.TabIndex = 3
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdOK.Caption = "确定"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdOK.Icon = CType(resources.GetObject("cmdOK.Icon"), System.Drawing.Image)
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdOK.Location = New System.Drawing.Point(4, 4)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 28)
        Me.cmdOK.TabIndex = 0
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdStart.Caption = "计算"
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStart.Enabled = False
        Me.cmdStart.EnterRaiseClick = True
        Me.cmdStart.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdStart.Icon = CType(resources.GetObject("cmdStart.Icon"), System.Drawing.Image)
        Me.cmdStart.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdStart.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdStart.Location = New System.Drawing.Point(98, 4)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(88, 28)
        Me.cmdStart.TabIndex = 1
        '
        'cmdRefresh
        '
        Me.cmdRefresh.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdRefresh.Caption = "刷新"
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdRefresh.EnterRaiseClick = True
        Me.cmdRefresh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdRefresh.Icon = CType(resources.GetObject("cmdRefresh.Icon"), System.Drawing.Image)
        Me.cmdRefresh.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdRefresh.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdRefresh.Location = New System.Drawing.Point(192, 4)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(88, 28)
        Me.cmdRefresh.TabIndex = 2
        '
        'txtFeeTotal
        '
        Me.txtFeeTotal.BackColor = System.Drawing.Color.White
        Me.txtFeeTotal.Caption = "txtFeeTotal"
        Me.txtFeeTotal.EnterNullSendTab = False
        Me.txtFeeTotal.EnterSendTab = True
        Me.txtFeeTotal.Location = New System.Drawing.Point(96, 356)
        Me.txtFeeTotal.Maxlength = 32767S
        Me.txtFeeTotal.Multiline = False
        Me.txtFeeTotal.Name = "txtFeeTotal"
        Me.txtFeeTotal.OnlyNumeric = False
        Me.txtFeeTotal.OnlyRead = True
        Me.txtFeeTotal.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtFeeTotal.SelectionLength = 0
        Me.txtFeeTotal.SelectionStart = 0
        Me.txtFeeTotal.Size = New System.Drawing.Size(118, 21)
        Me.txtFeeTotal.TabIndex = 8
        Me.txtFeeTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFeeTotal.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 360)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "费用合计："
        '
        'GroupBox3
        '
        Me.GroupBox3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox3.Caption = "数据录入栏目"
        Me.GroupBox3.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox3.CausesValidation = False
        Me.GroupBox3.Controls.Add(Me.txtID)
        Me.GroupBox3.Controls.Add(Me.txtLastReading)
        Me.GroupBox3.Controls.Add(Me.txtThisReading)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.cmdINext)
        Me.GroupBox3.Controls.Add(Me.cmdInPut)
        Me.GroupBox3.Controls.Add(Me.cmdIOK)
        Me.GroupBox3.Controls.Add(Me.cmdICancel)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.txtFang)
        Me.GroupBox3.FlatStyle = CType(99, XP_Style_Control_Library.GroupBox.FlatStyleEnum)
        Me.GroupBox3.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox3.Location = New System.Drawing.Point(388, 182)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(350, 146)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "数据录入栏目"
        '
        'txtLastReading
        '
        Me.txtLastReading.BackColor = System.Drawing.Color.White
        Me.txtLastReading.Caption = "txtLastReading"
        Me.txtLastReading.Enabled = False
        Me.txtLastReading.EnterNullSendTab = False
        Me.txtLastReading.EnterSendTab = False
        Me.txtLastReading.ForeColor = System.Drawing.Color.RoyalBlue
        Me.txtLastReading.Location = New System.Drawing.Point(96, 80)
        Me.txtLastReading.Maxlength = 32767S
        Me.txtLastReading.Multiline = False
        Me.txtLastReading.Name = "txtLastReading"
        Me.txtLastReading.OnlyNumeric = False
        Me.txtLastReading.OnlyRead = False
        Me.txtLastReading.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtLastReading.SelectionLength = 0
        Me.txtLastReading.SelectionStart = 0
        Me.txtLastReading.Size = New System.Drawing.Size(110, 21)
        Me.txtLastReading.TabIndex = 5
        Me.txtLastReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtLastReading.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'txtThisReading
        '
        Me.txtThisReading.BackColor = System.Drawing.Color.White
        Me.txtThisReading.Caption = "txtThisReading"
        Me.txtThisReading.Enabled = False
        Me.txtThisReading.EnterNullSendTab = False
        Me.txtThisReading.EnterSendTab = False
        Me.txtThisReading.ForeColor = System.Drawing.Color.MediumSeaGreen
        Me.txtThisReading.Location = New System.Drawing.Point(96, 105)
        Me.txtThisReading.Maxlength = 32767S
        Me.txtThisReading.Multiline = False
        Me.txtThisReading.Name = "txtThisReading"
        Me.txtThisReading.OnlyNumeric = False
        Me.txtThisReading.OnlyRead = False
        Me.txtThisReading.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtThisReading.SelectionLength = 0
        Me.txtThisReading.SelectionStart = 0
        Me.txtThisReading.Size = New System.Drawing.Size(110, 21)
        Me.txtThisReading.TabIndex = 7
        Me.txtThisReading.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtThisReading.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 17)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "上期读数："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(28, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 17)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "本期读数："
        '
        'cmdINext
        '
        Me.cmdINext.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdINext.Caption = "下一个"
        Me.cmdINext.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdINext.Enabled = False
        Me.cmdINext.EnterRaiseClick = True
        Me.cmdINext.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdINext.Icon = Nothing
        Me.cmdINext.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdINext.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdINext.Location = New System.Drawing.Point(238, 48)
        Me.cmdINext.Name = "cmdINext"
        Me.cmdINext.Size = New System.Drawing.Size(86, 26)
        Me.cmdINext.TabIndex = 9
        '
        'cmdInPut
        '
        Me.cmdInPut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdInPut.Caption = "开始录入"
        Me.cmdInPut.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdInPut.Enabled = False
        Me.cmdInPut.EnterRaiseClick = True
        Me.cmdInPut.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdInPut.Icon = Nothing
        Me.cmdInPut.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdInPut.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdInPut.Location = New System.Drawing.Point(238, 108)
        Me.cmdInPut.Name = "cmdInPut"
        Me.cmdInPut.Size = New System.Drawing.Size(86, 26)
        Me.cmdInPut.TabIndex = 11
        '
        'cmdIOK
        '
        Me.cmdIOK.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdIOK.Caption = "确定"
        Me.cmdIOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdIOK.Enabled = False
        Me.cmdIOK.EnterRaiseClick = True
        Me.cmdIOK.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdIOK.Icon = Nothing
        Me.cmdIOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdIOK.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdIOK.Location = New System.Drawing.Point(238, 18)
        Me.cmdIOK.Name = "cmdIOK"
        Me.cmdIOK.Size = New System.Drawing.Size(86, 26)
        Me.cmdIOK.TabIndex = 8
        '
        'cmdICancel
        '
        Me.cmdICancel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdICancel.Caption = "取消录入"
        Me.cmdICancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdICancel.Enabled = False
        Me.cmdICancel.EnterRaiseClick = True
        Me.cmdICancel.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdICancel.Icon = Nothing
        Me.cmdICancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdICancel.IconSize = New System.Drawing.Size(20, 20)
        Me.cmdICancel.Location = New System.Drawing.Point(238, 78)
        Me.cmdICancel.Name = "cmdICancel"
        Me.cmdICancel.Size = New System.Drawing.Size(86, 26)
        Me.cmdICancel.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(52, 59)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 17)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "房号："
        '
        'txtFang
        '
        Me.txtFang.BackColor = System.Drawing.SystemColors.Info
        Me.txtFang.Caption = "txtFang"
        Me.txtFang.Enabled = False
        Me.txtFang.EnterNullSendTab = False
        Me.txtFang.EnterSendTab = False
        Me.txtFang.Location = New System.Drawing.Point(96, 55)
        Me.txtFang.Maxlength = 32767S
        Me.txtFang.Multiline = False
        Me.txtFang.Name = "txtFang"
        Me.txtFang.OnlyNumeric = False
        Me.txtFang.OnlyRead = False
        Me.txtFang.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtFang.SelectionLength = 0
        Me.txtFang.SelectionStart = 0
        Me.txtFang.Size = New System.Drawing.Size(110, 21)
        Me.txtFang.TabIndex = 3
        Me.txtFang.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtFang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Separator1
        '
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(14, 340)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(724, 2)
        Me.Separator1.TabIndex = 6
        Me.Separator1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdOK)
        Me.Panel1.Controls.Add(Me.cmdStart)
        Me.Panel1.Controls.Add(Me.cmdReturn)
        Me.Panel1.Controls.Add(Me.cmdRefresh)
        Me.Panel1.Location = New System.Drawing.Point(342, 346)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(380, 36)
        Me.Panel1.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(216, 360)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 17)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "(元)"
        '
        'frmJiLiangFee
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(752, 390)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.txtFeeTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Name = "frmJiLiangFee"
        Me.Tag = ""
        Me.Text = "计量代收费用输入"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
