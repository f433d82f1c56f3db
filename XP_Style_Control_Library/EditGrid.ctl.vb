' Implements a user control built around an MSFlexGrid named FlexGrid, which holds the cells the
' user sees. PropertyGrid is a second grid that is kept the same shape as FlexGrid when
' blnEditMode is set. When edit mode is on, the per-row and per-column flag arrays blnArrayRow and
' blnArrayCol are also kept in step with FlexGrid. Row and column add or remove methods shift or
' resize both grids together, then refresh row or column markers, scrollbars and highlight, and
' raise RowsChanged or ColsChanged with the new total count. BackUp copies both grids into
' BackGrid and BackPropertyGrid, and ReStore copies them back, so ReStore returns whatever the
' last BackUp stored. Lookup helpers search cell text or map a column name to its index through
' arryColName, and SumValue adds cell values along a row or column.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports MSFlexGridLib

Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

#Region "属性"

#Region "自动加列属性"
    <System.ComponentModel.Description("自动换行的列名称")> _
    Public Property AutoNextRowColName() As String
        Get
            AutoNextRowColName = mvarAutoNextRowColName
        End Get
        Set(ByVal value As String)
            mvarAutoNextRowColName = value
            Try
                If Trim(value) <> "" Then
                    ' The name is resolved to an index through ToCol, which returns -1 for an
                    ' unknown name; that index, a blank name, or any out-of-range index falls back
                    ' to the last column. For example, with 5 columns an unknown name gives index
                    ' 4. Exceptions are swallowed, so the name is stored even when resolving it
                    ' fails.
                    Dim SelectCol As Long = ToCol(value)
                    If SelectCol >= 0 AndAlso SelectCol <= FlexGrid.Cols - 1 Then
                        mvarAutoNextRowCol = SelectCol
                    Else
                        mvarAutoNextRowCol = FlexGrid.Cols - 1
                    End If
                Else
                    mvarAutoNextRowCol = FlexGrid.Cols - 1
                End If
            Catch
            End Try
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    <System.ComponentModel.Description("自动换行的列名")> _
    Public Property AutoNextRowCol() As Integer
        Get
            AutoNextRowCol = mvarAutoNextRowCol
        End Get
        Set(ByVal value As Integer)
            ' Only the index is set here; AutoNextRowColName keeps its old text, so the name and
            ' the index are not tied to each other.
            mvarAutoNextRowCol = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' 最后加载的属性，为了控制自定义控件属性加载的顺序！
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(False)> _
    Public Property ZHUIHOUJIAZHAI() As String
        Get
            ' The getter returns fixed text that nothing reads as data; only the setter's side
            ' effects matter.
            ZHUIHOUJIAZHAI = "最后加载的属性，为了控制自定义控件属性加载的顺序！"
        End Get
        Set(ByVal value As String)
            ' The incoming value is ignored. Each listed property is assigned its own stored value
            ' so that its setter runs again with all other property values already in place.
            ' AutoNextRowColName, for example, re-resolves against the column count current at
            ' that point. ColCaption is only reapplied when its stored text is non-empty.
            Try
                Caption = Caption
                CaptionColor = CaptionColor
                FootNote = FootNote
                FootNoteColor = FootNoteColor
                If mvarColCaption <> "" Then ColCaption = mvarColCaption
                ColumnWidth_Design = mvarColumnWidth_Design
                AutoColWidth = mvarAutoColWidth
                AutoNextRowColName = mvarAutoNextRowColName
                '以下句子所写不能删除,当用包染皮肤的时候，Right 方式将出现问题,
                'OBJECT DISPOSE 的问题
                Caption = Caption  'Warning confirm to keep it  delete Caption of property ,the control lblcaption  will show Nothing
                FootNote = FootNote  'Warning confirm to keep it  delete Caption of property ,the control lblcaption  will show Nothing
            Catch
            End Try
        End Set
    End Property
#End Region

