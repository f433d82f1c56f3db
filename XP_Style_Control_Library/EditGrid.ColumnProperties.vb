' Column-level and loading properties of a user control that wraps an MSFlexGrid (FlexGrid), with
' a parallel PropertyGrid whose cells hold per-cell option strings. ColText joins or splits a
' whole column of text with a separator. ColWidth scales widths by 15 between callers and the
' grid. DataSource copies a DataTable or DataView into the grid through AddItem, can skip repeat
' loads by comparing a stored fingerprint, then rebuilds the edit-mode option arrays and raises
' change events. EditMode and EnterMoveNext keep blnArrayRow, blnArrayCol and the
' blnAllRow/blnAllCol "apply to all" flags in step, and both do nothing useful until blnEditMode
' is on.
Imports System.ComponentModel

Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

#Region "定义事件"
    '改变列时引发

    '改变行时引发

    '改变行的数目时引发

    '单元格文本内容改变时引发
#End Region

    '记录列的名称，便于用户修改Col列Title

#Region "Designer组件"
#End Region

    ''' <summary>
    ''' Get returns every non-fixed row of one column joined by SplitString: with FixedRows=1,
    ''' Rows=4 and cells a, b, c, the result is "a|b|c". Set writes split pieces back from the first
    ''' data row down.
    ''' </summary>
    Public Property ColText(Optional ByVal ColIndex As Integer = -1, Optional ByVal SplitString As String = "|") As String
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try

                ' The default -1, or any index outside 0..Cols-1, falls back to the grid's current
                ' column.
                If ColIndex > FlexGrid.Cols - 1 OrElse ColIndex < 0 Then ColIndex = FlexGrid.Col
                Dim i As Integer, strText As String = ""
                For i = FlexGrid.FixedRows To FlexGrid.Rows - 1
                    strText = strText & FlexGrid.get_TextMatrix(i, ColIndex) & SplitString
                Next i
                ' Drops the trailing separator. With no data rows strText is empty, the length
                ' becomes -1 and Mid throws, which the Catch turns into the exception below.
                ColText = Mid(strText, 1, Len(strText) - 1)
            Catch
                Throw New Exception("表格返回ColIndex时发生错误。Cols=" & CStr(FlexGrid.Cols) & ",ColIndex=" & CStr(ColIndex))
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                If ColIndex > Me.FlexGrid.Cols - 1 OrElse ColIndex < 0 Then ColIndex = Me.FlexGrid.Col
                ' The pieces go into the shared field arrySplit, which EnterMoveNext also
                ' overwrites.
                arrySplit = Split(Value, SplitString)
                Dim i As Integer
                Dim intUbound As Integer = UBound(arrySplit)
                ' Clamps to the number of data rows so extra pieces are ignored: with Rows=4 and
                ' FixedRows=1 only three rows exist, so five pieces give intUbound 4, clamped to
                ' 2. Fewer pieces leave the remaining rows unchanged.
                If intUbound >= Me.FlexGrid.Rows - Me.FlexGrid.FixedRows Then intUbound = Me.FlexGrid.Rows - Me.FlexGrid.FixedRows - 1
                For i = 0 To intUbound
                    Me.FlexGrid.set_TextMatrix(i + Me.FlexGrid.FixedRows, ColIndex, arrySplit(i))
                    ' One event per written cell, tagged RaiseObject.Other so handlers can tell it
                    ' from user edits or loads.
                    RaiseEvent CellTextChanged(i + Me.FlexGrid.FixedRows, ColIndex, RaiseObject.Other)
                Next
            Catch
                Throw New Exception("表格设置ColText时发生错误。Cols=" & Me.FlexGrid.Cols & ",ColIndex=" & ColIndex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Get divides the grid's stored width by 15 and returns 0 if anything fails, because errors
    ''' are swallowed.
    ''' </summary>
    Public Property ColWidth(Optional ByVal ColIndex As Integer = -1) As Long
        Get
            Try
                If ColIndex < 0 Or ColIndex > Me.FlexGrid.Cols - 1 Then ColIndex = Me.FlexGrid.Col
                Return Me.FlexGrid.get_ColWidth(ColIndex) / 15
            Catch
            End Try
        End Get
        Set(ByVal Value As Long)
            Try
                ' Negative widths are ignored. Otherwise the value is multiplied by 15, so 80
                ' becomes 1200 in grid units, and goes to one column when ColIndex is valid or to
                ' every column when it is not.
                If Value < 0 Then Exit Property
                Value = Value * 15
                If ColIndex >= 0 AndAlso ColIndex <= Me.FlexGrid.Cols - 1 Then
                    Call Me.SetWidth(ColIndex, Value)
                Else
                    Dim i As Integer
                    For i = 0 To Me.FlexGrid.Cols - 1
                        Call Me.SetWidth(i, Value)
                    Next
                End If
                '设置了列号，当mvarColCaption为""时，执行ColSign代码，否则ColSign的PropertySet不执行任何事件
                If blnColSign And mvarColCaption = "" Then Me.ColSign = blnColSign
                ' Column widths change the scrollable extent, so the scroll-bar state is
                ' recalculated after resizing.
                RaiseScrollBarDisplay()
            Catch
                Throw New Exception("表格设置ColWidth时发生错误。Cols=" & Me.FlexGrid.Cols & ",ColIndex=" & ColIndex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Only DataTable and DataView are loaded. FillTitle writes column names into the header row,
    ''' FitSheet keeps the grid's column count, RefreshColName overwrites stored column names, and
    ''' SpeedRefresh allows skipping a reload that looks unchanged.
    ''' </summary>
    Public WriteOnly Property DataSource(Optional ByVal FillTitle As Boolean = False, Optional ByVal FitSheet As Boolean = True, Optional ByVal RefreshColName As Boolean = False, Optional ByVal SpeedRefresh As Boolean = False) As Object
        Set(ByVal Value As Object)
            ' Static locals keep their values between calls and hold the fingerprint of the last
            ' SpeedRefresh load.
            Static vOld As Object
            Static vOldRowCount As Integer, vOldColCount As Integer
            Static vOldRows As String, vOldCols As String
            Static vBlurredRAH As String, vBlurredView As String
            Try
                ' Nothing is ignored silently and leaves the grid as it was.
                If Value Is Nothing Then Exit Property
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                Me.FlexGrid.Refresh()
                Dim datatb As New DataTable
                Dim dataview As New DataView
                Dim sOld As String, sView As String '用于保存TextMatrix内容
                Dim lngOld As String, lngView As String
                Dim intRows As Integer
                Dim intCols As Integer
                Dim intRowIndex As Integer
                If TypeOf Value Is DataTable Then
                    datatb = Value
                ElseIf TypeOf Value Is DataView Then
                    dataview = Value
                End If
                Dim lngRow As Integer, lngCol As Integer
                ' The fingerprint is the full first and last rows, plus the first and last columns
                ' of sampled rows with the row index prefixed. The step is intRows\10 once that
                ' exceeds 5 (60 or more rows), otherwise 1: 200 rows sample 0, 20, …, 180, while
                ' 40 rows sample every row.
                If SpeedRefresh Then
                    If TypeOf Value Is DataTable Then
                        intRows = datatb.Rows.Count
                        intCols = datatb.Columns.Count
                        If intRows > 0 AndAlso intCols > 0 Then
                            For lngCol = 0 To intCols - 1
                                sOld = sOld & datatb.Rows(0).Item(lngCol) & "|" '第一行
                                lngOld = lngOld & datatb.Rows(intRows - 1).Item(lngCol) & "|" '最后一行
                            Next
                            For lngRow = 0 To intRows - 1 Step IIf(Int(intRows / 10) > 5, Int(intRows / 10), 1)
                                sView = sView & lngRow & datatb.Rows(lngRow).Item(0) & "|" '第一列
                                lngView = lngView & lngRow & datatb.Rows(lngRow).Item(intCols - 1) & "|" '最后一列
                            Next
                        End If
                    ElseIf TypeOf Value Is DataView Then
                        intRows = dataview.Count
                        intCols = dataview.Table.Columns.Count
                        If intRows > 0 AndAlso intCols > 0 Then
                            For lngCol = 0 To intCols - 1
                                sOld = sOld & dataview(0).Item(lngCol) & "|" '第一行
                                lngOld = lngOld & dataview(intRows - 1).Item(lngCol) & "|" '最后一行
                            Next
                            For lngRow = 0 To intRows - 1 Step IIf(Int(intRows / 10) > 5, Int(intRows / 10), 1)
                                sView = sView & lngRow & dataview(lngRow).Item(0) & "|" '第一列
                                lngView = lngView & lngRow & dataview(lngRow).Item(intCols - 1) & "|" '最后一列
                            Next
                        End If
                    Else
                        Throw New Exception("设置表格数据源的数据结构不正确！(DataTable、DataView)")
                    End If
                    ' A reload is skipped only when it is the same object reference, the grid
                    ' still has exactly that many data rows, and every fingerprint part and count
                    ' match. Changes outside the sampled cells are not detected.
                    If Value Is vOld AndAlso Me.FlexGrid.Rows = intRows + Me.FlexGrid.FixedRows AndAlso vOldRows = sOld AndAlso vOldCols = lngOld AndAlso vBlurredRAH = sView AndAlso vBlurredView = lngView AndAlso vOldRowCount = intRows AndAlso vOldColCount = intCols Then Exit Property
                    vOld = Value
                    vOldRowCount = intRows
                    vOldColCount = intCols
                    vOldRows = sOld
                    vOldCols = lngOld
                    vBlurredRAH = sView
                    vBlurredView = lngView
                End If
                ' Cuts the grid back to its fixed rows, or one placeholder row when there are
                ' none, so AddItem appends data right after the header. Editing, highlight and
                ' scroll bars are off during the fill.
                Me.FlexGrid.Rows = IIf(Me.FlexGrid.FixedRows <= 0, 1, Me.FlexGrid.FixedRows)
                txtEdit.Visible = False
                Me.FlexGrid.HighLight = MSFlexGridLib.HighLightSettings.flexHighlightNever
                Me.FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone
                Dim ParentActiveControl As Control 'Form的activecontrol
                ' With LetAlone the parent form is disabled during the load, and its active
                ' control is remembered so focus can be restored afterwards.
                If blnLetAlone Then
                    ParentActiveControl = Me.ParentForm.ActiveControl
                    Me.ParentForm.Enabled = False
                End If
                If TypeOf Value Is DataTable Then
                    intCols = datatb.Columns.Count
                ElseIf TypeOf Value Is DataView Then
                    intCols = dataview.Table.Columns.Count
                End If
                ' When FitSheet is False the grid takes the source's column count. When it is
                ' True, extra source columns are dropped: grid Cols=5 and FixedCols=1 with 6
                ' source columns gives intCols 4.
                If Not FitSheet Then
                    Me.FlexGrid.Cols = intCols + Me.FlexGrid.FixedCols
                Else
                    If intCols > Me.FlexGrid.Cols - Me.FlexGrid.FixedCols Then
                        intCols = Me.FlexGrid.Cols - Me.FlexGrid.FixedCols
                    End If
                End If
                ' Titles go into the last fixed row, or row 0 when there are no fixed rows.
                If FillTitle Then
                    If TypeOf Value Is DataTable Then
                        '添加标题
                        For intRowIndex = 0 To intCols - 1
                            Me.FlexGrid.set_TextMatrix(IIf(Me.FlexGrid.FixedRows <= 0, 0, Me.FlexGrid.FixedRows - 1), Me.FlexGrid.FixedCols + intRowIndex, datatb.Columns.Item(intRowIndex).ColumnName)
                        Next
                    ElseIf TypeOf Value Is DataView Then
                        '添加标题
                        For intRowIndex = 0 To intCols - 1
                            Me.FlexGrid.set_TextMatrix(IIf(Me.FlexGrid.FixedRows <= 0, 0, Me.FlexGrid.FixedRows - 1), Me.FlexGrid.FixedCols + intRowIndex, dataview.Table.Columns(intRowIndex).ColumnName)
                        Next
                    End If
                End If
                ' Resizes the name array to Cols+1 entries and keeps existing names.
                ' RefreshColName replaces them with source column names; otherwise only empty
                ' slots are filled from the header-row text.
                ReDim Preserve arryColName(Me.FlexGrid.Cols)
                If RefreshColName Then
                    If TypeOf Value Is DataTable Then
                        For intRowIndex = 0 To intCols - 1
                            arryColName(intRowIndex + Me.FlexGrid.FixedCols) = datatb.Columns(intRowIndex).ColumnName
                        Next
                    ElseIf TypeOf Value Is DataView Then
                        For intRowIndex = 0 To intCols - 1
                            arryColName(intRowIndex + Me.FlexGrid.FixedCols) = dataview.Table.Columns(intRowIndex).ColumnName
                        Next
                    End If
                Else
                    For intRowIndex = 0 To intCols - 1
                        If arryColName(intRowIndex + Me.FlexGrid.FixedCols) = "" Then
                            arryColName(intRowIndex + Me.FlexGrid.FixedCols) = Me.FlexGrid.get_TextMatrix(IIf(Me.FlexGrid.FixedRows > 0, Me.FlexGrid.FixedRows - 1, 0), intRowIndex + Me.FlexGrid.FixedCols)
                        End If
                    Next
                End If

                Dim strTemp As String = ""

                ' Adds one tab per fixed column so each AddItem line starts at the first data
                ' column. With FixedCols=1 a row becomes a tab followed by "a", tab, "b", tab.
                Dim strSplit As String = ""
                For intRowIndex = 0 To Me.FlexGrid.FixedCols - 1
                    strSplit = strSplit & vbTab
                Next
                Try
                    ' Redraw is suspended while rows are added and restored to blnReDraw in
                    ' Finally. An error while adding is swallowed, so a partly filled grid still
                    ' goes through the steps below.
                    Me.FlexGrid.Redraw = False
                    If TypeOf Value Is DataTable Then
                        For lngRow = 0 To datatb.Rows.Count - 1
                            strTemp = ""
                            For lngCol = 0 To intCols - 1
                                strTemp = strTemp & datatb.Rows(lngRow).Item(lngCol) & vbTab
                            Next
                            Me.FlexGrid.AddItem(strSplit & strTemp)
                        Next
                    ElseIf TypeOf Value Is DataView Then
                        For lngRow = 0 To dataview.Count - 1
                            strTemp = ""
                            For lngCol = 0 To intCols - 1
                                strTemp = strTemp & dataview(lngRow).Item(lngCol) & vbTab
                            Next
                            Me.FlexGrid.AddItem(strSplit & strTemp)
                        Next
                    End If
                Catch

                Finally
                    Me.FlexGrid.Redraw = Me.blnReDraw
                End Try
                ' Without fixed rows, the placeholder row left at 145 is still row 0. It is
                ' removed when data was added, or blanked when the source was empty.
                If TypeOf Value Is DataTable Then
                    If Me.FlexGrid.FixedRows <= 0 Then
                        If datatb.Rows.Count <= 0 Then
                            For lngCol = Me.FlexGrid.FixedCols To Me.FlexGrid.Cols - 1
                                Me.FlexGrid.set_TextMatrix(0, lngCol, "")
                            Next
                        Else
                            Me.FlexGrid.RemoveItem(0)
                        End If
                    End If
                ElseIf TypeOf Value Is DataView Then
                    If Me.FlexGrid.FixedRows <= 0 Then
                        If dataview.Count <= 0 Then
                            For lngCol = Me.FlexGrid.FixedCols To Me.FlexGrid.Cols - 1
                                Me.FlexGrid.set_TextMatrix(0, lngCol, "")
                            Next
                        Else
                            Me.FlexGrid.RemoveItem(0)
                        End If
                    End If
                End If
                ' Scrolls back to the first data column, restores the saved scroll-bar setting,
                ' and enables highlight only when at least one data row and data column exist.
                Me.FlexGrid.LeftCol = Me.FlexGrid.FixedCols
                Me.FlexGrid.ScrollBars = mScrollBar
                '设置反相亮光显示
                Me.FlexGrid.HighLight = IIf((Me.FlexGrid.Cols > Me.FlexGrid.FixedCols) And (Me.FlexGrid.Rows > Me.FlexGrid.FixedRows), mvarHighLight, MSFlexGridLib.HighLightSettings.flexHighlightNever)
                Call SetRowSign(Me.FlexGrid.FixedRows, False)
                Me.FlexGrid.Refresh()
                ' In edit mode the PropertyGrid is sized to match, the option arrays are resized,
                ' and only the data rows (from FixedRows) get their four row slots reset from the
                ' blnAllRow defaults. Column slots are resized here but not reinitialized.
                If blnEditMode Then
                    PropertyGrid.Rows = Me.FlexGrid.Rows
                    PropertyGrid.Cols = Me.FlexGrid.Cols
                    ReDim Preserve blnArrayRow(0 To 3, 0 To Me.FlexGrid.Rows - 1)
                    ReDim Preserve blnArrayCol(0 To 3, 0 To Me.FlexGrid.Cols - 1)
                    Call InitArray(blnArrayRow, 0, Me.FlexGrid.FixedRows, Me.FlexGrid.Rows - 1, blnAllRow.Edit.uOption, blnAllRow.Edit.Value) '初始化
                    Call InitArray(blnArrayRow, 1, Me.FlexGrid.FixedRows, Me.FlexGrid.Rows - 1, blnAllRow.SelectedAll.uOption, blnAllRow.SelectedAll.Value) '初始化
                    Call InitArray(blnArrayRow, 2, Me.FlexGrid.FixedRows, Me.FlexGrid.Rows - 1, blnAllRow.BerthRight.uOption, blnAllRow.BerthRight.Value) '初始化
                    Call InitArray(blnArrayRow, 3, Me.FlexGrid.FixedRows, Me.FlexGrid.Rows - 1, blnAllRow.EnterMoveNext.uOption, blnAllRow.EnterMoveNext.Value) '初始化
                    Call InitPropertyGrid(0, Me.FlexGrid.Rows - 1, 0, Me.FlexGrid.Cols - 1)
                End If
                '恢复父窗体
                If blnLetAlone Then
                    Me.ParentForm.Enabled = True
                    If ParentActiveControl IsNot Nothing Then ParentActiveControl.Focus()
                End If
                ' Clears the remembered last cell. blnDataSourceChanged is True only while the
                ' events below are raised, so handlers can recognise a load. The events fire in
                ' the order cell text, column count, row count, current row.
                intLastRow = -1 : intLastCol = -1
                blnDataSourceChanged = True
                tmrDelay.Enabled = True
                RaiseEvent CellTextChanged(Me.FlexGrid.Row, Me.FlexGrid.Col, RaiseObject.LoadData)
                Call RaiseScrollBarDisplay()
                RaiseEvent ColsChanged(Me.FlexGrid.Cols)
                RaiseEvent RowsChanged(Me.FlexGrid.Rows)
                RaiseEvent RowChanged(-1, Me.FlexGrid.Row)
                blnDataSourceChanged = False
            Catch eX As Exception
                ' On failure the parent form is re-enabled and the message is wrapped. The wait
                ' cursor is reset in Finally on both paths.
                If blnLetAlone AndAlso Me.ParentForm IsNot Nothing Then Me.ParentForm.Enabled = True
                Throw New Exception("刷新表格时发生错误！描述：" & eX.Message)
            Finally
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End Try
        End Set
    End Property

    <Description("删除当前单元格")>
    Public Property DeleteCell() As Boolean
        Get
            Return Me.blnDeleteCell
        End Get
        Set(ByVal Value As Boolean)
            Me.blnDeleteCell = Value
        End Set
    End Property

    <Description("删除表格的行列")>
    Public Property DeleteRowCol() As DeleteRowColType
        Get
            Return Me.blnDeleteRowCol
        End Get
        Set(ByVal Value As DeleteRowColType)
            Me.blnDeleteRowCol = Value
        End Set
    End Property

    Public Property EmptySetSign() As Boolean
        Get
            Return Me.blnEmptySetSign
        End Get
        Set(ByVal Value As Boolean)
            Me.blnEmptySetSign = Value
        End Set
    End Property

    ''' <summary>
    ''' Turning it on sizes PropertyGrid and the option arrays and initializes every row and column
    ''' from index 0, fixed ones included, from the blnAll* defaults. Slot 0 is Edit, 1 SelectedAll,
    ''' 2 BerthRight and 3 EnterMoveNext. Turning it off only clears the flag. Errors are swallowed.
    ''' </summary>
    <Description("设置表格是否为编辑表格，当需要绑定数据表显示大量的数据时，关闭编辑模式可以大大的加快表格填充数据的速度！")>
    Public Property EditMode() As Boolean
        Get
            Return blnEditMode
        End Get
        Set(ByVal Value As Boolean)
            Try
                blnEditMode = Value
                If Value Then
                    PropertyGrid.Rows = Me.FlexGrid.Rows
                    PropertyGrid.Cols = Me.FlexGrid.Cols
                    ReDim Preserve blnArrayRow(0 To 3, 0 To Me.FlexGrid.Rows - 1)
                    ReDim Preserve blnArrayCol(0 To 3, 0 To Me.FlexGrid.Cols - 1)
                    Call InitArray(blnArrayRow, 0, 0, Me.FlexGrid.Rows - 1, blnAllRow.Edit.uOption, blnAllRow.Edit.Value) '初始化
                    Call InitArray(blnArrayRow, 2, 0, Me.FlexGrid.Rows - 1, blnAllRow.BerthRight.uOption, blnAllRow.BerthRight.Value) '初始化
                    Call InitArray(blnArrayRow, 3, 0, Me.FlexGrid.Rows - 1, blnAllRow.EnterMoveNext.uOption, blnAllRow.EnterMoveNext.Value) '初始化
                    Call InitArray(blnArrayRow, 1, 0, Me.FlexGrid.Rows - 1, blnAllRow.SelectedAll.uOption, blnAllRow.SelectedAll.Value) '初始化
                    Call InitArray(blnArrayCol, 0, 0, Me.FlexGrid.Cols - 1, blnAllCol.Edit.uOption, blnAllCol.Edit.Value) '初始化
                    Call InitArray(blnArrayCol, 2, 0, Me.FlexGrid.Cols - 1, blnAllCol.BerthRight.uOption, blnAllCol.BerthRight.Value) '初始化
                    Call InitArray(blnArrayCol, 3, 0, Me.FlexGrid.Cols - 1, blnAllCol.EnterMoveNext.uOption, blnAllCol.EnterMoveNext.Value) '初始化
                    Call InitArray(blnArrayCol, 1, 0, Me.FlexGrid.Cols - 1, blnAllCol.SelectedAll.uOption, blnAllCol.SelectedAll.Value) '初始化
                    Call InitPropertyGrid(0, Me.FlexGrid.Rows - 1, 0, Me.FlexGrid.Cols - 1)
                End If
            Catch

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Get works only in edit mode. Negative indexes mean the current cell. It splits that cell's
    ''' PropertyGrid text by SplitString and converts the fourth piece to Boolean, returning False
    ''' when edit mode is off or on any error.
    ''' </summary>
    Public Property EnterMoveNext(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Boolean
        Get
            Try
                If Not blnEditMode Then Exit Property
                If RowIndex < 0 Then RowIndex = FlexGrid.Row
                If ColIndex < 0 Then ColIndex = FlexGrid.Col
                arrySplit = Split(Me.PropertyGrid.get_TextMatrix(RowIndex, ColIndex), SplitString)
                Return CBln(arrySplit(3))
            Catch

            End Try
        End Get
        Set(ByVal Value As Boolean)
            ' Because of On Error Resume Next, the Throw statements below do not escape. An
            ' out-of-range index runs into the following Exit Property and the setter ends
            ' quietly.
            On Error Resume Next
            If Not blnEditMode Then Exit Property
            If RowIndex > Me.FlexGrid.Rows - 1 Then
                Throw New Exception("设置的当前『行(" & RowIndex.ToString() & ")』超越表格的『最大行』范围！")
                Exit Property
            End If
            If ColIndex > Me.FlexGrid.Cols - 1 Then
                Throw New Exception("设置的当前『列(" & ColIndex.ToString() & ")』超越表格的『最大列』范围！")
                Exit Property
            End If
            ' With a row given, that row is updated through EntemMoveNext_SetCol and the "all"
            ' flags are cleared. A negative ColIndex also stores a row-wide value in blnArrayRow
            ' slot 3.
            If RowIndex >= 0 Then '单元格处理
                Call EntemMoveNext_SetCol(RowIndex, ColIndex, Value)
                blnAllRow.EnterMoveNext.uOption = False
                blnAllCol.EnterMoveNext.uOption = False
                If ColIndex < 0 Then '所有列
                    blnArrayRow(3, RowIndex) = Value
                End If

            Else '行处理(包括所有行)
                ' With a negative RowIndex every row, fixed ones included, is updated. A column
                ' index stores a column-wide value. Both indexes negative, as in
                ' EnterMoveNext(-1,-1)=True, set every row and column entry and turn on the "all"
                ' flags with that value, so later EditMode or DataSource initialization reapplies
                ' it.
                Dim i As Integer, j As Integer
                For i = 0 To Me.FlexGrid.Rows - 1
                    Call EntemMoveNext_SetCol(i, ColIndex, Value)
                Next
                If ColIndex >= 0 Then '单元格处理
                    blnArrayCol(3, ColIndex) = Value
                    blnAllRow.EnterMoveNext.uOption = False
                    blnAllCol.EnterMoveNext.uOption = False
                Else '所有单元格
                    For j = 0 To Me.FlexGrid.Cols - 1
                        blnArrayCol(3, j) = Value
                    Next
                    For i = 0 To Me.FlexGrid.Rows - 1
                        blnArrayRow(3, i) = Value
                    Next
                    blnAllRow.EnterMoveNext.uOption = True
                    blnAllCol.EnterMoveNext.uOption = True
                    blnAllRow.EnterMoveNext.Value = Value
                    blnAllCol.EnterMoveNext.Value = Value
                End If
            End If
            ' When the control is active, the cell-entry handler is run again so the current cell
            ' reflects the new setting.
            If blnActiveControl Then
                Call FlexGrid_EnterCell(FlexGrid, New System.EventArgs)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Get returns 0 if reading fails.
    ''' </summary>
    Public Property FixedCols() As Integer
        Get
            Try
                Return Me.FlexGrid.FixedCols
            Catch
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                ' Grows Cols to Value+1 so at least one non-fixed column remains: setting 3 on a
                ' 3-column grid makes it 4 columns. Negative values become 0 after this check, and
                ' selection mode is then recomputed.
                If Value >= Me.FlexGrid.Cols Then Me.FlexGrid.Cols = Value + 1
                If Value < 0 Then Value = 0
                Me.FlexGrid.FixedCols = Value
                Call SetSelectionMode()
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The stored value is applied to the fixed alignment of every column from 0 to Cols-1. Errors
    ''' are swallowed, and the field keeps the value even if applying it fails.
    ''' </summary>
    Public Property FixedColumnAlignment() As TypeAlignment
        Get
            Return mvarFixedColumnAlignment
        End Get
        Set(ByVal value As TypeAlignment)
            Try
                mvarFixedColumnAlignment = value
                Dim i As Integer
                For i = 0 To Me.FlexGrid.Cols - 1
                    Me.FlexGrid.set_FixedAlignment(i, value)
                Next
            Catch

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Only DataSource reads this flag, to disable and later re-enable the parent form around a
    ''' load.
    ''' </summary>
    <Description("免扰，在数据表填充大量数据到表格时，可能需要一些时间，这时可以锁定父窗体避免用户重复加载数据。")>
    Public Property LetAlone() As Boolean
        Get
            Return Me.blnLetAlone
        End Get
        Set(ByVal Value As Boolean)
            Me.blnLetAlone = Value
        End Set
    End Property

    ''' <summary>
    ''' Disabling also hides the edit text box so no editor stays visible over an inactive grid. Get
    ''' returns False if reading fails.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Try
                Return Me.FlexGrid.Enabled
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                Me.FlexGrid.Enabled = Value
                If Not Value Then txtEdit.Visible = False
            Catch
            End Try
        End Set
    End Property
End Class
