' Exposes the EditGrid's row, colour, merge, selection, column-name and select-on-focus settings
' as properties that mostly forward to the wrapped FlexGrid while keeping the control's own
' backing fields in step. Many setters clamp or normalise the value first. Grid errors are mostly
' absorbed by On Error Resume Next or empty Catch blocks, so a failing assignment is skipped
' without notice; Rows instead jumps to a handler that shows a message box. In edit mode, Rows
' also resizes PropertyGrid and the blnArrayRow flag table so per-row settings follow the grid
' size, and FocusSelAll reads and writes those same flags. Several setters end by calling
' SetSelectionMode or RaiseScrollBarDisplay, or by raising RowsChanged or CellTextChanged, so
' dependent state is refreshed after the grid changes.
Option Strict Off
Option Explicit On
Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl
#Region "事件"
#End Region
#Region "控件  窗体 Variables"
#End Region
#Region "自定义  公用 Variables"
#End Region
#Region "函数  过程 ROW/COL/TopRow"
    Public Property FixedRows() As Integer
        Get
            On Error Resume Next
            FixedRows = FlexGrid.FixedRows
        End Get
        Set(ByVal Value As Integer)
            Try
                ' Fixed rows must be fewer than total rows, so the grid is grown first to keep one
                ' scrollable row; for example, FixedRows = 5 on a 3-row grid makes Rows 6 before
                ' FixedRows is set.
                If Value >= FlexGrid.Rows Then FlexGrid.Rows = Value + 1
                ' Negative input is clamped only after the growth check, so a negative value never
                ' changes Rows and simply ends up as 0 fixed rows.
                If Value < 0 Then Value = 0
                FlexGrid.FixedRows = Value
                ' Called after FixedRows is assigned, so it sees the new fixed-row count.
                SetSelectionMode()
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("设置表格的样式")> _
    Public Property FlatManner() As Boolean
        Get
            ' Returns the cached flag, not the grid's Appearance, so it reports the last value set
            ' even if the Appearance assignment failed.
            FlatManner = blnFlatManner
        End Get
        Set(ByVal Value As Boolean)
            Try
                blnFlatManner = Value
                If Value Then
                    FlexGrid.Appearance = MSFlexGridLib.AppearanceSettings.flexFlat
                Else
                    FlexGrid.Appearance = MSFlexGridLib.AppearanceSettings.flex3D
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("是否允许用户拖动鼠标连选")> _
    Public Property MulSelect() As Boolean
        Get
            MulSelect = mvarMulSelect
        End Get
        Set(ByVal Value As Boolean)
            ' Only stores the flag; nothing here passes it to FlexGrid.
            mvarMulSelect = Value
        End Set
    End Property
    <System.ComponentModel.BrowsableAttribute(False)> _
    Public Property [ReDraw]() As Boolean
        Get
            [ReDraw] = blnReDraw
        End Get
        Set(ByVal Value As Boolean)
            ' The value is cached in blnReDraw and also pushed to the grid; the getter reads the
            ' cache.
            blnReDraw = Value
            FlexGrid.Redraw = Value
        End Set
    End Property
    Public Property Resizing() As typeResize
        Get
            On Error Resume Next
            Resizing = FlexGrid.AllowUserResizing
        End Get
        Set(ByVal Value As typeResize)
            On Error Resume Next
            ' Option Strict Off lets the typeResize value be assigned to AllowUserResizing through
            ' an implicit conversion.
            FlexGrid.AllowUserResizing = Value
        End Set
    End Property
    Public Property Rows() As Integer
        Get
            On Error Resume Next
            Rows = FlexGrid.Rows
        End Get
        Set(ByVal Value As Integer)
            ' Any error jumps to Line1, which reports it and exits; steps already done before the
            ' error are not undone.
            On Error GoTo Line1
            ' Setting the current count returns at once, so no arrays are touched and no events
            ' are raised.
            If FlexGrid.Rows = Value Then Exit Property
            If Value <= 0 Then
                ' This error is caught by the active handler, so the caller gets the message box
                ' at Line1 rather than an exception.
                Err.Raise(9876, "EditGrid", "表格的总行数不能为0，您可以设置表格的Visible=False使表格隐藏！")
                Exit Property
            End If
            ' The editor is hidden first so it is not left showing over a row that may be removed.
            txtEdit.Visible = False
            Dim mRows As Integer
            ' mRows keeps the old count. It is the first new index given to InitArray and, after
            ' clamping, the row where SetRowSign starts.
            mRows = FlexGrid.Rows
            ' In edit mode, PropertyGrid is sized to match and blnArrayRow's last dimension is
            ' resized to Value entries while existing rows are kept. Each InitArray call fills one
            ' flag slot (0 Edit, 1 SelectedAll, 2 BerthRight, 3 EnterMoveNext) for rows mRows
            ' through Value-1 from the blnAllRow defaults; growing from 10 to 15 fills rows 10 to
            ' 14.
            If blnEditMode Then
                PropertyGrid.Rows = Value
                ReDim Preserve blnArrayRow(3, Value - 1)
                InitArray(blnArrayRow, 0, mRows, Value - 1, blnAllRow.Edit.uOption, blnAllRow.Edit.Value)
                InitArray(blnArrayRow, 2, mRows, Value - 1, blnAllRow.BerthRight.uOption, blnAllRow.BerthRight.Value)
                InitArray(blnArrayRow, 3, mRows, Value - 1, blnAllRow.EnterMoveNext.uOption, blnAllRow.EnterMoveNext.Value)
                InitArray(blnArrayRow, 1, mRows, Value - 1, blnAllRow.SelectedAll.uOption, blnAllRow.SelectedAll.Value)
                ' FlexGrid.Rows still holds the old count here, because the grid is resized only
                ' on the next statement.
                InitPropertyGrid(FlexGrid.Rows, Value - 1, 0, FlexGrid.Cols - 1)
            End If
            FlexGrid.Rows = Value
            ' On shrink, mRows drops to the new count so SetRowSign starts at a valid row. If the
            ' control is active, SetPlayTextBox runs with blnRowsColsChanged True for the length
            ' of that call only.
            If mRows > Value Then
                mRows = Value
                If blnActiveControl Then
                    blnRowsColsChanged = True
                    SetPlayTextBox()
                    blnRowsColsChanged = False
                End If
            End If
            SetRowSign(mRows, False)
            RaiseScrollBarDisplay()
            ' Highlight is applied only when at least one non-fixed row and one non-fixed column
            ' exist; otherwise it is forced to never. mvarHighLight stays untouched, so the chosen
            ' style returns once scrollable cells exist again.
            FlexGrid.HighLight = CInt(IIf(FlexGrid.Cols > FlexGrid.FixedCols And _
                                  FlexGrid.Rows > FlexGrid.FixedRows, mvarHighLight, MSFlexGridLib.HighLightSettings.flexHighlightNever))
            SetSelectionMode()
            ' The event carries the grid's count after the assignment.
            RaiseEvent RowsChanged(FlexGrid.Rows)
        ' The normal path leaves here so it does not fall into the error handler below.
        Exit_Handler:
            Exit Property