#Region "方法"

    ''' <summary>
    ''' 添加列
    ''' </summary>
    ''' <param name="Value">添加的值，不同的列用SplitChar分隔，nothing的无效</param>
    ''' <param name="SplitChar">分隔符，默认为|，可以制定任何不想见得字符，如chr(1)</param>
    ''' <param name="AutoAddRow">是否自动加行，默认为flase,如果设为true，将自动把同列的数值写入到现有行，多余的就自动加行，False的话如果不够行就丢弃多余的数据</param>
    ''' <remarks></remarks>
    Public Sub AddCol(ByVal Value As String, Optional ByVal SplitChar As String = "|", Optional ByVal AutoAddRow As Boolean = False)
        ' Any failing step is skipped and the next one still runs, so ColsChanged is raised even
        ' if an earlier assignment fails.
        On Error Resume Next
        '添加列时，一般都想知道列的名称，这样方便行列的转换，所以用Value作为编辑框的值

        arrySplit = Split(Value, SplitChar)
        ' The new column is always appended at the right edge, and the split values fill that
        ' column.
        FlexGrid.Cols = FlexGrid.Cols + 1

        Dim i As Integer
        ' j is the index of the last split value. Example: FixedRows 1, Rows 3 (two data rows),
        ' Value "a|b|c" gives j=2, which is >= 2. Without AutoAddRow, j becomes 1, "c" is dropped
        ' and Rows stays 1+1+1=3. With AutoAddRow, Rows becomes 1+2+1=4. When there are fewer
        ' values than data rows, the row count is untouched and the remaining cells stay blank.
        Dim j As Integer = UBound(arrySplit)
        If j >= (FlexGrid.Rows - FlexGrid.FixedRows) Then
            If AutoAddRow = False Then j = FlexGrid.Rows - FlexGrid.FixedRows - 1
            Me.Rows = Me.FixedRows + j + 1
        End If
        ' Values are written starting at the first data row, never into fixed rows.
        For i = 0 To j
            FlexGrid.TextMatrix(i + FlexGrid.FixedRows, FlexGrid.Cols - 1) = arrySplit(i)
        Next

        '编辑模式的处理
        If blnEditMode Then
            ' PropertyGrid must match FlexGrid's width so that each cell's settings sit at the
            ' same row and column.
            PropertyGrid.Cols = FlexGrid.Cols
            '追加区域
            ReDim Preserve blnArrayCol(0 To 3, 0 To FlexGrid.Cols - 1)

            '全部赋值为Context菜单设定时的值
            InitArray(blnArrayCol, 0, 0, FlexGrid.Cols - 1, blnAllCol.Edit.uOption, blnAllCol.Edit.Value)        '可编辑区域
            ' Rows 0 to 3 of blnArrayCol hold the edit, select-all, right-align and
            ' enter-moves-next flags. All columns are reset from the blnAllCol defaults, not only
            ' the new one.
            InitArray(blnArrayCol, 2, 0, FlexGrid.Cols - 1, blnAllCol.BerthRight.uOption, blnAllCol.BerthRight.Value)        '靠右
            InitArray(blnArrayCol, 3, 0, FlexGrid.Cols - 1, blnAllCol.EnterMoveNext.uOption, blnAllCol.EnterMoveNext.Value)     '回车向后移动
            InitArray(blnArrayCol, 1, 0, FlexGrid.Cols - 1, blnAllCol.SelectedAll.uOption, blnAllCol.SelectedAll.Value)      '内容全选        '必须编辑模式

            ' Only the new column's PropertyGrid cells are initialised, across every row.
            Call InitPropertyGrid(0, FlexGrid.Rows - 1, FlexGrid.Cols - 1, FlexGrid.Cols - 1)
        End If

        ' The index passed here is the column that was last before the append.
        Call SetColSign(FlexGrid.Cols - 2, False)

        RaiseScrollBarDisplay()
        '如果新加的行数大于固定行数，则高亮显示当前行
        If FlexGrid.Cols > FlexGrid.FixedCols Then
            FlexGrid.HighLight = mvarHighLight
        End If

        ' The count passed includes fixed columns.
        RaiseEvent ColsChanged(FlexGrid.Cols)
    End Sub


    ''' <summary>
    ''' 添加行
    ''' </summary>
    ''' <param name="Value">添加的值，不同的列用SplitChar分隔，为nothing的添加空行，不能省略参数，添加空行请用 addrow(string.empty)</param>
    ''' <param name="RowIndex">加在那一行，省略或-1加在最后一行，行序号从零开始（也就是说，第一行的序号为0）</param>
    ''' <param name="SplitChar">分隔符，默认为|，可以制定任何不想见得字符，如chr(1)</param>
    ''' <param name="AutoAddColumns">是否自动加列，需要时自动增加列</param>
    ''' <returns></returns>
    ''' <remarks>AddRow(string.empty)添加一个空行</remarks>
    Public Function AddRow(ByVal Value As String, Optional ByVal RowIndex As Long = -1, Optional ByVal SplitChar As String = "|", Optional ByVal AutoAddColumns As Boolean = False) As Boolean
        ' Returns False on any exception and True otherwise. Changes already made before the
        ' failure, such as a new column count, stay in place.
        Try

            ' FlexGrid.AddItem splits its text into cells at tab characters, so SplitChar is
            ' turned into tabs first, and splitting on tab then counts the cells AddItem will
            ' fill. For example, "x|y" becomes "x" tab "y". Any tab already present in Value also
            ' acts as a separator.
            Value = Replace(Value, SplitChar, vbTab)
            arrySplit = Split(Value, vbTab)


            ' Example: Cols 4, FixedCols 1, five parts (j=4). Without AutoAddColumns, j becomes 2
            ' and Cols stays 1+2+1=4, so the extra parts get no column. With AutoAddColumns, 4 >=
            ' 4 sets Cols to 5. With AutoAddColumns and j=3, neither branch runs, because the four
            ' existing columns already fit.
            Dim j As Integer = UBound(arrySplit)
            If j >= (FlexGrid.Cols - FlexGrid.FixedCols) And AutoAddColumns = False Then
                j = FlexGrid.Cols - FlexGrid.FixedCols - 1
                Me.Cols = Me.FixedCols + j + 1
            ElseIf j >= FlexGrid.Cols Then
                ' AddItem fills from column 0, fixed columns included, so j + 1 columns are needed.
                Me.Cols = j + 1
            End If

            ' RowIndex -1 appends at the bottom; any other value inserts at that index and pushes
            ' later rows down. PropertyGrid gets a matching blank row at the same place so row
            ' indexes stay aligned.
            If RowIndex = -1 Then
                FlexGrid.AddItem(Value)
                If blnEditMode Then PropertyGrid.AddItem("")
            Else
                FlexGrid.AddItem(Value, RowIndex)
                If blnEditMode Then PropertyGrid.AddItem("", RowIndex)
            End If
            '编辑模式的处理
            If blnEditMode Then
                '追加区域
                ReDim Preserve blnArrayRow(0 To 3, 0 To FlexGrid.Rows - 1)

                ' As with columns, every row's flags are reset from the blnAllRow defaults, not
                ' only the new row's.
                InitArray(blnArrayRow, 0, 0, FlexGrid.Rows - 1, blnAllRow.Edit.uOption, blnAllRow.Edit.Value)        '可编辑区域
                InitArray(blnArrayRow, 2, 0, FlexGrid.Rows - 1, blnAllRow.BerthRight.uOption, blnAllRow.BerthRight.Value)        '靠右
                InitArray(blnArrayRow, 3, 0, FlexGrid.Rows - 1, blnAllRow.EnterMoveNext.uOption, blnAllRow.EnterMoveNext.Value)     '回车向后移动
                InitArray(blnArrayRow, 1, 0, FlexGrid.Rows - 1, blnAllRow.SelectedAll.uOption, blnAllRow.SelectedAll.Value)      '内容全选

                ' Only the inserted row's PropertyGrid cells are initialised, across all columns.
                If RowIndex = -1 Then
                    Call InitPropertyGrid(FlexGrid.Rows - 1, FlexGrid.Rows - 1, 0, FlexGrid.Cols - 1)
                Else
                    Call InitPropertyGrid(RowIndex, RowIndex, 0, FlexGrid.Cols - 1)
                End If
            End If

            ' Passes the actual index of the new row: the last row when appending, otherwise
            ' RowIndex.
            Call SetRowSign(IIf(RowIndex = -1, FlexGrid.Rows - 1, RowIndex), False)
            ' The edit box is reloaded only when the cursor sits on the inserted index and the
            ' control is unlocked and active.
            If FlexGrid.Row = RowIndex And Not blnLocked AndAlso blnActiveControl Then SetPlayTextBox()
            RaiseScrollBarDisplay()
            '如果新加的行数大于固定行数，则高亮显示当前行
            If FlexGrid.Rows > FlexGrid.FixedRows Then
                FlexGrid.HighLight = mvarHighLight
            End If

            ' The count passed includes fixed rows.
            RaiseEvent RowsChanged(FlexGrid.Rows)


            '控件设计时，如果大于最大行数，人为设定就可以无限加行，代码恢复时自己会加入默认为最大行，这多余的了, 只能扣住不加行最大行在加行后才处理
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 备份网格。（目的是为了比较方便。）
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub BackUp()
        ' BackUp takes a snapshot that ReStore copies back later. Calling BackUp again replaces
        ' the previous snapshot.
        Dim intRow As Integer
        Dim intCol As Integer
        BackGrid.Rows = FlexGrid.Rows
        BackGrid.Cols = FlexGrid.Cols
        BackGrid.Row = FlexGrid.Row
        BackGrid.Col = FlexGrid.Col

        ' PropertyGrid is copied whether or not edit mode is on.
        BackPropertyGrid.Rows = PropertyGrid.Rows
        BackPropertyGrid.Cols = PropertyGrid.Cols

        ' Each grid is copied using its own size. Only text, size and cursor position are kept.
        For intRow = 0 To FlexGrid.Rows - 1
            For intCol = 0 To FlexGrid.Cols - 1
                BackGrid.TextMatrix(intRow, intCol) = FlexGrid.TextMatrix(intRow, intCol)
            Next
        Next
        For intRow = 0 To PropertyGrid.Rows - 1
            For intCol = 0 To PropertyGrid.Cols - 1
                BackPropertyGrid.TextMatrix(intRow, intCol) = PropertyGrid.TextMatrix(intRow, intCol)
            Next
        Next
    End Sub

    ''' <summary>
    ''' 清除内容
    ''' </summary>
    ''' <param name="RowIndex">所在行，默认为-1，清除全部内容，其小于0的大于总行数的参数均为清除所有行该列的内容</param>
    ''' <param name="ColIndex">所在列，默认为-1，清除全部内容，其小于0的大于总列数的参数均为清除所有列该行的内容</param>
    ''' <remarks></remarks>
    Public Sub Clear(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1)
        ' Scope depends on both arguments. (-1,-1) calls FlexGrid.Clear. (-1,2) blanks column 2 in
        ' data rows only, keeping its header. (3,-1) blanks row 3 in data columns only. (3,2)
        ' blanks one cell. A non-negative index at or beyond the grid size clears nothing.
        Dim i As Integer
        Dim j As Integer
        If RowIndex < 0 Then
            If ColIndex < 0 Then
                FlexGrid.Clear()
            Else
                If ColIndex < FlexGrid.Cols Then
                    For i = FlexGrid.FixedRows To FlexGrid.Rows - 1
                        FlexGrid.TextMatrix(i, ColIndex) = ""
                    Next
                End If
            End If
        Else
            If RowIndex < FlexGrid.Rows Then
                If ColIndex < 0 Then
                    '清除指定行所有列
                    For j = FlexGrid.FixedCols To FlexGrid.Cols - 1
                        FlexGrid.TextMatrix(RowIndex, j) = ""
                    Next
                Else
                    If ColIndex < FlexGrid.Cols Then
                        FlexGrid.TextMatrix(RowIndex, ColIndex) = ""
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 返回标题的高度，当需要计算某区域的高度时候用
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CaptionHeight() As Integer
        ' Both height helpers return the label's current Height, so a hidden or empty label still
        ' reports whatever height it has.
        Return lblCaption.Height
    End Function
    ''' <summary>
    ''' 返回注解的高度
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FootNoteHeight() As Integer
        Return lblFootNote.Height
    End Function

    ''' <summary>
    ''' 根据最大宽度和高度定义控件的高度和宽度
    ''' </summary>
    ''' <param name="maxWidth">最大宽度</param>
    ''' <param name="maxHeight">最大高度</param>
    ''' <remarks></remarks>
    Public Sub MaxWidthHeight(ByVal maxWidth As Long, ByVal maxHeight As Long)
        ' blnHaltRespond stays set while the control resizes. ReStore returns early while it is
        ' set, and it is cleared on both normal and error exits.
        blnHaltRespond = True
        Try
            Dim lngWidth As Long = 0
            Dim lngHeight As Long = 0

            ' A fixed allowance of 20 is added for a scrollbar's thickness when deciding whether
            ' the content plus one bar still fits.
            Dim lngBarWidth As Long = 20
            Dim lngBarHeight As Long = 20
            Dim i As Long
            '先算是否有纵滚动条
            For i = 0 To FlexGrid.Cols - 1
                lngWidth = lngWidth + ColWidth(i)
            Next

            For i = 0 To FlexGrid.Rows - 1
                lngHeight = lngHeight + RowHeight(i)
            Next

            ' Example: content 300 wide and 500 high, maximum 400 by 400. Height becomes 400;
            ' 300+20 fits, so Width is 320 (318 when flat) with a vertical bar only.
            If lngHeight > maxHeight Then
                Me.Height = maxHeight
                If (lngWidth + lngBarWidth) > maxWidth Then
                    Me.Width = maxWidth

                    FlexGrid.ScrollBars = ScrollBarsSettings.flexScrollBarBoth
                Else
                    Me.Width = lngWidth + lngBarWidth - IIf(blnFlatManner, 2, 0)
                    FlexGrid.ScrollBars = ScrollBarsSettings.flexScrollBarVertical
                End If
            Else
                ' In this band, the content fits in height alone but not with a horizontal bar
                ' added. Too wide gives the maximum size and both bars; otherwise the control
                ' wraps the content exactly, plus a 6-unit border unless flat.
                If (lngHeight + lngBarHeight) > maxHeight Then
                    If lngWidth > maxWidth Then
                        Me.Size = New System.Drawing.Size(maxWidth, maxHeight)
                        FlexGrid.ScrollBars = ScrollBarsSettings.flexScrollBarBoth
                    Else
                        Me.Height = lngHeight + IIf(blnFlatManner, 0, 6)
                        Me.Width = lngWidth + IIf(blnFlatManner, 0, 6)
                        FlexGrid.ScrollBars = ScrollBarsSettings.flexScrollBarNone
                    End If
                Else
                    ' Example: content 500 wide and 300 high, maximum 400 by 400. 300+20 fits,
                    ' width is too large, so Width is 400 and Height is 320 (318 when flat) with a
                    ' horizontal bar.
                    If lngWidth > maxWidth Then
                        Me.Width = maxWidth
                        Me.Height = lngHeight + lngBarHeight - IIf(blnFlatManner, 2, 0)
                        FlexGrid.ScrollBars = ScrollBarsSettings.flexScrollBarHorizontal
                    Else
                        Me.Width = lngWidth + IIf(blnFlatManner, 0, 6)
                        Me.Height = lngHeight + IIf(blnFlatManner, 0, 6)
                        FlexGrid.ScrollBars = ScrollBarsSettings.flexScrollBarNone
                    End If
                End If
            End If
        Catch
            ' On an exception, the size may be partly applied and the scrollbar setting left
            ' unchanged.
            blnHaltRespond = False
            Exit Sub
        End Try
        blnHaltRespond = False
    End Sub

    ''' <summary>
    ''' 删除列
    ''' </summary>
    ''' <param name="ColIndex">开始列</param>
    ''' <param name="EndCol">所删最后一列</param>
    ''' <remarks></remarks>
    Public Sub RemoveCol(ByVal ColIndex As Integer, Optional ByVal EndCol As Integer = -1)
        ' Any error jumps to L0 at the end, skipping the remaining steps, including the
        ' ColsChanged event.
        On Error GoTo L0
        '超出可使用列的范围，返回
        If ColIndex < FlexGrid.FixedCols Or ColIndex > FlexGrid.Cols - 1 Then Exit Sub

        '选择最后一列超出了范围，删除到结尾就可以了。
        If EndCol > FlexGrid.Cols - 1 Then EndCol = FlexGrid.Cols - 1

        '当结尾列小于开始列是说明要删除一个列，结尾就置为开始列
        If EndCol < ColIndex Then EndCol = ColIndex

        Dim i As Integer
        Dim j As Integer
        Dim li_StartCol As Integer

        ' ColIndex is already at least FixedCols here, so li_StartCol always ends up equal to
        ' ColIndex.
        If ColIndex <= FlexGrid.FixedCols Then
            li_StartCol = FlexGrid.FixedCols
        Else
            li_StartCol = ColIndex
        End If

        ' Columns are deleted by shifting text left one place per pass, once for each deleted
        ' column. Example: Cols 6, delete 2..3. Pass 1 copies 3→2, 4→3, 5→4; pass 2 copies 3→2,
        ' 4→3. The original columns 4 and 5 now sit at 2 and 3, and the column count then drops to
        ' 4. In edit mode, PropertyGrid is shifted in the same loop.
        For i = 1 To EndCol - li_StartCol + 1
            For j = li_StartCol + 1 To FlexGrid.Cols - i
                For k As Integer = 0 To FlexGrid.Rows - 1
                    FlexGrid.TextMatrix(k, j - 1) = FlexGrid.TextMatrix(k, j)
                    If blnEditMode Then
                        PropertyGrid.TextMatrix(k, j - 1) = PropertyGrid.TextMatrix(k, j)

                    End If
                Next
            Next j
        Next i

        ' At least one data column always remains. Example: FixedCols 1, Cols 3, delete 1..2 gives
        ' 3-2=1, which is not above 1, so Cols becomes 2.
        If FlexGrid.FixedCols < FlexGrid.Cols - 1 Then
            If FlexGrid.Cols - (EndCol - li_StartCol + 1) > FlexGrid.FixedCols Then
                FlexGrid.Cols = FlexGrid.Cols - (EndCol - li_StartCol + 1)
            Else
                FlexGrid.Cols = FlexGrid.FixedCols + 1
            End If
        End If


        ' When only one data column is left and the deletion began at the first data column, that
        ' column is blanked instead of removed. In edit mode, its edit flag is set and
        ' PropertyGrid column 1 is reinitialised for every row.
        If ColIndex <= FlexGrid.FixedCols And FlexGrid.Cols <= FlexGrid.FixedCols + 1 Then
            '保留有一列　必须有一列的情况下，处理内容为空。
            For j = 0 To FlexGrid.Rows - 1
                FlexGrid.TextMatrix(j, ColIndex) = ""
            Next
            If blnEditMode Then
                '编辑模式的情况
                blnArrayCol(0, ColIndex) = True
                Call InitPropertyGrid(0, FlexGrid.Rows - 1, 1, 1)
            End If
        End If

        ' PropertyGrid is narrowed to match FlexGrid after the shift, dropping its now-duplicated
        ' right-hand columns.
        If blnEditMode Then
            '编辑模式的处理
            PropertyGrid.Cols = FlexGrid.Cols
        End If

        Call SetColSign(ColIndex, False)

        If blnActiveControl Then SetPlayTextBox()

        RaiseScrollBarDisplay()
        ' Highlighting is turned off when there is no data column or no data row to highlight.
        FlexGrid.HighLight = IIf(FlexGrid.Cols > FlexGrid.FixedCols AndAlso FlexGrid.Rows > FlexGrid.FixedRows, mvarHighLight, HighLightSettings.flexHighlightNever)

        RaiseEvent ColsChanged(FlexGrid.Cols)
