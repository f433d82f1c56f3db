<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYuJiaoKuanPrint
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents scb As XP_Style_Control_Library.ScrollBar
    Friend WithEvents chk As XP_Style_Control_Library.CheckBox
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblYuE As System.Windows.Forms.Label
    Friend WithEvents cboName As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboFang As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Button1 As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents tmr As System.Windows.Forms.Timer

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmYuJiaoKuanPrint))
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.scb = New XP_Style_Control_Library.ScrollBar
        Me.chk = New XP_Style_Control_Library.CheckBox
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboName = New XP_Style_Control_Library.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboFang = New XP_Style_Control_Library.ComboBox
        Me.lblYuE = New System.Windows.Forms.Label
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.Button1 = New XP_Style_Control_Library.Button
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "备注"
        Me.grd.AutoNextRowCol = 6
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|交款金额|交款日期|操作员|交款方式|ID|备注|"
        Me.grd.ColNameString = "序号|交款金额|交款日期|操作员|交款方式|ID|备注|"
        Me.grd.Cols = 7
        Me.grd.ColSel = 6
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "35|80|140||100|0|139"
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
        Me.grd.Location = New System.Drawing.Point(15, 108)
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
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(558, 161)
        Me.grd.TabIndex = 12
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'scb
        '
        Me.scb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.scb.Enabled = False
        Me.scb.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.scb.LargeChange = CType(10, Long)
        Me.scb.Location = New System.Drawing.Point(334, 54)
        Me.scb.Maximum = CType(60, Long)
        Me.scb.Minimum = CType(5, Long)
        Me.scb.Name = "scb"
        Me.scb.ScrollTrack = True
        Me.scb.Size = New System.Drawing.Size(182, 17)
        Me.scb.SmallChange = CType(1, Long)
        Me.scb.TabIndex = 8
        Me.scb.Value = CType(5, Long)
        Me.scb.Visible = False
        '
        'chk
        '
        Me.chk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chk.Caption = "自动刷新"
        Me.chk.Checked = False
        Me.chk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk.EnterSendTab = False
        Me.chk.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.chk.Location = New System.Drawing.Point(334, 27)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(176, 21)
        Me.chk.TabIndex = 7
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
        Me.cboXiaoQu.Location = New System.Drawing.Point(70, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.OnlyNumeric = False
        Me.cboXiaoQu.OnlyRead = False
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.SelectionLength = 0
        Me.cboXiaoQu.SelectionStart = 0
        Me.cboXiaoQu.Size = New System.Drawing.Size(149, 23)
        Me.cboXiaoQu.TabIndex = 11
        Me.cboXiaoQu.TabStop = False
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label21.Location = New System.Drawing.Point(33, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 19)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "小区："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(33, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 19)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "姓名："
        '
        'cboName
        '
        Me.cboName.BackColor = System.Drawing.Color.White
        Me.cboName.Caption = "cboName"
        Me.cboName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboName.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboName.EnterFindItem = True
        Me.cboName.EnterNullSendTab = False
        Me.cboName.EnterSendTab = False
        Me.cboName.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboName.Location = New System.Drawing.Point(70, 68)
        Me.cboName.MaxDropDownItemCounts = CType(8, Short)
        Me.cboName.Name = "cboName"
        Me.cboName.OnlyNumeric = False
        Me.cboName.OnlyRead = False
        Me.cboName.SelectedIndex = -1
        Me.cboName.SelectionLength = 0
        Me.cboName.SelectionStart = 0
        Me.cboName.Size = New System.Drawing.Size(149, 23)
        Me.cboName.TabIndex = 11
        Me.cboName.TabStop = False
        Me.cboName.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 19)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "房号："
        '
        'cboFang
        '
        Me.cboFang.BackColor = System.Drawing.Color.White
        Me.cboFang.Caption = "cboFang"
        Me.cboFang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboFang.EnterFindItem = True
        Me.cboFang.EnterNullSendTab = False
        Me.cboFang.EnterSendTab = False
        Me.cboFang.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cboFang.Location = New System.Drawing.Point(70, 43)
        Me.cboFang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboFang.Name = "cboFang"
        Me.cboFang.OnlyNumeric = False
        Me.cboFang.OnlyRead = False
        Me.cboFang.SelectedIndex = -1
        Me.cboFang.SelectionLength = 0
        Me.cboFang.SelectionStart = 0
        Me.cboFang.Size = New System.Drawing.Size(149, 23)
        Me.cboFang.TabIndex = 11
        Me.cboFang.TabStop = False
        Me.cboFang.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'lblYuE
        '
        Me.lblYuE.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblYuE.AutoSize = True
        Me.lblYuE.ForeColor = System.Drawing.Color.Red
        Me.lblYuE.Location = New System.Drawing.Point(28, 307)
        Me.lblYuE.Name = "lblYuE"
        Me.lblYuE.Size = New System.Drawing.Size(66, 17)
        Me.lblYuE.TabIndex = 14
        Me.lblYuE.Text = "帐户余额："
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdPrint.Caption = "打 印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = False
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(357, 301)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(97, 31)
        Me.cmdPrint.TabIndex = 17
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdReturn.Caption = "返 回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(467, 301)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(97, 31)
        Me.cmdReturn.TabIndex = 16
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Button1.Caption = "立即刷新"
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.EnterRaiseClick = True
        Me.Button1.Icon = CType(resources.GetObject("Button1.Icon"), System.Drawing.Image)
        Me.Button1.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.Button1.IconSize = New System.Drawing.Size(16, 16)
        Me.Button1.Location = New System.Drawing.Point(247, 301)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 31)
        Me.Button1.TabIndex = 15
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(15, 285)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(557, 2)
        Me.Separator1.TabIndex = 18
        Me.Separator1.TabStop = False
        '
        'frmYuJiaoKuanPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(587, 346)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cboXiaoQu)
        Me.Controls.Add(Me.cboName)
        Me.Controls.Add(Me.cboFang)
        Me.Controls.Add(Me.lblYuE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.scb)
        Me.Controls.Add(Me.Separator1)
        Me.Controls.Add(Me.chk)
        Me.Name = "frmYuJiaoKuanPrint"
        Me.Tag = ""
        Me.Text = "予交款打印页面"
        Me.ResumeLayout(False)

    End Sub

End Class
