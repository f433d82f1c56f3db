<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceiptFind
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents grd As XP_Style_Control_Library.EditGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As XP_Style_Control_Library.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboRoomCode As XP_Style_Control_Library.ComboBox
    Friend WithEvents cboID As XP_Style_Control_Library.ComboBox
    Friend WithEvents cmdOK As XP_Style_Control_Library.Button
    Friend WithEvents cboZhuang As XP_Style_Control_Library.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboName As XP_Style_Control_Library.ComboBox

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grd = New XP_Style_Control_Library.EditGrid
        Me.cmdCancel = New XP_Style_Control_Library.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboRoomCode = New XP_Style_Control_Library.ComboBox
        Me.cboID = New XP_Style_Control_Library.ComboBox
        Me.cmdOK = New XP_Style_Control_Library.Button
        Me.cboZhuang = New XP_Style_Control_Library.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboName = New XP_Style_Control_Library.ComboBox
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.ArrowMove = True
        Me.grd.AutoColWidth = ""
        Me.grd.AutoNextRowCol = 5
        Me.grd.AutoNextRowColName = ""
        Me.grd.BackColor = System.Drawing.Color.White
        Me.grd.BackColorBkg = System.Drawing.Color.White
        Me.grd.BackColorFixed = System.Drawing.Color.LightSteelBlue
        Me.grd.BackColorSel = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.grd.Caption = ""
        Me.grd.CaptionAlignment = XP_Style_Control_Library.EditGrid.TypeAlignment.General
        Me.grd.CaptionColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(213, Byte), Integer))
        Me.grd.CaptionFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.CellFont = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.grd.Col = 1
        Me.grd.ColCaption = "序号|收费日期|费用金额|操作员|收据号|退费"
        Me.grd.ColNameString = "序号|收费日期|费用金额|操作员|收据号|退费"
        Me.grd.Cols = 6
        Me.grd.ColSel = 5
        Me.grd.ColSign = False
        Me.grd.ColumnWidth_Design = "40|156|80||100||"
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
        Me.grd.ForeColorFixed = System.Drawing.SystemColors.ControlText
        Me.grd.ForeColorSel = System.Drawing.Color.Black
        Me.grd.GridBackColor = System.Drawing.SystemColors.Window
        Me.grd.GridForeColor = System.Drawing.SystemColors.WindowText
        Me.grd.GridLineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grd.HighLight = XP_Style_Control_Library.EditGrid.HighLightEnum.Always
        Me.grd.LeftCol = 1
        Me.grd.LetAlone = False
        Me.grd.Location = New System.Drawing.Point(10, 94)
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
        Me.grd.Size = New System.Drawing.Size(502, 208)
        Me.grd.TabIndex = 10
        Me.grd.TopRow = 1
        Me.grd.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.Color.White
        Me.cmdCancel.Caption = "取消(&C)"
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCancel.EnterRaiseClick = True
        Me.cmdCancel.Icon = Nothing
        Me.cmdCancel.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdCancel.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdCancel.Location = New System.Drawing.Point(404, 52)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(92, 28)
        Me.cmdCancel.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(224, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "房号："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "档案号："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(224, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "姓名："
        '
        'cboRoomCode
        '
        Me.cboRoomCode.BackColor = System.Drawing.Color.White
        Me.cboRoomCode.Caption = "cboRoomCode"
        Me.cboRoomCode.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboRoomCode.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboRoomCode.EnterFindItem = True
        Me.cboRoomCode.EnterNullSendTab = False
        Me.cboRoomCode.EnterSendTab = False
        Me.cboRoomCode.Location = New System.Drawing.Point(266, 22)
        Me.cboRoomCode.MaxDropDownItemCounts = CType(8, Short)
        Me.cboRoomCode.Name = "cboRoomCode"
        Me.cboRoomCode.SelectedIndex = -1
        Me.cboRoomCode.Size = New System.Drawing.Size(100, 21)
        Me.cboRoomCode.TabIndex = 3
        Me.cboRoomCode.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cboID
        '
        Me.cboID.BackColor = System.Drawing.Color.White
        Me.cboID.Caption = "cboID"
        Me.cboID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboID.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboID.EnterFindItem = True
        Me.cboID.EnterNullSendTab = False
        Me.cboID.EnterSendTab = False
        Me.cboID.Location = New System.Drawing.Point(80, 22)
        Me.cboID.MaxDropDownItemCounts = CType(8, Short)
        Me.cboID.Name = "cboID"
        Me.cboID.SelectedIndex = -1
        Me.cboID.Size = New System.Drawing.Size(120, 21)
        Me.cboID.TabIndex = 1
        Me.cboID.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.Color.White
        Me.cmdOK.Caption = "确定(&D)"
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdOK.Enabled = False
        Me.cmdOK.EnterRaiseClick = True
        Me.cmdOK.Icon = Nothing
        Me.cmdOK.IconAlignment = XP_Style_Control_Library.Button.AlignmentEnum.Left
        Me.cmdOK.IconSize = New System.Drawing.Size(16, 16)
        Me.cmdOK.Location = New System.Drawing.Point(404, 18)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(92, 28)
        Me.cmdOK.TabIndex = 8
        '
        'cboZhuang
        '
        Me.cboZhuang.BackColor = System.Drawing.Color.White
        Me.cboZhuang.Caption = "cboZhuang"
        Me.cboZhuang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZhuang.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboZhuang.Enabled = False
        Me.cboZhuang.EnterFindItem = True
        Me.cboZhuang.EnterNullSendTab = False
        Me.cboZhuang.EnterSendTab = False
        Me.cboZhuang.Location = New System.Drawing.Point(80, 54)
        Me.cboZhuang.MaxDropDownItemCounts = CType(8, Short)
        Me.cboZhuang.Name = "cboZhuang"
        Me.cboZhuang.SelectedIndex = -1
        Me.cboZhuang.Size = New System.Drawing.Size(120, 21)
        Me.cboZhuang.TabIndex = 5
        Me.cboZhuang.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "楼幢号："
        '
        'cboName
        '
        Me.cboName.BackColor = System.Drawing.Color.White
        Me.cboName.Caption = "cboName"
        Me.cboName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboName.DropDownStyle = XP_Style_Control_Library.ComboBox.DropStyle.DropList
        Me.cboName.Enabled = False
        Me.cboName.EnterFindItem = True
        Me.cboName.EnterNullSendTab = False
        Me.cboName.EnterSendTab = False
        Me.cboName.Location = New System.Drawing.Point(266, 54)
        Me.cboName.MaxDropDownItemCounts = CType(8, Short)
        Me.cboName.Name = "cboName"
        Me.cboName.SelectedIndex = -1
        Me.cboName.Size = New System.Drawing.Size(100, 21)
        Me.cboName.TabIndex = 7
        Me.cboName.ZHUIHOUJIAZHAI = "控件必须的最后加载属性，因为属性加载是按字母顺序的，为了控制这些顺序！"
        '
        'frmReceiptFind
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(522, 311)
        Me.Controls.Add(Me.cboID)
        Me.Controls.Add(Me.cboRoomCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cboZhuang)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmReceiptFind"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "收据号查找页面"
        Me.ResumeLayout(False)

    End Sub
End Class