Line1:
            ' The message includes the value that was attempted; the error text also goes to the
            ' console.
            MsgBox("Property Let Rows Error！" & vbCrLf & vbCrLf & "        Parameter: vData =" & CStr(Value), _
                        vbCritical + vbOKOnly, "AldeniaGrid Control")
            Console.WriteLine(Err.Description)
            GoTo Exit_Handler
        End Set
    End Property
    <System.ComponentModel.BrowsableAttribute(False)> _
    Public Property Row() As Integer
        Get
            On Error Resume Next
            Row = FlexGrid.Row
        End Get
        Set(ByVal Value As Integer)
            Try
                ' An unchanged row is ignored. Out-of-range values are clamped rather than
                ' rejected: with FixedRows 1 and Rows 10, a value of 25 becomes 9 and 0 becomes 1.
                If FlexGrid.Row = Value Then Exit Property
                If Value < FlexGrid.FixedRows Then
                    Value = FlexGrid.FixedRows
                ElseIf Value >= FlexGrid.Rows Then
                    Value = FlexGrid.Rows - 1
                End If
                FlexGrid.Row = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.BrowsableAttribute(False)> _
    Public Property RowSel() As Integer
        Get
            On Error Resume Next
            RowSel = FlexGrid.RowSel
        End Get
        Set(ByVal Value As Integer)
            Try
                ' Only the lower bound is clamped; a value past the last row goes to the grid, and
                ' any resulting error is swallowed by the empty Catch.
                If Value < FlexGrid.FixedRows Then Value = FlexGrid.FixedRows
                FlexGrid.RowSel = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.BrowsableAttribute(False)> _
    Public Property TopRow() As Integer
        Get
            On Error Resume Next
            TopRow = FlexGrid.TopRow
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            ' Unlike Row, a value inside the fixed area is ignored rather than clamped.
            If Value < FlexGrid.FixedRows Then Exit Property
            FlexGrid.TopRow = Value
        End Set
    End Property
    Public Property RowHeight(Optional ByVal RowIndex As Integer = -1) As Long
        Get
            On Error Resume Next
            ' An out-of-range index reads row 0. The grid height in twips is divided by 15, so 300
            ' twips reads as 20.
            If RowIndex < 0 OrElse RowIndex >= FlexGrid.Rows Then RowIndex = 0
            RowHeight = FlexGrid.RowHeight(RowIndex) / 15
        End Get
        Set(ByVal Value As Long)
            On Error Resume Next
            ' An out-of-range index becomes -1, which MSFlexGrid applies to every row. The value
            ' is multiplied by 15, so 20 is stored as 300 twips, and the scrollbars are refreshed
            ' because the total height changed.
            If RowIndex < 0 OrElse RowIndex >= FlexGrid.Rows Then RowIndex = -1
            FlexGrid.RowHeight(RowIndex) = Value * 15
            RaiseScrollBarDisplay()
        End Set
    End Property
    Public Property RowText(Optional ByVal RowIndex As Integer = -1, _
        Optional ByVal SplitString As String = "|") As String
        Get
            Try
                ' An invalid index falls back to the current row. Every column, fixed ones
                ' included, is appended with a trailing separator, and the last separator is cut
                ' off; cells A, B and C with "|" give "A|B|C".
                If RowIndex > FlexGrid.Rows - 1 OrElse RowIndex < 0 Then RowIndex = FlexGrid.Row
                Dim lngI As Integer
                Dim strText As String = ""
                For lngI = 0 To FlexGrid.Cols - 1
                    strText = strText & FlexGrid.TextMatrix(RowIndex, lngI) & SplitString
                Next
                RowText = Mid(strText, 1, Len(strText) - Len(SplitString))
            Catch ex As Exception
            End Try
        End Get
        Set(ByVal Value As String)
            On Error Resume Next
            If RowIndex > FlexGrid.Rows - 1 OrElse RowIndex < 0 Then RowIndex = FlexGrid.Row
            ' arrySplit is a shared field also used by ColumnWidth_Design and FocusSelAll. Pieces
            ' map to columns by position and extra pieces are ignored. If there are fewer pieces
            ' than columns, the failing assignments are skipped by Resume Next, so those cells
            ' keep their text, yet CellTextChanged is still raised for each column.
            arrySplit = Split(Value, SplitString)
            Dim lngI As Integer
            For lngI = 0 To FlexGrid.Cols - 1
                FlexGrid.TextMatrix(RowIndex, lngI) = arrySplit(lngI)
                RaiseEvent CellTextChanged(RowIndex, lngI, RaiseObject.Other)
            Next
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("自动调整列宽的列名称")> _
    Public Property AutoColWidth() As String
        Get
            AutoColWidth = mvarAutoColWidth
        End Get
        Set(ByVal Value As String)
            Dim lngI As Long

            ' The name is stored even when blank. A non-blank name is resolved by ToCol; a valid
            ' column has its current width saved in mvarBeforColWidth, otherwise -1 is saved. A
            ' blank name leaves mvarBeforColWidth as it was.
            mvarAutoColWidth = Value

            On Error Resume Next
            If Trim(Value) <> "" Then
                lngI = ToCol(Value)
                If lngI >= 0 AndAlso lngI <= FlexGrid.Cols - 1 Then
                    mvarBeforColWidth = FlexGrid.ColWidth(lngI)
                Else
                    mvarBeforColWidth = -1
                End If
            End If

        End Set
    End Property