' L0 is the error exit target; it ends the method with nothing further done.
L0:
    End Sub
    ''' <summary>
    ''' 删除行
    ''' </summary>
    ''' <param name="RowIndex">从第几行开始删起</param>
    ''' <param name="EndRow">删到第几行为止，省略为-1时删除参数RowIndex所在的这一行</param>
    ''' <remarks></remarks>
    Public Sub RemoveRow(Optional ByVal RowIndex As Integer = -1, Optional ByVal EndRow As Integer = -1)
        Try
            ' A missing or out-of-range RowIndex means the current cursor row.
            If RowIndex < 0 OrElse RowIndex >= FlexGrid.Rows Then
                RowIndex = FlexGrid.Row
            End If

            ' EndRow of 0 or less, or beyond the last row, is adjusted first. If EndRow ends up
            ' below RowIndex, for example RemoveRow(3,1), the loop below runs zero times, but the
            ' markers and events after it still run.
            If EndRow <= 0 Then EndRow = RowIndex
            If EndRow > FlexGrid.Rows - 1 Then EndRow = FlexGrid.Rows - 1

            Dim r As Integer
            ' Rows are removed from the bottom up so the indexes still to be removed do not shift.
            For r = EndRow To RowIndex Step -1

                ' The last remaining data row is handled specially. In edit mode it is kept and
                ' blanked, its edit flag set and PropertyGrid row 1 reinitialised. Otherwise the
                ' grid drops to fixed rows only.
                If r = FlexGrid.FixedRows AndAlso (FlexGrid.Rows <= FlexGrid.FixedRows + 1) Then
                    '保留有一行　必须有一行的情况下，
                    '编辑模式的情况下处理内容为空。
                    If blnEditMode Then
                        blnArrayRow(0, r) = True
                        InitPropertyGrid(1, 1, 0, FlexGrid.Cols - 1)

                        For i As Integer = 0 To FlexGrid.Cols - 1
                            FlexGrid.TextMatrix(r, i) = ""
                        Next
                    Else
                        '非编辑模式的情况下，总行数有标题没有内容的时候不需要删除
                        FlexGrid.Rows = FlexGrid.FixedRows
                    End If
                Else
                    FlexGrid.RemoveItem(r)
                    ' The PropertyGrid row is removed in the same step to keep both grids aligned.
                    If blnEditMode Then PropertyGrid.RemoveItem(r)
                End If

            Next r

            '标题高亮问题
            Call SetRowSign(RowIndex, False)

            '是否有必要加载编辑框的内容
            If Not blnLocked AndAlso blnActiveControl Then SetPlayTextBox()

            RaiseScrollBarDisplay()

            If FlexGrid.Rows > FlexGrid.FixedRows Then
                FlexGrid.HighLight = mvarHighLight
            Else
                FlexGrid.HighLight = HighLightSettings.flexHighlightNever
            End If

            RaiseEvent RowsChanged(FlexGrid.Rows)

            ' RowChanged is raised when the cursor now sits on the removed index or has moved.
            ' intLastRow is first clamped into the data range. For example, Rows falling from 5 to
            ' 3 with intLastRow 4 reports 2 as the old row.
            If RowIndex = FlexGrid.Row OrElse intLastRow <> FlexGrid.Row Then
                If intLastRow < FlexGrid.FixedRows Then
                    intLastRow = FlexGrid.FixedRows
                ElseIf intLastRow > FlexGrid.Rows - 1 Then
                    intLastRow = FlexGrid.Rows - 1
                End If

                RaiseEvent RowChanged(intLastRow, FlexGrid.Row)

                intLastRow = FlexGrid.Row
            End If

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' 恢复到备份时状态。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ReStore()
        ' This acts as a re-entry guard: the call does nothing while blnHaltRespond is set, for
        ' example during MaxWidthHeight. It sets the flag itself while copying.
        If blnHaltRespond Then Exit Sub
        blnHaltRespond = True

        Dim intRow As Integer
        Dim intCol As Integer

        ' The size is set before the cursor and text are copied, so every TextMatrix index written
        ' below already exists.
        FlexGrid.Rows = BackGrid.Rows
        FlexGrid.Cols = BackGrid.Cols
        FlexGrid.Row = BackGrid.Row
        FlexGrid.Col = BackGrid.Col

        PropertyGrid.Rows = BackPropertyGrid.Rows
        PropertyGrid.Cols = BackPropertyGrid.Cols

        For intRow = 0 To BackGrid.Rows - 1
            For intCol = 0 To BackGrid.Cols - 1
                FlexGrid.TextMatrix(intRow, intCol) = BackGrid.TextMatrix(intRow, intCol)
            Next
        Next
        For intRow = 0 To BackPropertyGrid.Rows - 1
            For intCol = 0 To BackPropertyGrid.Cols - 1
                PropertyGrid.TextMatrix(intRow, intCol) = BackPropertyGrid.TextMatrix(intRow, intCol)
            Next
        Next

        blnHaltRespond = False
        ' The edit box is reloaded only after the flag is cleared, so it shows the restored text.
        If blnActiveControl Then SetPlayTextBox()


    End Sub

