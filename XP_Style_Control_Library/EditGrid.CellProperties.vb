' Per-cell and per-column properties for a grid control built on an MSFlexGrid (FlexGrid). A text
' box overlay (txtEdit) sits on the grid, and a parallel PropertyGrid holds per-cell edit flags.
' Most cell accessors aim at a cell by making it FlexGrid's current Row/Col, read or write the
' current-cell property, and then move back. During that move they turn off redraw and scroll bars
' and raise blnHaltRespond and IsInsideRowColChanged. A Finally block resets the scroll bars to
' mScrollBar and redraw to blnReDraw, then clears both flags. Cols and ColCaption keep column
' arrays, header text and column names in step whenever the column count changes.
Imports MSFlexGridLib

Partial Public Class EditGrid

    Inherits System.Windows.Forms.UserControl

    Private n As Integer

    '-> 2.0
    Public Property CellBackColor(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Color
        Get
            ' A negative index in either position returns the current cell's color without moving.
            ' Exit Property still runs the Finally block, so scroll bars and redraw are reset to
            ' mScrollBar and blnReDraw even on this short path.
            Try
                ' Both flags are raised before Row/Col move, so members that check them treat the
                ' moves as internal. CellText returns Nothing while IsInsideRowColChanged is set,
                ' and the CellEdit setter ignores writes while blnHaltRespond is set.
                blnHaltRespond = True
                IsInsideRowColChanged = True '-> 2.0
                If RowIndex < 0 OrElse ColIndex < 0 Then CellBackColor = FlexGrid.CellBackColor : Exit Property
                FlexGrid.Redraw = False : FlexGrid.ScrollBars = 0
                ' The caller's position is saved so the probe can put it back before
                ' SetSelectionMode runs.
                Dim intRowIndex As Integer = FlexGrid.Row
                Dim intColIndex As Integer = FlexGrid.Col
                FlexGrid.Row = RowIndex
                FlexGrid.Col = ColIndex
                CellBackColor = FlexGrid.CellBackColor
                FlexGrid.Row = intRowIndex
                FlexGrid.Col = intColIndex
                SetSelectionMode()
            Catch
            Finally
                ' Scroll bars and redraw are restored from the stored fields, not from what they
                ' were on entry.
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False '-> 2.0
                blnHaltRespond = False
            End Try

        End Get
        Set(ByVal Value As Color)
            blnHaltRespond = True '禁止"CellChanged"动作
            IsInsideRowColChanged = True
            Try
                ' Errors land in the empty Catch. The Finally block still restores scroll bars,
                ' redraw and both flags.
                Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col
                Dim intMaxRow As Integer, intMinRow As Integer
                Dim intMaxCol As Integer, intMinCol As Integer
                ' A negative index covers every non-fixed row or column. With Rows=10 and
                ' FixedRows=1, RowIndex=-1 gives rows 1 to 9, and RowIndex=3 gives row 3 only. So
                ' both indices paint one cell, one negative paints a whole row or column, and both
                ' negative paint the whole non-fixed area.
                If RowIndex < 0 Then
                    intMinRow = FlexGrid.FixedRows
                    intMaxRow = FlexGrid.Rows - 1
                Else
                    intMinRow = RowIndex
                    intMaxRow = RowIndex
                End If
                If ColIndex < 0 Then
                    intMinCol = FlexGrid.FixedCols
                    intMaxCol = FlexGrid.Cols - 1
                Else
                    intMinCol = ColIndex
                    intMaxCol = ColIndex
                End If
                '++++++++++++++
                FlexGrid.Redraw = False
                ' Redraw and scroll bars stay off while the current cell walks the range, so the
                ' grid neither repaints nor scrolls for each cell.
                FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏

                Dim intRow As Integer, intCol As Integer
                ' CellBackColor applies to the current cell, so each target cell is made current
                ' in turn before the color is written.
                For intRow = intMinRow To intMaxRow
                    For intCol = intMinCol To intMaxCol
                        FlexGrid.Row = intRow
                        FlexGrid.Col = intCol
                        FlexGrid.CellBackColor = Value
                    Next
                Next
                ' The original position is put back before SetSelectionMode, so the selection is
                ' rebuilt around the user's cell rather than the last painted one.
                FlexGrid.Row = intRowOld  '恢复原位置
                FlexGrid.Col = intColOld
                SetSelectionMode()
            Catch
            Finally
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Paints one cell by making it current. It leaves the current cell there and does not touch
    ''' redraw, scroll bars or the flags. Errors are ignored.
    ''' </summary>
    Private Sub SetFlexgridBackColor(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal BackColor As Color)
        Try
            FlexGrid.Row = RowIndex
            FlexGrid.Col = ColIndex
            FlexGrid.CellBackColor = BackColor
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same save, move, read or write, and restore pattern as CellBackColor, with
    ''' negative indices meaning the current cell on read and a whole range on write.
    ''' </summary>
    Property CellForeColor(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Color
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            ' Nothing for the Color structure is Color.Empty, so any failure inside Try returns an
            ' empty color.
            CellForeColor = Nothing
            Try
                blnHaltRespond = True   '禁止"CellChanged"动作
                IsInsideRowColChanged = True
                ' A negative index reads the current cell directly. Unlike CellBackColor, this
                ' path leaves redraw alone until the Finally block resets it.
                If RowIndex < 0 OrElse ColIndex < 0 Then
                    CellForeColor = FlexGrid.CellForeColor
                Else
                    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    FlexGrid.Redraw = False
                    FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏

                    ' The caller's position is saved here and restored before SetSelectionMode.
                    Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col
                    FlexGrid.Row = RowIndex
                    FlexGrid.Col = ColIndex
                    CellForeColor = FlexGrid.CellForeColor
                    FlexGrid.Row = intRowOld  '恢复原位置
                    FlexGrid.Col = intColOld
                    SetSelectionMode()
                End If
            Catch
            Finally
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Get
        Set(ByVal Value As Color)
            '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
            blnHaltRespond = True '禁止"CellChanged"动作
            IsInsideRowColChanged = True
            Try
                Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col

                Dim intMaxRow As Integer, intMinRow As Integer
                Dim intMaxCol As Integer, intMinCol As Integer
                ' The same range rule applies as in CellBackColor: negative means all non-fixed
                ' rows or columns, otherwise the single index.
                If RowIndex < 0 Then
                    intMinRow = FlexGrid.FixedRows
                    intMaxRow = FlexGrid.Rows - 1
                Else
                    intMinRow = RowIndex
                    intMaxRow = RowIndex
                End If
                If ColIndex < 0 Then
                    intMinCol = FlexGrid.FixedCols
                    intMaxCol = FlexGrid.Cols - 1
                Else
                    intMinCol = ColIndex
                    intMaxCol = ColIndex
                End If

                '++++++++++++++
                FlexGrid.Redraw = False
                ' Redraw and scroll bars are off for the whole loop, and the Finally block
                ' restores both.
                FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏
                Dim intRow As Integer, intCol As Integer
                For intRow = intMinRow To intMaxRow
                    For intCol = intMinCol To intMaxCol
                        FlexGrid.Row = intRow
                        FlexGrid.Col = intCol
                        FlexGrid.CellForeColor = Value
                    Next
                Next

                FlexGrid.Row = intRowOld  '恢复原位置
                FlexGrid.Col = intColOld
                SetSelectionMode()
            Catch
            Finally
                FlexGrid.Redraw = blnReDraw
                FlexGrid.ScrollBars = mScrollBar
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Set
    End Property


    ''' <summary>
    ''' The edit flag of a cell lives in PropertyGrid's text for that cell, split by SplitString.
    ''' Slot 0 of blnArrayCol/blnArrayRow holds per-column and per-row edit settings.
    ''' </summary>
    Property CellEdit(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Boolean
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try
                ' Outside edit mode the getter exits and returns False. Out-of-range indices fall
                ' back to the current row or column.
                If blnEditMode = False Then Exit Property
                If RowIndex < 0 OrElse RowIndex >= FlexGrid.Rows Then RowIndex = FlexGrid.Row
                If ColIndex < 0 OrElse ColIndex >= FlexGrid.Cols Then ColIndex = FlexGrid.Col
                ' arrySplit is a shared field that Cols also overwrites. Field 0 of the split
                ' PropertyGrid text is passed to CBln, and that result is returned.
                arrySplit = Split(PropertyGrid.get_TextMatrix(RowIndex, ColIndex), SplitString)
                Return CBln(arrySplit(0))
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
            Try
                ' Writes are dropped outside edit mode and while blnHaltRespond is set. So a
                ' CellEdit write made during a color or geometry probe has no effect.
                If blnEditMode = False Then Exit Property
                If blnHaltRespond = True Then Exit Property
                ' Only upper bounds are checked here. The thrown message ends in the empty Catch,
                ' so the setter simply stops.
                If RowIndex > FlexGrid.Rows - 1 Then
                    Throw New Exception("设置的当前『行(" & RowIndex.ToString & ")』超越表格的『最大行』范围！")
                End If
                If ColIndex > FlexGrid.Cols - 1 Then
                    Throw New Exception("设置的当前『列(" & ColIndex.ToString & ")』超越表格的『最大列』范围！")
                End If
                ' With both indices negative, every column and row entry and both "all" options
                ' take Value. With only the row negative, just that column's entry is set and the
                ' global options are cleared. Either way, CellEdit_SetCol is then called for each
                ' row with ColIndex as given, which may be -1.
                If RowIndex < 0 Then
                    '************************************************
                    If ColIndex < 0 Then
                        Dim intRow As Integer, intCol As Integer
                        '保持行和列的同步
                        For intCol = 0 To FlexGrid.Cols - 1
                            ' Slot 0 of the first dimension is the edit setting. Cols fills slots
                            ' 0 to 3 from Edit, SelectedAll, BerthRight and EnterMoveNext.
                            blnArrayCol(0, intCol) = Value
                        Next
                        For intRow = 0 To FlexGrid.Rows - 1
                            blnArrayRow(0, intRow) = Value
                        Next
                        '一、行全选
                        blnAllRow.Edit.uOption = True
                        '二、列全选
                        blnAllCol.Edit.uOption = True
                        blnAllRow.Edit.Value = Value
                        blnAllCol.Edit.Value = Value
                    Else
                        blnArrayCol(0, ColIndex) = Value
                        '一、行全局设置
                        blnAllRow.Edit.uOption = False
                        '二、列全局设置
                        blnAllCol.Edit.uOption = False
                    End If
                    '************************************************
                    Dim intRow2 As Integer
                    For intRow2 = 0 To FlexGrid.Rows - 1
                        CellEdit_SetCol(intRow2, ColIndex, Value)
                    Next
                Else
                    '一、行全局设置
                    blnAllRow.Edit.uOption = False
                    '二、列全局设置
                    blnAllCol.Edit.uOption = False
                    ' A specific row with a negative column records the whole-row setting. A
                    ' specific cell records only through CellEdit_SetCol.
                    If ColIndex < 0 Then
                        blnArrayRow(0, RowIndex) = Value
                    End If
                    '*******************************************************************
                    CellEdit_SetCol(RowIndex, ColIndex, Value)
                    '*******************************************************************
                End If
                ' The overlay box is refreshed only while the control is active.
                If blnActiveControl = True Then Call SetPlayTextBox()
            Catch
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The getter returns Nothing if reading the grid font fails.
    ''' </summary>
    Public Property CellFont() As System.Drawing.Font
    '注意：TextBox与MSFlexGrid的分离
        Get
            Try
                Return (FlexGrid.Font)
            Catch ex As Exception
            End Try
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Try
                ' Grid and overlay get the same font, so edited text matches the cell. The overlay
                ' is then hidden.
                FlexGrid.Font = Value
                txtEdit.Font = Value
                txtEdit.Visible = False
            Catch ex As Exception
            End Try
        End Set
    End Property


    ReadOnly Property CellBottom(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Long
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try
                ' Out-of-range or negative indices fall back to the current cell before the probe
                ' moves.
                IsInsideRowColChanged = True
                If RowIndex < 0 OrElse RowIndex > FlexGrid.Rows - 1 Then RowIndex = FlexGrid.Row
                If ColIndex < 0 OrElse ColIndex > FlexGrid.Cols - 1 Then ColIndex = FlexGrid.Col

                blnHaltRespond = True   '禁止"CellChanged"动作
                FlexGrid.Redraw = False
                FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏
                Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col
                FlexGrid.Row = RowIndex
                FlexGrid.Col = ColIndex
                ' FlexGrid.Top is added as is, while the cell offset and row height are divided by
                ' 15. With Top=20, CellTop=300 and RowHeight=240, the result is 20 + 540/15 = 56.
                ' The Double result is converted to Long on assignment.
                CellBottom = FlexGrid.Top + (FlexGrid.CellTop + FlexGrid.get_RowHeight(FlexGrid.Row)) / 15
                FlexGrid.Row = intRowOld  '恢复原位置
                FlexGrid.Col = intColOld
            Catch
            Finally
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Get
    End Property

    ReadOnly Property CellLeft(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Long
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try
                ' Indices are clamped to the current cell the same way as in CellBottom.
                If RowIndex < 0 OrElse RowIndex > FlexGrid.Rows - 1 Then RowIndex = FlexGrid.Row
                If ColIndex < 0 OrElse ColIndex > FlexGrid.Cols - 1 Then ColIndex = FlexGrid.Col

                blnHaltRespond = True   '禁止"CellChanged"动作
                IsInsideRowColChanged = True
                FlexGrid.Redraw = False
                FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏
                Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col
                FlexGrid.Row = RowIndex
                FlexGrid.Col = ColIndex
                ' Unlike CellTop and CellBottom, no FlexGrid position is added. A CellLeft of 1500
                ' gives 100.
                CellLeft = FlexGrid.CellLeft / 15
                FlexGrid.Row = intRowOld  '恢复原位置
                FlexGrid.Col = intColOld
            Catch

            Finally
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Get
    End Property

    Property CellText(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As String
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try
                ' While another member is moving the current cell, the getter returns Nothing
                ' instead of reading a cell that is only temporarily current.
                If IsInsideRowColChanged = True Then Exit Try
                ' A negative or out-of-range index falls back to the current column or row, so
                ' CellText() with no arguments reads the current cell.
                If ColIndex < 0 OrElse ColIndex > FlexGrid.Cols - 1 Then ColIndex = FlexGrid.Col
                If RowIndex < 0 OrElse RowIndex > FlexGrid.Rows - 1 Then RowIndex = FlexGrid.Row
                CellText = FlexGrid.get_TextMatrix(RowIndex, ColIndex)
            Catch
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                ' Writes are ignored during internal Row/Col moves.
                If IsInsideRowColChanged = True Then Exit Property
                If ColIndex < 0 OrElse ColIndex > FlexGrid.Cols - 1 Then ColIndex = FlexGrid.Col
                If RowIndex < 0 OrElse RowIndex > FlexGrid.Rows - 1 Then RowIndex = FlexGrid.Row
                FlexGrid.set_TextMatrix(RowIndex, ColIndex, Value)
                ' If the overlay is showing and the written cell is the current one, its text is
                ' synced so the visible editor does not show stale text.
                If txtEdit.Visible = True Then
                    If RowIndex = FlexGrid.Row AndAlso ColIndex = FlexGrid.Col Then
                        txtEdit.Text = Value
                    End If
                End If
                ' LastCellText is the last value written through this setter, not per cell.
                ' Writing "A" to (1,1) and then "A" to (2,2) raises CellTextChanged only once.
                If LastCellText <> Value Then
                    LastCellText = Value
                    RaiseEvent CellTextChanged(RowIndex, ColIndex, RaiseObject.Other)
                End If
            Catch
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Looks up the column index with ToCol, leaves the row out so the current row is used, and
    ''' delegates to the indexed CellText.
    ''' </summary>
    Property CellText(ByVal ColName As String) As String
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            CellText = Me.CellText(, ToCol(ColName))
        End Get
        Set(ByVal Value As String)
            Me.CellText(, ToCol(ColName)) = Value
        End Set
    End Property
    ReadOnly Property CellTop(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Long
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try
                If RowIndex < 0 OrElse RowIndex > FlexGrid.Rows - 1 Then RowIndex = FlexGrid.Row
                If ColIndex < 0 OrElse ColIndex > FlexGrid.Cols - 1 Then ColIndex = FlexGrid.Col
                blnHaltRespond = True   '禁止"CellChanged"动作
                IsInsideRowColChanged = True
                FlexGrid.Redraw = False
                FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏
                Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col
                FlexGrid.Row = RowIndex
                FlexGrid.Col = ColIndex
                ' With Top=20 and CellTop=300, the result is 20 + 300/15 = 40.
                CellTop = FlexGrid.Top + FlexGrid.CellTop / 15
                FlexGrid.Row = intRowOld  '恢复原位置
                FlexGrid.Col = intColOld
            Catch
            Finally
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Get
    End Property
    ReadOnly Property CellRight(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Long
        '运行时的属性Get/Let过程，可改变实例特定的Get/Let过程
        Get
            Try
                If RowIndex < 0 OrElse RowIndex > FlexGrid.Rows - 1 Then RowIndex = FlexGrid.Row
                If ColIndex < 0 OrElse ColIndex > FlexGrid.Cols - 1 Then ColIndex = FlexGrid.Col

                IsInsideRowColChanged = True
                blnHaltRespond = True   '禁止"CellChanged"动作
                FlexGrid.Redraw = False
                FlexGrid.ScrollBars = MSFlexGridLib.ScrollBarsSettings.flexScrollBarNone '0 '去掉滚动栏
                Dim intRowOld As Integer = FlexGrid.Row, intColOld As Integer = FlexGrid.Col
                FlexGrid.Row = RowIndex
                FlexGrid.Col = ColIndex
                ' Col is the target column at this point, so its width is used. With CellLeft=1500
                ' and ColWidth=900, the result is 2400/15 = 160. No grid offset is added.
                CellRight = (FlexGrid.CellLeft + FlexGrid.get_ColWidth(FlexGrid.Col)) / 15
                FlexGrid.Row = intRowOld  '恢复原位置
                FlexGrid.Col = intColOld
            Catch

            Finally
                FlexGrid.ScrollBars = mScrollBar
                FlexGrid.Redraw = blnReDraw
                IsInsideRowColChanged = False
                blnHaltRespond = False '允许"CellChanged"动作
            End Try
        End Get
    End Property


    Property Alignment(Optional ByVal Column As Integer = -1) As TypeAlignment
        Get
            Try
                ' The default Column of -1 makes the getter throw into the empty Catch, which
                ' returns the TypeAlignment value for 0.
                If Column < 0 Or Column >= FlexGrid.Cols Then Throw New Exception("设置的列位(" & Column.ToString & ")超越表格的列界限！")
                Alignment = CType(FlexGrid.get_ColAlignment(Column), TypeAlignment)
            Catch
            End Try

        End Get
        Set(ByVal Value As TypeAlignment)
            Try
                ' A column inside the grid gets Value alone. Any other index, including -1,
                ' applies it to every column, fixed ones included.
                If Column >= 0 And Column < FlexGrid.Cols Then
                    FlexGrid.set_ColAlignment(Column, Value)
                Else
                    Dim i As Integer
                    For i = 0 To FlexGrid.Cols - 1
                        FlexGrid.set_ColAlignment(i, Value)
                    Next i
                End If
            Catch
            End Try
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Property Col() As Integer
        Get
            Try
                Col = FlexGrid.Col
            Catch
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                ' The equality test runs before clamping. Otherwise the value is limited to
                ' FixedCols through Cols-1. With FixedCols=1 and Cols=5, 0 becomes 1 and 9 becomes
                ' 4.
                If FlexGrid.Col = Value Then Exit Property
                If Value < FlexGrid.FixedCols Then Value = FlexGrid.FixedCols
                If Value > FlexGrid.Cols - 1 Then Value = FlexGrid.Cols - 1
                FlexGrid.Col = Value
            Catch
            End Try
        End Set
    End Property

    <System.ComponentModel.Description("表格的列标题")> Property ColCaption() As String
        Get
            ColCaption = mvarColCaption
        End Get
        Set(ByVal Value As String)
            Try
                ' The caption is kept whole and written to row 0 through RowText with "|" as
                ' separator.
                mvarColCaption = Value
                RowText(0, "|") = Value
                '****************************************************
                ' ColCaption 与 ColNameString 必须一致
                '****************************************************
                If mvarColCaption <> "" AndAlso mvarColNameString <> Value Then ColNameString = mvarColCaption

            Catch
            End Try
        End Set
    End Property

    Property Cols() As Integer
        Get
            Try
                Cols = FlexGrid.Cols
            Catch
            End Try
        End Get
        Set(ByVal Value As Integer)
            ' Every error here, including the Throw below, jumps to L1. L1 shows a message and
            ' skips the remaining steps.
            On Error GoTo L1
            If FlexGrid.Cols = Value Then Exit Property
            If Value <= 0 Then Throw New Exception("表格的总列数不能为0，您可以设置表格的Visible=False使表格隐藏！")
            txtEdit.Visible = False
            Dim reDimCol As Integer = FlexGrid.Cols
            ' PropertyGrid and blnArrayCol are resized before FlexGrid.Cols changes. InitArray and
            ' InitPropertyGrid therefore receive the old count (reDimCol, FlexGrid.Cols) and the
            ' new last index Value-1, with each slot's "all columns" option and value.
            If blnEditMode = True Then
                PropertyGrid.Cols = Value
                ' ReDim Preserve may only change the last dimension, so slots 0 to 3 stay fixed
                ' and the column dimension grows or shrinks.
                ReDim Preserve blnArrayCol(3, Value - 1)
                InitArray(blnArrayCol, 0, reDimCol, Value - 1, blnAllCol.Edit.uOption, blnAllCol.Edit.Value)
                InitArray(blnArrayCol, 2, reDimCol, Value - 1, blnAllCol.BerthRight.uOption, blnAllCol.BerthRight.Value)
                InitArray(blnArrayCol, 3, reDimCol, Value - 1, blnAllCol.EnterMoveNext.uOption, blnAllCol.EnterMoveNext.Value)
                InitArray(blnArrayCol, 1, reDimCol, Value - 1, blnAllCol.SelectedAll.uOption, blnAllCol.SelectedAll.Value)

                InitPropertyGrid(0, FlexGrid.Rows - 1, FlexGrid.Cols, Value - 1)
            End If

            FlexGrid.Cols = Value
            ReDim Preserve arryColName(FlexGrid.Cols - 1)

            ' On shrinking, reDimCol is lowered to the new count so SetColSign starts there. Going
            ' from 8 to 5 columns sets reDimCol to 5.
            If reDimCol > Value Then
                reDimCol = Value
                If blnActiveControl = True Then
                    blnRowsColsChanged = True
                    SetPlayTextBox()
                    blnRowsColsChanged = False
                End If
            ElseIf Value > reDimCol Then
                ' On growing, only empty header cells of the new columns take caption pieces, and
                ' the loop stops when pieces run out. With ColCaption "A|B|C|D" and growth from 2
                ' to 5, columns 2 and 3 get C and D, and column 4 stops the loop since 4 > UBound
                ' 3.
                ReDim Preserve arryColName(FlexGrid.Cols - 1)
                Dim i As Integer
                If Trim(ColCaption) <> "" Then
                    Dim intRowTitle As Integer
                    intRowTitle = 0 '与 ColCaption 写入的第0行一致
                    arrySplit = Split(ColCaption, "|")
                    '新扩充的列标题
                    For i = reDimCol To Value - 1
                        If FlexGrid.get_TextMatrix(intRowTitle, i) = "" Then
                            If i > UBound(arrySplit) Then Exit For
                            FlexGrid.set_TextMatrix(intRowTitle, i, arrySplit(i))
                            arryColName(i) = arrySplit(i)
                        End If
                    Next
                End If
                ' New columns take widths from ColumnWidth_Design. Blank or missing pieces get 60,
                ' and a non-numeric piece gives Val's 0.
                If Trim(ColumnWidth_Design) <> "" Then
                    arrySplit = Split(ColumnWidth_Design, "|")
                    For i = reDimCol To Value - 1
                        If i <= UBound(arrySplit) Then
                            If arrySplit(i) = "" Then
                                ColWidth(i) = 60
                            Else
                                ColWidth(i) = Val(arrySplit(i))
                            End If
                        Else
                            ColWidth(i) = 60
                        End If
                    Next
                End If
            End If
            ' blnRstFillGridTitle is raised only around SetColSign, which receives the first
            ' column still needing a title pass.
            blnRstFillGridTitle = True
            SetColSign(reDimCol, False)
            blnRstFillGridTitle = False

            RaiseScrollBarDisplay() '20080818补加：设置滚动栏
            RaiseEvent ColsChanged(FlexGrid.Cols)
            ' Highlighting uses mvarHighLight only when at least one non-fixed row and one
            ' non-fixed column exist. Otherwise it is set to never.
            FlexGrid.HighLight = IIf(FlexGrid.Cols > FlexGrid.FixedCols And FlexGrid.Rows > FlexGrid.FixedRows, mvarHighLight, MSFlexGridLib.HighLightSettings.flexHighlightNever)

            SetSelectionMode() '//单格或行模式
            Exit Property
' Error exit: the message box shows the requested Value, and Err.Description goes to the console.
' Later steps such as ColsChanged do not run.
L1:
            MsgBox("Property Let Cols Error！" & vbCrLf & vbCrLf & _
            "       Parameter: value =" & Value, MsgBoxStyle.Critical, "AldeniaGrid Control")
            Console.WriteLine(Err.Description)
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> Property ColSel() As Integer
        Get
            Try
                ColSel = FlexGrid.ColSel
            Catch ex As Exception
            End Try
        End Get
        Set(ByVal Value As Integer)
            Try
                ' Only the lower bound is clamped, to FixedCols. A value past the last column is
                ' left to FlexGrid, and any error is ignored.
                If Value < FlexGrid.FixedCols Then Value = FlexGrid.FixedCols
                FlexGrid.ColSel = Value
            Catch ex As Exception
            End Try
        End Set
    End Property

    <System.ComponentModel.Description("自动设置列标题")> Property ColSign() As Boolean
        Get
            ColSign = blnColSign
        End Get
        Set(ByVal Value As Boolean)
            Try
                ' The flag is stored first, then SetColSign runs from column 0 with True. Cols
                ' calls it with the old count and False.
                blnColSign = Value
                SetColSign(0, True)
            Catch
            End Try
        End Set
    End Property



End Class