#End Region
#Region "单元格和列 -- 前景色  背景色  网格线颜色"
    Public Property ForeColorSel() As System.Drawing.Color
        Get
            On Error Resume Next
            ForeColorSel = FlexGrid.ForeColorSel
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Try
                FlexGrid.ForeColorSel = Value
                ' The edit box uses the same colour, so text being typed matches the selected-cell
                ' text.
                txtEdit.ForeColor = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("所有非固定单元格背景色")> _
    Public Property GridBackColor() As System.Drawing.Color
        Get
            On Error Resume Next
            GridBackColor = FlexGrid.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            On Error Resume Next
            FlexGrid.BackColor = Value
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("所有非固定单元格前景色")> _
    Public Property GridForeColor() As System.Drawing.Color
        Get
            On Error Resume Next
            GridForeColor = FlexGrid.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            On Error Resume Next
            FlexGrid.ForeColor = Value
        End Set
    End Property
    Public Property GridLineColor() As System.Drawing.Color
        Get
            On Error Resume Next
            ' Reads only the fixed-area colour; the setter writes both colours, so they agree
            ' whenever they are set through here.
            GridLineColor = FlexGrid.GridColorFixed
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Try
                FlexGrid.GridColor = Value
                FlexGrid.GridColorFixed = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public Property HighLight() As HighLightEnum
        Get
            HighLight = mvarHighLight
        End Get
        Set(ByVal Value As HighLightEnum)
            On Error Resume Next
            ' With Resume Next, mvarHighLight is updated even if the grid rejects the value; Rows
            ' re-applies this cached value.
            FlexGrid.HighLight = Value
            mvarHighLight = Value
        End Set
    End Property