#Region "查询"
    ''' <summary>
    ''' 查得符合条件的行（符合列）。
    ''' </summary>
    ''' <param name="ColIndex">所比较的列</param>
    ''' <param name="Value">用于比较的内容</param>
    ''' <remarks></remarks>
    Public Function SelectRows(ByVal ColIndex As Integer, ByVal Value As String) As Integer()
        Try
            ' A column index outside the grid falls back to the cursor column.
            If ColIndex < 0 OrElse ColIndex >= FlexGrid.Cols Then
                ColIndex = FlexGrid.Col
            End If

            Dim intRow As Integer
            Dim arrRow() As Integer
            For intRow = FlexGrid.FixedRows To FlexGrid.Rows - 1
                ' Only data rows are searched, with a whole-text comparison using =. The result
                ' array grows by one for each match, in row order.
                If FlexGrid.TextMatrix(intRow, ColIndex) = Value Then

                    If arrRow Is Nothing Then
                        ReDim arrRow(0)
                    Else
                        ReDim Preserve arrRow(0 To UBound(arrRow) + 1)
                    End If
                    arrRow(UBound(arrRow)) = intRow
                End If
            Next
            ' Returns Nothing when no row matches, and also on any exception.
            Return arrRow
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' 查得符合条件的第一行。
    ''' </summary>
    ''' <param name="ColIndex">所比较的列</param>
    ''' <param name="Value">用于比较的内容</param>
    ''' <remarks></remarks>
    Public Function SelectRow(ByVal ColIndex As Integer, ByVal Value As String) As Integer
        ' Returns the first matching row, or -1 when there is none or the search failed.
        Dim arr() As Integer = SelectRows(ColIndex, Value)
        If arr Is Nothing Then
            Return -1
        Else
            Return arr(0)
        End If
    End Function

    ''' <summary>
    ''' 选择符合条件的列
    ''' </summary>
    <System.ComponentModel.Description("选择符合条件的列")> _
    Public Function SelectCols(ByVal RowIndex As Integer, ByVal Value As String) As Integer()
        Try
            ' An out-of-range row falls back to the cursor row. A fixed row such as 0 is allowed,
            ' so header text can be searched to find a column.
            If RowIndex < 0 OrElse RowIndex >= FlexGrid.Rows Then
                RowIndex = FlexGrid.Row
            End If

            Dim intCol As Integer
            Dim arrCol() As Integer
            ' Only data columns are searched; matches are collected left to right, and Nothing is
            ' returned when there is none.
            For intCol = FlexGrid.FixedCols To FlexGrid.Cols - 1
                If FlexGrid.TextMatrix(RowIndex, intCol) = Value Then

                    If arrCol Is Nothing Then
                        ReDim arrCol(0)
                    Else
                        ReDim Preserve arrCol(0 To UBound(arrCol) + 1)
                    End If
                    arrCol(UBound(arrCol)) = intCol
                End If
            Next
            Return arrCol
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns the first matching column, or -1 when there is none or the search failed.
    ''' </summary>
    Public Function SelectCol(ByVal RowIndex As Integer, ByVal Value As String) As Integer
        Dim arr() As Integer = SelectCols(RowIndex, Value)
        If arr Is Nothing Then
            Return -1
        Else
            Return arr(0)
        End If
    End Function

