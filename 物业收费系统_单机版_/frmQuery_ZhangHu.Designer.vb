Imports XP_Style_Control_Library
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuery_ZhangHu
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents cmdPrint As XP_Style_Control_Library.Button
    Friend WithEvents cmdQuery As XP_Style_Control_Library.Button
    Friend WithEvents cmdReturn As XP_Style_Control_Library.Button
    Friend WithEvents GroupBox1 As XP_Style_Control_Library.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblMoney As System.Windows.Forms.Label
    Friend WithEvents lblHu As System.Windows.Forms.Label
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents grdDisplay As XP_Style_Control_Library.EditGrid

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 下面的过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmQuery_ZhangHu))
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdPrint = New XP_Style_Control_Library.Button
        Me.cmdQuery = New XP_Style_Control_Library.Button
        Me.cmdReturn = New XP_Style_Control_Library.Button
        Me.GroupBox1 = New XP_Style_Control_Library.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblMoney = New System.Windows.Forms.Label
        Me.lblHu = New System.Windows.Forms.Label
        Me.grdDisplay = New XP_Style_Control_Library.EditGrid
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = "幢栋"
        Me.grd.AutoNextRowCol = 6
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "|幢栋|单元|档案号|房间号|姓名|帐户余额"
        Me.grd.ColNameString = "|幢栋|单元|档案号|房间号|姓名|帐户余额"
        Me.grd.Cols = 7
        Me.grd.ColSel = 6
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "20|145|100|80|80|80|100"
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentBoth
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
        Me.grd.ForeColorFixed = System.Drawing.Color.Black
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(16, 16)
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
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(610, 274)
        Me.grd.TabIndex = 0
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdPrint.Caption = "打印"
        Me.cmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrint.Enabled = False
        Me.cmdPrint.EnterRaiseClick = True
        Me.cmdPrint.Icon = CType(resources.GetObject("cmdPrint.Icon"), System.Drawing.Image)
        Me.cmdPrint.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdPrint.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdPrint.Location = New System.Drawing.Point(260, 322)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 32)
        Me.cmdPrint.TabIndex = 0
        '
        'cmdQuery
        '
        Me.cmdQuery.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuery.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdQuery.Caption = "查询"
        Me.cmdQuery.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdQuery.EnterRaiseClick = True
        Me.cmdQuery.Icon = CType(resources.GetObject("cmdQuery.Icon"), System.Drawing.Image)
        Me.cmdQuery.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdQuery.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdQuery.Location = New System.Drawing.Point(385, 322)
        Me.cmdQuery.Name = "cmdQuery"
        Me.cmdQuery.Size = New System.Drawing.Size(100, 32)
        Me.cmdQuery.TabIndex = 0
        '
        'cmdReturn
        '
        Me.cmdReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.cmdReturn.Caption = "返回"
        Me.cmdReturn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdReturn.EnterRaiseClick = True
        Me.cmdReturn.Icon = CType(resources.GetObject("cmdReturn.Icon"), System.Drawing.Image)
        Me.cmdReturn.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdReturn.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdReturn.Location = New System.Drawing.Point(510, 322)
        Me.cmdReturn.Name = "cmdReturn"
        Me.cmdReturn.Size = New System.Drawing.Size(100, 32)
        Me.cmdReturn.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Caption = ""
        Me.GroupBox1.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.GroupBox1.CausesValidation = False
        Me.GroupBox1.FlatStyle = XP_Style_Control_Library.GroupBox.FlatStyleEnum.System
        Me.GroupBox1.LineColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(12, 296)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 60)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lblMoney)
        Me.Panel1.Controls.Add(Me.lblHu)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 306)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(642, 63)
        Me.Panel1.TabIndex = 1
        '
        'lblMoney
        '
        Me.lblMoney.AutoSize = True
        Me.lblMoney.ForeColor = System.Drawing.Color.Black
        Me.lblMoney.Location = New System.Drawing.Point(42, 34)
        Me.lblMoney.Name = "lblMoney"
        Me.lblMoney.Size = New System.Drawing.Size(60, 17)
        Me.lblMoney.TabIndex = 0
        Me.lblMoney.Text = "金额合计:"
        '
        'lblHu
        '
        Me.lblHu.AutoSize = True
        Me.lblHu.ForeColor = System.Drawing.Color.Black
        Me.lblHu.Location = New System.Drawing.Point(42, 16)
        Me.lblHu.Name = "lblHu"
        Me.lblHu.Size = New System.Drawing.Size(35, 17)
        Me.lblHu.TabIndex = 0
        Me.lblHu.Text = "户数:"
        '
        'grdDisplay
        '
        Me.grdDisplay.ArrowMove = True
        Me.grdDisplay.AutoColWidth = ""
        Me.grdDisplay.AutoNextRowCol = 6
        Me.grdDisplay.AutoNextRowColName = ""
        Me.grdDisplay.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdDisplay.BackColorBkg = System.Drawing.Color.White
        Me.grdDisplay.BackColorFixed = System.Drawing.Color.SteelBlue
        Me.grdDisplay.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grdDisplay.Caption = ""
        Me.grdDisplay.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grdDisplay.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grdDisplay.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdDisplay.CellFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdDisplay.Col = 1
        Me.grdDisplay.ColCaption = "序号|交款金额|交款日期|收款人|交款方式|收据号|其他"
        Me.grdDisplay.ColNameString = "序号|交款金额|交款日期|收款人|交款方式|收据号|其他"
        Me.grdDisplay.Cols = 7
        Me.grdDisplay.ColSel = 6
        Me.grdDisplay.ColSign = False
        Me.grdDisplay.ColumnWidth_Design = "35||130||||150"
        Me.grdDisplay.DeleteCell = True
        Me.grdDisplay.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentBoth
        Me.grdDisplay.EditMode = False
        Me.grdDisplay.EmptySetSign = False
        Me.grdDisplay.FixedCols = 1
        Me.grdDisplay.FixedColumnAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Center_Center
        Me.grdDisplay.FixedRows = 1
        Me.grdDisplay.FlatManner = False
        Me.grdDisplay.FootNote = ""
        Me.grdDisplay.FootNoteAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.Left_Center
        Me.grdDisplay.FootNoteColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grdDisplay.FootNoteFont = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grdDisplay.ForeColorFixed = System.Drawing.Color.White
        Me.grdDisplay.ForeColorSel = System.Drawing.Color.Black
        Me.grdDisplay.GridBackColor = System.Drawing.SystemColors.Window
        Me.grdDisplay.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grdDisplay.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grdDisplay.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grdDisplay.LeftCol = 1
        Me.grdDisplay.LetAlone = False
        Me.grdDisplay.Location = New System.Drawing.Point(40, 122)
        Me.grdDisplay.LockedCell = True
        Me.grdDisplay.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grdDisplay.MulSelect = True
        Me.grdDisplay.Name = "grdDisplay"
        Me.grdDisplay.ReDraw = True
        Me.grdDisplay.Resizing = XP_Style_Control_Library.EditGrid.typeResize.Columns
        Me.grdDisplay.Row = 1
        Me.grdDisplay.Rows = 3
        Me.grdDisplay.RowSel = 1
        Me.grdDisplay.RowSign = True
        Me.grdDisplay.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.Both
        Me.grdDisplay.SelectionLength = 0
        Me.grdDisplay.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.Free
        Me.grdDisplay.SelectionStart = 1
        Me.grdDisplay.SignChar_Selected = ""
        Me.grdDisplay.SignChar_UnSelected = ""
        Me.grdDisplay.Size = New System.Drawing.Size(560, 52)
        Me.grdDisplay.TabIndex = 2
        Me.grdDisplay.TopRow = 1
        Me.grdDisplay.Visible = False
        Me.grdDisplay.WheelCols = 1
        Me.grdDisplay.WheelRows = 3
        Me.grdDisplay.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'frmQuery_ZhangHu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(642, 369)
        Me.Controls.Add(Me.grdDisplay)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.cmdQuery)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdReturn)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmQuery_ZhangHu"
        Me.Text = "资金帐户查询页面"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