#End Region

#Region "RowText/LeftCol/ColName/FocusSelAll/ActiveRowText/LockedCell/Text/MergeRow/MergeCol/ColNameString/ColumnWidth_Design"
    <System.ComponentModel.DescriptionAttribute("自动设置行标题")> _
    Public Property RowSign() As Boolean
        Get
            RowSign = blnRowSign
        End Get
        Set(ByVal Value As Boolean)
            ' The flag is stored, then SetRowSign is called with True, starting at row 1 when
            ' blnColSign is False and ColCaption is non-empty, and at row 0 otherwise.
            blnRowSign = Value
            On Error Resume Next
            'Editing 行标识
            If Not blnColSign AndAlso ColCaption <> "" Then
                SetRowSign(1, True)
            Else
                SetRowSign(0, True)
            End If

        End Set
    End Property
    Public Property MergeCells() As MergeCellsEnum
        Get
            On Error Resume Next
            MergeCells = FlexGrid.MergeCells
        End Get
        Set(ByVal value As MergeCellsEnum)
            On Error Resume Next
            FlexGrid.MergeCells = value
        End Set
    End Property
    Public WriteOnly Property MergeRow(Optional ByVal Index As Integer = -1) As Boolean
        Set(ByVal Value As Boolean)
            On Error Resume Next
            ' A negative Index applies the setting to every row; otherwise only that row changes.
            If Index < 0 Then
                Dim lngI As Integer
                For lngI = 0 To FlexGrid.Rows - 1
                    FlexGrid.MergeRow(lngI) = Value
                Next
            Else
                FlexGrid.MergeRow(Index) = Value
            End If
        End Set
    End Property
    Public WriteOnly Property MergeCol(Optional ByVal Index As Integer = -1) As Boolean
        Set(ByVal Value As Boolean)
            On Error Resume Next
            ' A negative Index applies the setting to every column; otherwise only that column
            ' changes.
            If Index < 0 Then
                Dim lngI As Integer
                For lngI = 0 To FlexGrid.Cols - 1
                    FlexGrid.MergeCol(lngI) = Value
                Next
            Else
                FlexGrid.MergeCol(Index) = Value
            End If
        End Set
    End Property
    Public Property ScrollBar() As typeScrollBar
        Get
            On Error Resume Next
            ScrollBar = mScrollBar
        End Get
        Set(ByVal Value As typeScrollBar)
            On Error Resume Next
            ' The getter returns this cached value, not the grid's ScrollBars.
            mScrollBar = Value
            FlexGrid.ScrollBars = Value
        End Set
    End Property
    Public Property SelectionMode() As typeSelectionMode
        Get
            On Error Resume Next
            SelectionMode = FlexGrid.SelectionMode
        End Get
        Set(ByVal Value As typeSelectionMode)
            On Error Resume Next
            ' After the mode is set, the selection is stretched to fit it: ByColumn spans every
            ' scrollable row, ByRow spans every scrollable column, and other modes collapse it to
            ' the current cell. With 1 fixed row of 10, ByColumn gives Row 1 and RowSel 9.
            FlexGrid.SelectionMode = Value
            Select Case Value
                Case typeSelectionMode.ByColumn
                    FlexGrid.Row = FlexGrid.FixedRows
                    FlexGrid.RowSel = FlexGrid.Rows - 1
                Case typeSelectionMode.ByRow
                    FlexGrid.Col = FlexGrid.FixedCols
                    FlexGrid.ColSel = FlexGrid.Cols - 1
                Case Else
                    FlexGrid.ColSel = FlexGrid.Col
                    FlexGrid.RowSel = FlexGrid.Row
            End Select
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("选定标记")> _
    Public Property SignChar_Selected() As String
        Get
            SignChar_Selected = mSignChar_Selected
        End Get
        Set(ByVal Value As String)
            ' SignChar_Selected and SignChar_UnSelected only store their strings here.
            mSignChar_Selected = Value
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("取消选定标记")> _
    Public Property SignChar_UnSelected() As String
        Get
            SignChar_UnSelected = mSignChar_UnSelected
        End Get
        Set(ByVal Value As String)
            mSignChar_UnSelected = Value
        End Set
    End Property
    Public Shadows Property Text() As String
        Get
            On Error Resume Next
            Text = FlexGrid.Text
        End Get
        Set(ByVal Value As String)
            Try
                ' When locked, the assignment is dropped entirely. Otherwise the visible edit box
                ' is updated too, so it shows the new text. CellTextChanged fires only when the
                ' text differs from LastCellText, so setting the same text twice raises it once.
                If Not blnLocked Then
                    FlexGrid.Text = Value
                    If txtEdit.Visible Then txtEdit.Text = Value
                    If LastCellText <> Value Then
                        LastCellText = Value
                        RaiseEvent CellTextChanged(FlexGrid.Row, FlexGrid.Col, RaiseObject.Other)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.BrowsableAttribute(False)> _
    Public Property LeftCol() As Integer
        Get
            On Error Resume Next
            LeftCol = FlexGrid.LeftCol
        End Get
        Set(ByVal Value As Integer)
            On Error Resume Next
            ' Values inside the fixed columns are ignored, not clamped.
            If Value < FlexGrid.FixedCols Then Exit Property
            FlexGrid.LeftCol = Value
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("锁定表格不被编辑。")> _
    Public Property LockedCell() As Boolean
        Get
            LockedCell = blnLocked
        End Get
        Set(ByVal Value As Boolean)
            ' The flag is stored first. Unlocking in edit mode reruns the FlexGrid_Enter handler,
            ' but only while the control is active. Locking, or any change outside edit mode,
            ' hides the edit box. Unlocking in edit mode while inactive does nothing more.
            blnLocked = Value

            On Error Resume Next
            If blnEditMode = True AndAlso Value = False Then
                If blnActiveControl Then FlexGrid_Enter(FlexGrid, New System.EventArgs)
            Else
                txtEdit.Visible = False
            End If
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("鼠标滚轮拨动一次滚动的行数！")> _
    Public Property WheelRows() As Integer
        Get
            WheelRows = mWheelRows
        End Get
        Set(ByVal Value As Integer)
            ' WheelRows and WheelCols only store the step counts here.
            mWheelRows = Value
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("鼠标滚轮拨动一次滚动的列数！(Shift/Control键控制)")> _
    Public Property WheelCols() As Integer
        Get
            WheelCols = mWheelCols
        End Get
        Set(ByVal Value As Integer)
            mWheelCols = Value
        End Set
    End Property
