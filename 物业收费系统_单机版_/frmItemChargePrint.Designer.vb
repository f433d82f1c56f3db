Partial Public Class frmItemChargePrint
    Inherits System.Windows.Forms.Form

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmItemChargePrint))
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtp = New XP_Style_Control_Library.DatePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboBill = New XP_Style_Control_Library.ComboBox
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.chk = New XP_Style_Control_Library.CheckBox
        Me.Button1 = New XP_Style_Control_Library.Button
        Me.scb = New XP_Style_Control_Library.ScrollBar
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.txtTotal = New XP_Style_Control_Library.TextBox
        Me.txtName = New XP_Style_Control_Library.TextBox
        Me.cboXiaoQu = New XP_Style_Control_Library.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.cmdFind = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "票据日期："
        '
        'dtp
        '
        Me.dtp.BackColor = System.Drawing.Color.White
        Me.dtp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtp.EnterSendTab = False
        Me.dtp.Location = New System.Drawing.Point(93, 18)
        Me.dtp.Name = "dtp"
        Me.dtp.Size = New System.Drawing.Size(114, 21)
        Me.dtp.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "收 据 号："
        '
        'cboBill
        '
        Me.cboBill.BackColor = System.Drawing.Color.White
        Me.cboBill.Caption = "cboBill"
        Me.cboBill.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboBill.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboBill.EnterFindItem = True
        Me.cboBill.EnterNullSendTab = False
        Me.cboBill.EnterSendTab = False
        Me.cboBill.Location = New System.Drawing.Point(92, 45)
        Me.cboBill.MaxDropDownItemCounts = CType(8, Short)
        Me.cboBill.Name = "cboBill"
        Me.cboBill.SelectedIndex = -1
        Me.cboBill.Size = New System.Drawing.Size(115, 21)
        Me.cboBill.TabIndex = 2
        Me.cboBill.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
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
        Me.cmdPrint.Location = New System.Drawing.Point(278, 278)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(97, 31)
        Me.cmdPrint.TabIndex = 3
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
        Me.cmdReturn.Location = New System.Drawing.Point(388, 278)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(97, 31)
        Me.cmdReturn.TabIndex = 3
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(17, 262)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(484, 2)
        Me.Separator1.TabIndex = 4
        Me.Separator1.TabStop = False
        '
        'chk
        '
        Me.chk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.chk.Caption = "自动刷新"
        Me.chk.Checked = False
        Me.chk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk.EnterSendTab = False
        Me.chk.Location = New System.Drawing.Point(300, 20)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(176, 19)
        Me.chk.TabIndex = 5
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
        Me.Button1.Location = New System.Drawing.Point(168, 278)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(97, 31)
        Me.Button1.TabIndex = 3
        '
        'scb
        '
        Me.scb.BackColor = System.Drawing.Color.WhiteSmoke
        Me.scb.Enabled = False
        Me.scb.LargeChange = 10
        Me.scb.Location = New System.Drawing.Point(300, 47)
        Me.scb.Maximum = 60
        Me.scb.Minimum = 5
        Me.scb.Name = "scb"
        Me.scb.ScrollTrack = True
        Me.scb.Size = New System.Drawing.Size(182, 17)
        Me.scb.SmallChange = 1
        Me.scb.TabIndex = 6
        Me.scb.Value = 5
        Me.scb.Visible = False
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "费用名称"
        Me.grd.AutoNextRowCol = 9
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.SystemColors.Desktop
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|年度|月份|费用编码|费用名称|上期读数|本期读数|计费用量|费率|费用小计|"
        Me.grd.ColNameString = "序号|年度|月份|费用编码|费用名称|上期读数|本期读数|计费用量|费率|费用小计|"
        Me.grd.Cols = 10
        Me.grd.ColSel = 9
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "30|40|30|0|117|55|55|55|30|55||"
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
        Me.grd.Location = New System.Drawing.Point(21, 126)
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
        Me.grd.Size = New System.Drawing.Size(472, 125)
        Me.grd.TabIndex = 7
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.Default
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Caption = ""
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.txtTotal)
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.cboXiaoQu)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(172, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(21, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(472, 49)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.Caption = "txtTotal"
        Me.txtTotal.Enabled = False
        Me.txtTotal.EnterNullSendTab = False
        Me.txtTotal.EnterSendTab = False
        Me.txtTotal.Location = New System.Drawing.Point(357, 18)
        Me.txtTotal.Maxlength = CType(32767, Short)
        Me.txtTotal.Multiline = False
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.OnlyRead = False
        Me.txtTotal.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTotal.SelectionLength = 0
        Me.txtTotal.SelectionStart = 0
        Me.txtTotal.Size = New System.Drawing.Size(86, 21)
        Me.txtTotal.TabIndex = 4
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.Enabled = False
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = False
        Me.txtName.Location = New System.Drawing.Point(215, 18)
        Me.txtName.Maxlength = CType(32767, Short)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyRead = False
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(66, 21)
        Me.txtName.TabIndex = 4
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboXiaoQu
        '
        Me.cboXiaoQu.BackColor = System.Drawing.Color.White
        Me.cboXiaoQu.Caption = "cboXiaoQu"
        Me.cboXiaoQu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboXiaoQu.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboXiaoQu.Enabled = False
        Me.cboXiaoQu.EnterFindItem = True
        Me.cboXiaoQu.EnterNullSendTab = False
        Me.cboXiaoQu.EnterSendTab = False
        Me.cboXiaoQu.Location = New System.Drawing.Point(51, 18)
        Me.cboXiaoQu.MaxDropDownItemCounts = CType(8, Short)
        Me.cboXiaoQu.Name = "cboXiaoQu"
        Me.cboXiaoQu.SelectedIndex = -1
        Me.cboXiaoQu.Size = New System.Drawing.Size(113, 21)
        Me.cboXiaoQu.TabIndex = 3
        Me.cboXiaoQu.TabStop = False
        Me.cboXiaoQu.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 17)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "小区："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(177, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "姓名："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(292, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "费用合计："
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(443, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "元"
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 5000
        '
        'cmdFind
        '
        Me.cmdFind.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdFind.Location = New System.Drawing.Point(214, 44)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(38, 24)
        Me.cmdFind.TabIndex = 9
        Me.cmdFind.Text = "查找"
        '
        'frmItemChargePrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(513, 321)
        Me.Controls.Add(Me.cmdFind)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.scb)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cboBill)
        Me.Controls.Add(Me.dtp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chk)
        Me.Controls.Add(Me.Separator1)
        Me.Name = "frmItemChargePrint"
        Me.Tag = ""
        Me.Text = "项目收费打印页面"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#Region "控件声明"
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBill As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents Button1 As XP_Style_Control_Library.Button
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents cboXiaoQu As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents txtTotal As XP_Style_Control_Library.TextBox
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents dtp As XP_Style_Control_Library.DatePicker
    Friend WithEvents tmrRefresh As System.Windows.Forms.Timer
    Friend WithEvents chk As XP_Style_Control_Library.CheckBox
    Friend WithEvents scb As XP_Style_Control_Library.ScrollBar
    Friend WithEvents cmdFind As System.Windows.Forms.Button
#End Region

End Class
