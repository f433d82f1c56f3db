Option Strict Off
Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmJiSuanGongTan
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
	
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
	Friend WithEvents tbrReturn As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrOK As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbrDelete As System.Windows.Forms.ToolBarButton
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbrPrint As System.Windows.Forms.ToolBarButton
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmJiSuanGongTan))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.tbrReturn = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbrOK = New System.Windows.Forms.ToolBarButton
        Me.tbrDelete = New System.Windows.Forms.ToolBarButton
        Me.tbrPrint = New System.Windows.Forms.ToolBarButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboItemName = New XP_Style_Control_Library.ComboBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(664, 46)
        Me.Panel1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbrReturn, Me.ToolBarButton2, Me.tbrOK, Me.tbrDelete, Me.tbrPrint})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(664, 44)
        Me.ToolBar1.TabIndex = 1
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'tbrReturn
        '
        Me.tbrReturn.ImageIndex = 0
        Me.tbrReturn.Text = "返回"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbrOK
        '
        Me.tbrOK.Enabled = False
        Me.tbrOK.ImageIndex = 3
        Me.tbrOK.Text = "确定"
        '
        'tbrDelete
        '
        Me.tbrDelete.Enabled = False
        Me.tbrDelete.ImageIndex = 2
        Me.tbrDelete.Text = "删除"
        '
        'tbrPrint
        '
        Me.tbrPrint.Enabled = False
        Me.tbrPrint.ImageIndex = 1
        Me.tbrPrint.Text = "打印"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = ""
        Me.grd.AutoNextRowCol = 7
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.White
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(197, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|名称|上期读数|本期读数|倍率|数量|费率|金额|"
        Me.grd.ColNameString = "序号|名称|上期读数|本期读数|倍率|数量|费率|金额|"
        Me.grd.Cols = 8
        Me.grd.ColSel = 1
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = ""
        Me.grd.DeleteCell = True
        Me.grd.DeleteRowCol = XP_Style_Control_Library.EditGrid.DeleteRowColType.CurrentRow
        Me.grd.EditMode = True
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
        Me.grd.Location = New System.Drawing.Point(14, 122)
        Me.grd.LockedCell = False
        Me.grd.MergeCells = XP_Style_Control_Library.EditGrid.MergeCellsEnum.Never
        Me.grd.MulSelect = True
        Me.grd.Name = "grd"
        Me.grd.ReDraw = True
        Me.grd.Resizing = 1
        Me.grd.Row = 1
        Me.grd.Rows = 3
        Me.grd.RowSel = 1
        Me.grd.RowSign = True
        Me.grd.ScrollBar = XP_Style_Control_Library.EditGrid.typeScrollBar.BOTH
        Me.grd.SelectionLength = 0
        Me.grd.SelectionMode = XP_Style_Control_Library.EditGrid.typeSelectionMode.FREE
        Me.grd.SelectionStart = 1
        Me.grd.SignChar_Selected = ""
        Me.grd.SignChar_UnSelected = ""
        Me.grd.Size = New System.Drawing.Size(636, 258)
        Me.grd.TabIndex = 1
        Me.grd.TopRow = 1
        Me.grd.WheelCols = 1
        Me.grd.WheelRows = 3
        Me.grd.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(24, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "项目名称："
        '
        'cboItemName
        '
        Me.cboItemName.BackColor = System.Drawing.Color.White
        Me.cboItemName.Caption = "cboItemName"
        Me.cboItemName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboItemName.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboItemName.EnterFindItem = True
        Me.cboItemName.EnterNullSendTab = False
        Me.cboItemName.EnterSendTab = False
        Me.cboItemName.Location = New System.Drawing.Point(90, 58)
        Me.cboItemName.MaxDropDownItemCounts = CType(8, Short)
        Me.cboItemName.Name = "cboItemName"
        Me.cboItemName.OnlyNumeric = False
        Me.cboItemName.OnlyRead = False
        Me.cboItemName.SelectedIndex = -1
        Me.cboItemName.SelectionLength = 0
        Me.cboItemName.SelectionStart = 0
        Me.cboItemName.Size = New System.Drawing.Size(180, 21)
        Me.cboItemName.TabIndex = 3
        Me.cboItemName.ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        '
        'frmJiSuanGongTan
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(664, 396)
        Me.Controls.Add(Me.cboItemName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmJiSuanGongTan"
        Me.Text = "公摊汇总计算页面"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboItemName As XP_Style_Control_Library.ComboBox
End Class
