<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFeeStatistic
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCell As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboFeeItem As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboYear As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboMonth As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents cmdStatistic As XP_Style_Control_Library.Button
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFeeStatistic))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboCell = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboFeeItem = New XP_Style_Control_Library.ComboBox
        Me.cboYear = New XP_Style_Control_Library.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboMonth = New XP_Style_Control_Library.ComboBox
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.cmdStatistic = New XP_Style_Control_Library.Button
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(378, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "小区："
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
        Me.cboXiaoQu.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboXiaoQu.Location = New System.Drawing.Point(426, 58)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(128, 23)
        Me.cboXiaoQu.TabIndex = 1
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(378, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "楼幢："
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
        Me.cboZhuang.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboZhuang.Location = New System.Drawing.Point(426, 86)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(128, 23)
        Me.cboZhuang.TabIndex = 1
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(378, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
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
        Me.cboCell.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboCell.Location = New System.Drawing.Point(426, 116)
        Me.cboCell.MaxDropDownItemCounts = CType(8, Short)
        Me.cboCell.Name = "cboCell"
        Me.cboCell.SelectedIndex = -1
        Me.cboCell.Size = New System.Drawing.Size(128, 23)
        Me.cboCell.TabIndex = 1
        Me.cboCell.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(350, 218)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 19)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "费用项目："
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
        Me.cboFeeItem.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboFeeItem.Location = New System.Drawing.Point(426, 214)
        Me.cboFeeItem.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFeeItem.Name = "cboFeeItem"
        Me.cboFeeItem.SelectedIndex = -1
        Me.cboFeeItem.Size = New System.Drawing.Size(128, 23)
        Me.cboFeeItem.TabIndex = 1
        Me.cboFeeItem.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboYear
        '
        Me.cboYear.BackColor = System.Drawing.Color.White
        Me.cboYear.Caption = "cboYear"
        Me.cboYear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboYear.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboYear.EnterFindItem = True
        Me.cboYear.EnterNullSendTab = False
        Me.cboYear.EnterSendTab = False
        Me.cboYear.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboYear.Location = New System.Drawing.Point(426, 152)
        Me.cboYear.MaxDropDownItemCounts = CType(8, Short)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.SelectedIndex = -1
        Me.cboYear.Size = New System.Drawing.Size(58, 23)
        Me.cboYear.TabIndex = 1
        Me.cboYear.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(378, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "年度："
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(378, 182)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "月份："
        '
        'cboMonth
        '
        Me.cboMonth.BackColor = System.Drawing.Color.White
        Me.cboMonth.Caption = "cboMonth"
        Me.cboMonth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMonth.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboMonth.EnterFindItem = True
        Me.cboMonth.EnterNullSendTab = False
        Me.cboMonth.EnterSendTab = False
        Me.cboMonth.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboMonth.Location = New System.Drawing.Point(426, 178)
        Me.cboMonth.MaxDropDownItemCounts = CType(8, Short)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.SelectedIndex = -1
        Me.cboMonth.Size = New System.Drawing.Size(44, 23)
        Me.cboMonth.TabIndex = 1
        Me.cboMonth.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "项目名称"
        Me.grd.AutoNextRowCol = 2
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = "费用项目统计"
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grd.CaptionColor = System.Drawing.SystemColors.Highlight
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|项目名称|值"
        Me.grd.ColNameString = "|项目名称|值"
        Me.grd.Cols = 3
        Me.grd.ColSel = 2
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "20|180|100"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentBoth
        Me.grd.EditMode = False
        Me.grd.EmptySetSign = False
        Me.grd.FixedCols = 1
        Me.grd.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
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
        Me.grd.Location = New System.Drawing.Point(20, 18)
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
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.ByRow
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(304, 234)
        Me.grd.TabIndex = 2
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdReturn
        '
        Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdReturn.Caption = "返回(&R)"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(420, 280)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(118, 34)
        Me.cmdReturn.TabIndex = 4
        '
        'cmdStatistic
        '
        Me.cmdStatistic.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdStatistic.Caption = "立即统计"
        Me.cmdStatistic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdStatistic.Enabled = False
        Me.cmdStatistic.EnterRaiseClick = True
        Me.cmdStatistic.Icon = CType(resources.GetObject("cmdStatistic.Icon"), System.Drawing.Image)
        Me.cmdStatistic.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdStatistic.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdStatistic.Location = New System.Drawing.Point(294, 280)
        Me.cmdStatistic.Name = "cmdStatistic"
        Me.cmdStatistic.Size = New System.Drawing.Size(118, 34)
        Me.cmdStatistic.TabIndex = 4
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdPrint.Caption = "打印(&D)"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(166, 280)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(118, 34)
        Me.cmdPrint.TabIndex = 4
        '
        'Separator1
        '
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(18, 266)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(536, 2)
        Me.Separator1.TabIndex = 5
        Me.Separator1.TabStop = False
        '
        'frmFeeStatistic
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(576, 328)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.cboZhuang)
        Me.Controls.Add(Me.cboCell)
        Me.Controls.Add(Me.cboFeeItem)
        Me.Controls.Add(Me.cboYear)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdStatistic)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Name = "frmFeeStatistic"
        Me.Text = "费用统计页面"
        Me.ResumeLayout(False)

    End Sub

End Class