#End Region


#Region "编辑框的相关属性和事件"

    <System.ComponentModel.Browsable(False)> _
    Public Property SelectionStart() As Integer
        Get
            ' While the edit box is hidden, the getter returns 1 and the setter does nothing; the
            ' selection members below follow the same pattern, with SelectionLength 0 and
            ' SelectedText empty.
            If txtEdit.Visible Then
                Return txtEdit.SelectionStart
            Else
                Return 1
            End If
        End Get
        Set(ByVal value As Integer)
            If txtEdit.Visible Then
                txtEdit.SelectionStart = value
            End If
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public Property SelectionLength() As Integer
        Get
            If txtEdit.Visible Then
                Return txtEdit.SelectionLength
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            If txtEdit.Visible Then
                txtEdit.SelectionLength = value
            End If
        End Set
    End Property
    Public ReadOnly Property SelectedText() As String
        Get
            If txtEdit.Visible Then
                Return txtEdit.SelectedText
            Else
                Return ""
            End If
        End Get
    End Property

    Public Sub SelectAll()
        ' Does nothing while the edit box is hidden.
        If txtEdit.Visible Then txtEdit.SelectAll()
    End Sub

#End Region

#Region "其他通用方法"
    ''' <summary>
    ''' 返回列名称所对应的索引 索引, 如果为0 说明没有此列。
    ''' </summary> 
    ''' <param name="ColName">列名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ToCol(ByVal ColName As String) As Integer
        ' Static locals keep the last name asked for and its result between calls on this
        ' instance.
        Static ColInfo As String = ""
        Static SelectCol As Integer = -1

        Try
            ' An empty name returns the previous lookup's result, or -1 if there was none.
            If ColName = "" Then
                If SelectCol < 0 Then
                    Return -1
                Else
                    Return SelectCol
                End If
            End If

            ' A repeated name whose cached index still holds that name returns without searching.
            ' Otherwise it searches again.
            If ColName = ColInfo Then
                ' The cached index is reused only if it is still inside arryColName and the entry
                ' there still equals the name, ignoring case; otherwise the full search runs.
                If SelectCol < 0 OrElse arryColName Is Nothing OrElse SelectCol > UBound(arryColName) OrElse UCase(arryColName(SelectCol)) <> UCase(ColName) Then
                Else
                    Return SelectCol
                End If
            End If
            ColInfo = ColName

            '窗体每个列的名称
            If arryColName Is Nothing Then ReDim Preserve arryColName(0 To FlexGrid.Cols - 1)

            '查找是否有该列
            '因为能用此函数的话IE中已经 arryColName 已经初始化列信息的
            Dim i As Integer
            ' Names are compared ignoring case, and the first match wins. Example: arryColName
            ' {"ID","Name"} with ToCol("name") returns 1. If arryColName was just created above,
            ' its entries hold no names, so the result is -1.
            For i = 0 To UBound(arryColName)
                '字段存在，返回结果
                If UCase(arryColName(i)) = UCase(ColName) Then
                    SelectCol = i
                    Return SelectCol
                End If
            Next i
            '遍历执行到此行，说明无该名称的列
            SelectCol = -1
            Return SelectCol
        Catch
            ' Any exception also resets the cached index to -1.
            SelectCol = -1
            Return SelectCol
        End Try

    End Function

    ''' <summary>
    ''' 求和
    ''' </summary>
    ''' <param name="RowColIndex">求那一列的和？省略将用光标所在列</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SumValue(ByVal RowColIndex As Integer, Optional ByVal RowCol As EditGrid.RowCol = EditGrid.RowCol.Row, Optional ByVal SumScope As EditGrid.SumType = EditGrid.SumType.All) As Double
        '默认在列方向，所有数进行求和
        Try
            ' RowCol.Row adds values down one column and RowCol.Col adds values across one row.
            ' Val reads the leading number of each cell, so "12abc" counts as 12 and blank or text
            ' cells count as 0.
            Dim dblSumValue As Double = 0

            Dim i As Integer
            If RowCol = EditGrid.RowCol.Row Then
                '求列的和
                If RowColIndex < 0 OrElse RowColIndex >= FlexGrid.Cols Then RowColIndex = FlexGrid.ColSel
                ' An out-of-range column index falls back to ColSel.
                Select Case SumScope
                    Case EditGrid.SumType.All
                        For i = FlexGrid.FixedRows To FlexGrid.Rows - 1
                            dblSumValue = dblSumValue + Val(FlexGrid.TextMatrix(i, RowColIndex))
                        Next
                    Case EditGrid.SumType.SelChanged
                        '改成用 ColSel,RowSel
                        Dim J As Integer
                        Dim K As Integer

                        '用CurrentCursorRow 还是 FlexGrid.Row 原因是，当加行时 Textmatrix 未刷新但是 FlexGrid.Row 先改变
                        '的问题,类载加新的时候有的加载了旧值(右下角最后被负值)
                        J = IIf(FlexGrid.Row <= FlexGrid.RowSel, 1, -1)
                        ' SelChanged adds from the cursor row to RowSel in either direction.
                        ' Example: Row 5 and RowSel 2 give a step of -1 and add rows 5, 4, 3 and
                        ' 2.
                        For K = FlexGrid.Row To FlexGrid.RowSel Step J
                            dblSumValue = dblSumValue + Val(FlexGrid.TextMatrix(K, RowColIndex))
                        Next K
                End Select

                Return dblSumValue
            ElseIf RowCol = EditGrid.RowCol.Col Then
                '求行的和
                If RowColIndex < 0 OrElse RowColIndex >= FlexGrid.Rows Then RowColIndex = FlexGrid.RowSel
                ' An out-of-range row index falls back to RowSel.
                Select Case SumScope
                    Case EditGrid.SumType.All
                        For i = FlexGrid.FixedCols To FlexGrid.Cols - 1
                            dblSumValue = dblSumValue + Val(FlexGrid.TextMatrix(RowColIndex, i))
                        Next
                    Case EditGrid.SumType.SelChanged
                        '改成用 ColSel,RowSel

                        Dim J As Integer, k As Integer

                        '用CurrentCursorRow 还是 FlexGrid.Row 原因是，当加行时 Textmatrix 未刷新但是 FlexGrid.Row 先改变
                        '的问题,类载加新的时候有的加载了旧值(右下角最后被负值)
                        J = IIf(FlexGrid.Col <= FlexGrid.ColSel, 1, -1)
                        ' The same either-direction walk runs from Col to ColSel along the chosen
                        ' row.
                        For k = FlexGrid.Col To FlexGrid.ColSel Step J
                            dblSumValue = dblSumValue + Val(FlexGrid.TextMatrix(RowColIndex, k))
                        Next k
                End Select

                Return dblSumValue
            Else
                '这种情况实际不可能出现的，防止编译警告.
                Return 0
            End If
        Catch ex As Exception
            ' An exception returns 0, the same value as an empty or all-text sum.
            Return 0
        End Try
    End Function


#End Region

#End Region
End Class