#End Region

#Region "私有  Variables  函数  过程"
    <System.ComponentModel.DescriptionAttribute("列宽，用『|』符号分隔连写！")> _
    Public Property ColumnWidth_Design() As String
        Get
            ColumnWidth_Design = mvarColumnWidth_Design
        End Get
        Set(ByVal Value As String)
            On Error Resume Next
            mvarColumnWidth_Design = Value
            
            ' The loop stops at whichever is smaller, the piece count or the column count. A blank
            ' piece gives width 60 and other pieces go through Val; "80||120" on five columns sets
            ' 80, 60 and 120, leaving columns 3 and 4 unchanged. An empty string passes -1 to
            ' ColWidth.
            If Value <> "" Then
                arrySplit = Split(Value, "|")
                Dim lngi As Integer
                For lngi = 0 To IIf(UBound(arrySplit) > FlexGrid.Cols - 1, FlexGrid.Cols - 1, UBound(arrySplit))
                    If arrySplit(lngi) <> "" Then
                        ColWidth(lngi) = Val(arrySplit(lngi))
                    Else
                        ColWidth(lngi) = 60
                    End If
                Next
            Else
                ColWidth(-1) = 60
            End If
        End Set
    End Property
    <System.ComponentModel.DescriptionAttribute("表格的列名称")> _
    Public Property ColNameString() As String
        Get
            ColNameString = mvarColNameString
        End Get
        Set(ByVal Value As String)
            ' A blank value is ignored and leaves the stored string unchanged.
            If Trim(Value) = "" Then Exit Property

            mvarColNameString = Value

            Dim strArray() As String
            strArray = Split(Value, "|")
            ' The name array is allocated to the grid's column count only when it does not exist
            ' yet; an existing array keeps its size.
            If arryColName Is Nothing Then ReDim Preserve arryColName(FlexGrid.Cols - 1)

            ' Names are filled up to the shorter of the array and the piece list, and blank pieces
            ' keep existing names; "Id||Name" sets columns 0 and 2 and leaves column 1 alone.
            For i As Integer = 0 To UBound(arryColName)
                If UBound(strArray) < i Then Exit For
                If Trim(strArray(i)) <> "" Then
                    arryColName(i) = Trim(strArray(i))
                End If
            Next

        End Set
    End Property
    Public Property ColName(ByVal Col As Integer) As String
        Get
            ' Leaving early returns Nothing when no names exist or the index is outside the array.
            If arryColName Is Nothing Then
                Exit Property
            ElseIf Col < 0 Or Col > UBound(arryColName) Then
                Exit Property
            End If
            ColName = arryColName(Col)
        End Get
        Set(ByVal Value As String)
            On Error Resume Next
            ' The index is checked against the grid's columns. The array is then resized to Cols +
            ' 1 entries on every set, keeping existing names.
            If Col < 0 Or Col > FlexGrid.Cols - 1 Then Exit Property
            ReDim Preserve arryColName(FlexGrid.Cols)
            arryColName(Col) = Value
        End Set
    End Property
