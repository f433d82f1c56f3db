<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmYeZuInfo_Search
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Separator1 As XP_Style_Control_Library.Separator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNo As XP_Style_Control_Library.TextBox
    Friend WithEvents txtName As XP_Style_Control_Library.TextBox
    Friend WithEvents cboZuangDong As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboDanYuan As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboHuXing As XP_Style_Control_Library.ComboBox
    Friend WithEvents txtCode As XP_Style_Control_Library.TextBox
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents cmbSearch As XP_Style_Control_Library.Button
    Friend WithEvents cmdInput As XP_Style_Control_Library.Button
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。 
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtNo = New XP_Style_Control_Library.TextBox
        Me.Separator1 = New XP_Style_Control_Library.Separator
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.txtName = New XP_Style_Control_Library.TextBox
        Me.cboZuangDong = New XP_Style_Control_Library.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboDanYuan = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboHuXing = New XP_Style_Control_Library.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCode = New XP_Style_Control_Library.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbSearch = New XP_Style_Control_Library.Button
        Me.cmdInput = New XP_Style_Control_Library.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNo
        '
        Me.txtNo.BackColor = System.Drawing.Color.White
        Me.txtNo.Caption = "txtNo"
        Me.txtNo.EnterNullSendTab = False
        Me.txtNo.EnterSendTab = True
        Me.txtNo.Location = New System.Drawing.Point(78, 18)
        Me.txtNo.Maxlength = CType(32767, Short)
        Me.txtNo.Multiline = False
        Me.txtNo.Name = "txtNo"
        Me.txtNo.OnlyRead = False
        Me.txtNo.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtNo.SelectionLength = 0
        Me.txtNo.SelectionStart = 0
        Me.txtNo.Size = New System.Drawing.Size(128, 21)
        Me.txtNo.TabIndex = 0
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNo.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Separator1
        '
        Me.Separator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Separator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Separator1.CausesValidation = False
        Me.Separator1.LineColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Separator1.Location = New System.Drawing.Point(12, 322)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.Separator1.ShadowColor = System.Drawing.Color.White
        Me.Separator1.Size = New System.Drawing.Size(638, 2)
        Me.Separator1.TabIndex = 1
        Me.Separator1.TabStop = False
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdReturn.Caption = "返  回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = Nothing
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(24, 24)
        Me.cmdReturn.Location = New System.Drawing.Point(514, 336)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(114, 30)
        Me.cmdReturn.TabIndex = 2
        '
        'grd
        '
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "入住日期"
        Me.grd.AutoNextRowCol = 11
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grd.CaptionColor = System.Drawing.Color.Empty
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|档案号|房号|姓名|户型|面积|单元|楼层|入住日期|物业状态|物业类型|楼盘"
        Me.grd.ColNameString = "序号|档案号|房号|姓名|户型|面积|单元|楼层|入住日期|物业状态|物业类型|楼盘"
        Me.grd.Cols = 12
        Me.grd.ColSel = 11
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "40||50||100||70|70|120|100|100"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.None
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
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.WithFocus
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(14, 14)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Free
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = XP_Style_Control_Library.EditGrid.typeResize.None
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = True
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(634, 216)
        Me.grd.TabIndex = 3
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "档案号："
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Caption = "查询条件"
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.Controls.Add(Me.txtName)
        Me.GroupBox1.Controls.Add(Me.txtNo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboZuangDong)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboDanYuan)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboHuXing)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.XpStyle
        Me.GroupBox1.LineColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 238)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(634, 76)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "查询条件"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Caption = "txtName"
        Me.txtName.EnterNullSendTab = False
        Me.txtName.EnterSendTab = True
        Me.txtName.Location = New System.Drawing.Point(278, 18)
        Me.txtName.Maxlength = CType(32767, Short)
        Me.txtName.Multiline = False
        Me.txtName.Name = "txtName"
        Me.txtName.OnlyRead = False
        Me.txtName.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtName.SelectionLength = 0
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(128, 21)
        Me.txtName.TabIndex = 0
        Me.txtName.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtName.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboZuangDong
        '
        Me.cboZuangDong.BackColor = System.Drawing.Color.White
        Me.cboZuangDong.Caption = "cboZuangDong"
        Me.cboZuangDong.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZuangDong.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZuangDong.EnterFindItem = True
        Me.cboZuangDong.EnterNullSendTab = False
        Me.cboZuangDong.EnterSendTab = True
        Me.cboZuangDong.Location = New System.Drawing.Point(278, 44)
        Me.cboZuangDong.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZuangDong.Name = "cboZuangDong"
        Me.cboZuangDong.SelectedIndex = -1
        Me.cboZuangDong.Size = New System.Drawing.Size(128, 21)
        Me.cboZuangDong.TabIndex = 2
        Me.cboZuangDong.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(238, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "姓名："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(238, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "幢栋："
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
        Me.cboDanYuan.Location = New System.Drawing.Point(480, 44)
        Me.cboDanYuan.MaxDropDownItemCounts = CType(8, Short)
        Me.cboDanYuan.Name = "cboDanYuan"
        Me.cboDanYuan.SelectedIndex = -1
        Me.cboDanYuan.Size = New System.Drawing.Size(128, 21)
        Me.cboDanYuan.TabIndex = 2
        Me.cboDanYuan.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(440, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "单元："
        '
        'cboHuXing
        '
        Me.cboHuXing.BackColor = System.Drawing.Color.White
        Me.cboHuXing.Caption = "cboHuXing"
        Me.cboHuXing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboHuXing.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboHuXing.EnterFindItem = True
        Me.cboHuXing.EnterNullSendTab = False
        Me.cboHuXing.EnterSendTab = True
        Me.cboHuXing.Location = New System.Drawing.Point(78, 44)
        Me.cboHuXing.MaxDropDownItemCounts = CType(8, Short)
        Me.cboHuXing.Name = "cboHuXing"
        Me.cboHuXing.SelectedIndex = -1
        Me.cboHuXing.Size = New System.Drawing.Size(128, 21)
        Me.cboHuXing.TabIndex = 2
        Me.cboHuXing.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "户型："
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.Caption = "txtCode"
        Me.txtCode.EnterNullSendTab = False
        Me.txtCode.EnterSendTab = True
        Me.txtCode.Location = New System.Drawing.Point(480, 18)
        Me.txtCode.Maxlength = CType(32767, Short)
        Me.txtCode.Multiline = False
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OnlyRead = False
        Me.txtCode.PasswordChar = Microsoft.VisualBasic.ChrW(0)
        Me.txtCode.SelectionLength = 0
        Me.txtCode.SelectionStart = 0
        Me.txtCode.Size = New System.Drawing.Size(128, 21)
        Me.txtCode.TabIndex = 0
        Me.txtCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtCode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(440, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "房号："
        '
        'cmbSearch
        '
        Me.cmbSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSearch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbSearch.Caption = "立即查询"
        Me.cmbSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbSearch.EnterRaiseClick = True
        Me.cmbSearch.Icon = Nothing
        Me.cmbSearch.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmbSearch.IconSize = New System.Drawing.Size(24, 24)
        Me.cmbSearch.Location = New System.Drawing.Point(386, 336)
        Me.cmbSearch.Name = "cmbSearch"
        Me.cmbSearch.Size = New System.Drawing.Size(114, 30)
        Me.cmbSearch.TabIndex = 2
        '
        'cmdInput
        '
        Me.cmdInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdInput.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmdInput.Caption = "查询输入"
        Me.cmdInput.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdInput.EnterRaiseClick = True
        Me.cmdInput.Icon = Nothing
        Me.cmdInput.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdInput.IconSize = New System.Drawing.Size(24, 24)
        Me.cmdInput.Location = New System.Drawing.Point(258, 336)
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(114, 30)
        Me.cmdInput.TabIndex = 2
        '
        'frmYeZuInfo_Search
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(664, 377)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.cmbSearch)
        Me.Controls.Add(Me.cmdInput)
        Me.Controls.Add(Me.Separator1)
        Me.Name = "frmYeZuInfo_Search"
        Me.Tag = ""
        Me.Text = "业主信息 查询"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