#End Region
#Region "SetSelectAll  GetSelectAll"
    Public Property FocusSelAll(Optional ByVal RowIndex As Integer = -1, _
        Optional ByVal ColIndex As Integer = -1) As Boolean
        Get
            On Error Resume Next
            ' Outside edit mode this returns False. Negative indices mean the current cell. The
            ' PropertyGrid cell text is split by the class member SplitString, and its second
            ' piece is converted to Boolean.
            If blnEditMode = False Then Exit Property
            If RowIndex < 0 Then RowIndex = FlexGrid.Row
            If ColIndex < 0 Then ColIndex = FlexGrid.Col
            arrySplit = Split(PropertyGrid.TextMatrix(RowIndex, ColIndex), SplitString)
            FocusSelAll = CBln(arrySplit(1))
        End Get
        Set(ByVal Value As Boolean)
            On Error Resume Next
            If blnEditMode = False Then Exit Property
            ' With On Error Resume Next active, the thrown exception is absorbed and the following
            ' Exit Property ends the setter, so an index past the end is ignored without reaching
            ' the caller.
            If RowIndex > FlexGrid.Rows - 1 Then Throw New Exception("设置的当前『行(" & RowIndex.ToString & ")』超越表格的『最大行』范围！") : Exit Property
            If ColIndex > FlexGrid.Cols - 1 Then Throw New Exception("设置的当前『列(" & ColIndex.ToString & ")』超越表格的『最大列』范围！") : Exit Property

            Dim lngR As Integer
            ' Once one row is set, the all-row and all-column defaults are no longer uniform and
            ' are cleared. A whole-row call with no column also records the row's own flag before
            ' the cells are updated.
            If RowIndex >= 0 Then
                blnAllRow.SelectedAll.uOption = False
                blnAllCol.SelectedAll.uOption = False
                If ColIndex < 0 Then
                    blnArrayRow(1, RowIndex) = Value
                End If
                FocusSelectAll_SetCol(RowIndex, ColIndex, Value)
            Else
                ' With no row, a column index sets that column's flag. When both indices are
                ' negative, every row and column flag is set and the shared defaults are marked
                ' uniform with this value; those are the defaults Rows passes to InitArray for
                ' rows it adds.
                If ColIndex >= 0 Then
                    blnArrayCol(1, ColIndex) = Value
                    blnAllRow.SelectedAll.uOption = False
                    blnAllCol.SelectedAll.uOption = False
                Else
                    Dim lngI As Integer
                    For lngI = 0 To FlexGrid.Cols - 1
                        blnArrayCol(1, lngI) = Value
                    Next lngI
                    For lngI = 0 To FlexGrid.Rows - 1
                        blnArrayRow(1, lngI) = Value
                    Next lngI
                    blnAllRow.SelectedAll.uOption = True
                    blnAllCol.SelectedAll.uOption = True

                    blnAllRow.SelectedAll.Value = Value
                    blnAllCol.SelectedAll.Value = Value
                End If

                ' Applies the value to every row for the given column, or for all columns when
                ' ColIndex is negative.
                For lngR = 0 To FlexGrid.Rows - 1
                    FocusSelectAll_SetCol(lngR, ColIndex, Value)
                Next
            End If
        End Set
    End Property
#End Region

End Class
