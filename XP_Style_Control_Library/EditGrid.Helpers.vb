' Private helpers for the grid control. They keep a parallel PropertyGrid in which each cell holds
' "1"/"0" flag fields, each followed by SplitString. InitPropertyGrid builds these strings from
' the row and column flag arrays, and FullPropertyCell rewrites one field at a time through the
' *_SetCol wrappers. SetPlayTextBox and SetWidth read the flags of the current FlexGrid cell to
' place, size and focus the overlay txtEdit, while ScanBerth moves the current cell off rows and
' columns narrower than LittleLW. SetColSign and SetRowSign number header row 0 and column 0,
' RaiseScrollBarDisplay shrinks or restores the auto-width column and raises ScrollBarAppear, and
' SetWidthHeight lays out caption, grid and footnote. arrySplit is shared scratch that several
' methods overwrite, and blnHaltRespond and blnRaiseScrollBarDisplay stop SetWidth and
' RaiseScrollBarDisplay from re-entering.
Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

#If False Then ' SumValue 与 EditGrid.ctl.vb 重复，只编译那一份：调用者的 SumValue(列, 1, 1|2) 指 (RowCol.Row, SumType.All|SelChanged)
    Public Function SumValue(ByVal RowColIndex As Integer, ByVal BeginIndex As Integer, Optional ByVal FinishIndex As Integer = -1, Optional ByVal RowCol As RowCol = EditGrid.RowCol.Row) As Object
        Dim i As Integer
        Dim dblSum As Double
        Try
            dblSum = 0

            Select Case RowCol
                Case EditGrid.RowCol.Row
                    If BeginIndex < 0 OrElse BeginIndex > FlexGrid.Rows - 1 Then
                        SumValue = 0
                        Exit Function
                    End If
                    If FinishIndex < BeginIndex OrElse FinishIndex > FlexGrid.Rows - 1 Then
                        FinishIndex = FlexGrid.Rows - 1
                    End If
                    For i = BeginIndex To FinishIndex
                        dblSum = dblSum + Val(FlexGrid.TextMatrix(i, RowColIndex))
                    Next i
                    SumValue = dblSum
                Case EditGrid.RowCol.Col
                    If BeginIndex < 0 OrElse BeginIndex > FlexGrid.Cols - 1 Then
                        SumValue = 0
                        Exit Function
                    End If
                    If FinishIndex < BeginIndex OrElse FinishIndex > FlexGrid.Cols - 1 Then
                        FinishIndex = FlexGrid.Cols - 1
                    End If
                    For i = BeginIndex To FinishIndex
                        dblSum = dblSum + Val(FlexGrid.TextMatrix(RowColIndex, i))
                    Next i
                    SumValue = dblSum
                Case Else
                    SumValue = 0
            End Select
        Catch ex As Exception
            SumValue = 0
        End Try
    End Function
#End If

    ''' <summary>
    ''' Narrows the auto-width column to LittleLW * 5 twips less than its remembered width
    ''' mvarBeforColWidth, making room for a vertical scroll bar. Nothing happens when no auto-width
    ''' column is configured or the index is outside 0 to Cols - 1, so a -1 index is harmless.
    ''' </summary>
    Private Sub AutoAdjustColWidth(ByVal AdjustColIndex As Integer)
        If Trim(mvarAutoColWidth) <> "" Then
            If AdjustColIndex >= 0 And AdjustColIndex < FlexGrid.Cols Then
                FlexGrid.ColWidth(AdjustColIndex) = mvarBeforColWidth - (LittleLW * 5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes AutoAdjustColWidth by putting the column back to mvarBeforColWidth, with the same
    ''' guards on an empty setting and on the index range.
    ''' </summary>
    Private Sub ResetAdjustColWidth(ByVal ResetColIndex As Integer)
        If Trim(mvarAutoColWidth) <> "" Then
            If ResetColIndex >= 0 AndAlso ResetColIndex < FlexGrid.Cols Then
                FlexGrid.ColWidth(ResetColIndex) = mvarBeforColWidth
            End If
        End If
    End Sub

    ''' <summary>
    ''' A negative ColIndex means every column of the row, fixed columns included; otherwise only
    ''' that one cell's BerthRight flag is rewritten.
    ''' </summary>
    Private Sub BerthRight_SetCol(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal Value As Boolean)
        Dim i As Integer
        If ColIndex >= 0 Then
            i = ColIndex
            FullPropertyCell(RowIndex, i, EditGrid.pt.BerthRight, Value)
        Else
            For i = 0 To FlexGrid.Cols - 1
                FullPropertyCell(RowIndex, i, EditGrid.pt.BerthRight, Value)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Reads a flag field back; only the exact string "1" gives True, so "0", "", " 1" or "True"
    ''' all give False.
    ''' </summary>
    Private Function CBln(ByVal vData As String) As Boolean
        CBln = IIf(vData = "1", True, False)
    End Function

    ''' <summary>
    ''' Same pattern as BerthRight_SetCol for the EditCell flag: a negative ColIndex sets it across
    ''' the whole row.
    ''' </summary>
    Private Sub CellEdit_SetCol(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal Value As Boolean)
        If ColIndex >= 0 Then
            FullPropertyCell(RowIndex, ColIndex, EditGrid.pt.EditCell, Value)
        Else
            Dim i As Integer
            For i = 0 To FlexGrid.Cols - 1
                FullPropertyCell(RowIndex, i, EditGrid.pt.EditCell, Value)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Sets the EnterMoveNext flag for one cell, or for all columns of the row when ColIndex is
    ''' negative.
    ''' </summary>
    Private Sub EntemMoveNext_SetCol(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal Value As Boolean)
        If ColIndex >= 0 Then
            FullPropertyCell(RowIndex, ColIndex, EditGrid.pt.EnterMoveNext, Value)
        Else
            Dim i As Integer
            For i = 0 To FlexGrid.Cols - 1
                FullPropertyCell(RowIndex, i, EditGrid.pt.EnterMoveNext, Value)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Encodes a flag the way the property strings store it, True as "1" and False as "0", the
    ''' inverse of CBln.
    ''' </summary>
    Private Function CYesNo(ByVal vData As Boolean) As String
        CYesNo = IIf(vData, "1", "0")
    End Function

    ''' <summary>
    ''' Sets the FocusSelectAll flag for one cell, or for every column of the row when ColIndex is
    ''' negative.
    ''' </summary>
    Private Sub FocusSelectAll_SetCol(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal Value As Boolean)
        If ColIndex >= 0 Then
            FullPropertyCell(RowIndex, ColIndex, EditGrid.pt.FocusSelectAll, Value)
        Else
            Dim i As Integer
            For i = 0 To FlexGrid.Cols - 1
                FullPropertyCell(RowIndex, i, EditGrid.pt.FocusSelectAll, Value)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Shows the overlay editor over the current cell or hides it. It shows only when edit mode is
    ''' on, the control is active, unlocked, enabled and visible, the current cell is not fixed, and
    ''' the cell's first flag field is "1"; every other path just hides txtEdit.
    ''' </summary>
    Private Sub SetPlayTextBox()
        Dim strProperty As String

        If blnEditMode AndAlso blnActiveControl AndAlso _
                                        Not blnLocked AndAlso Enabled AndAlso _
                                        Me.Visible Then
            With FlexGrid
                If .Col >= .FixedCols AndAlso .Col <= .Cols - 1 AndAlso _
                    .Row >= .FixedRows AndAlso .Row <= .Rows - 1 Then
                    strProperty = PropertyGrid.TextMatrix(.Row, .Col)
                    ' arrySplit is the shared field, so any caller that relied on its earlier
                    ' contents loses them here.
                    arrySplit = Split(strProperty, SplitString)
                    If arrySplit(0) = "1" Then
                        ' CellLeft, CellTop, CellWidth and CellHeight come in twips; dividing by
                        ' 15 turns them into pixels, so a cell at CellLeft 1500 sits 100 pixels
                        ' right of the grid's left edge.
                        txtEdit.Location = New Point(Me.FlexGrid.Left + (Me.FlexGrid.CellLeft / 15), Me.FlexGrid.Top + (Me.FlexGrid.CellTop / 15))
                        ' In flat manner the editor covers the whole cell; otherwise it is one
                        ' pixel smaller in each direction.
                        txtEdit.Size = New Size(IIf(blnFlatManner, (.CellWidth / 15), (.CellWidth / 15) - 1), IIf(blnFlatManner, (.CellHeight / 15), (.CellHeight / 15) - 1))
                        txtEdit.Text = .Text
                        ' Field 1 "1" selects all the text; otherwise field 2 decides whether the
                        ' caret goes to the end ("1") or to the start.
                        If arrySplit(1) = "1" Then
                            txtEdit.SelectAll()
                        Else
                            If CBln(arrySplit(2)) Then
                                txtEdit.SelectionStart = Len(txtEdit.Text)
                            Else
                                txtEdit.SelectionStart = 0
                            End If
                        End If
                        txtEdit.Visible = True
                        txtEdit.Refresh()
                        txtEdit.Focus()
                    Else
                        If txtEdit.Visible Then
                            txtEdit.Visible = False
                        End If
                    End If
                Else
                    If txtEdit.Visible Then
                        txtEdit.Visible = False
                    End If
                End If
            End With
        Else
            If txtEdit.Visible Then
                txtEdit.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the current cell onto a row and a column at least LittleLW wide, so the cursor never
    ''' rests on a collapsed one. blnArrowUpJump and blnArrowLeftJump choose which direction is
    ''' searched first. The fallback search starts from the unchanged position and goes the other
    ''' way; if nothing qualifies, Row or Col stays where it was.
    ''' </summary>
    Private Sub ScanBerth()
        Dim blnFound As Boolean
        Dim I As Integer
        blnFound = False
        If blnArrowUpJump Then
            For I = FlexGrid.Row To FlexGrid.FixedRows Step -1
                If FlexGrid.RowHeight(I) >= LittleLW Then
                    blnFound = True
                    FlexGrid.Row = I
                    Exit For
                End If
            Next I
            If Not blnFound Then
                For I = FlexGrid.Row To FlexGrid.Rows - 1
                    If FlexGrid.RowHeight(I) >= LittleLW Then
                        FlexGrid.Row = I
                        Exit For
                    End If
                Next I
            End If
        Else
            For I = FlexGrid.Row To FlexGrid.Rows - 1
                If FlexGrid.RowHeight(I) >= LittleLW Then
                    FlexGrid.Row = I
                    blnFound = True
                    Exit For
                End If
            Next I
            If Not blnFound Then
                For I = FlexGrid.Row To FlexGrid.FixedRows Step -1
                    If FlexGrid.RowHeight(I) >= LittleLW Then
                        FlexGrid.Row = I
                        Exit For
                    End If
                Next I
            End If
        End If
        ' The column search repeats the row logic independently, with blnFound reset so the row
        ' result does not affect it.
        blnFound = False
        If blnArrowLeftJump Then
            For I = FlexGrid.Col To FlexGrid.FixedCols Step -1
                If FlexGrid.ColWidth(I) >= LittleLW Then
                    blnFound = True
                    FlexGrid.Col = I
                    Exit For
                End If
            Next I
            If Not blnFound Then
                For I = FlexGrid.Col To FlexGrid.Cols - 1
                    If FlexGrid.ColWidth(I) >= LittleLW Then
                        FlexGrid.Col = I
                        Exit For
                    End If
                Next I
            End If
        Else
            For I = FlexGrid.Col To FlexGrid.Cols - 1
                If FlexGrid.ColWidth(I) >= LittleLW Then
                    blnFound = True
                    FlexGrid.Col = I
                    Exit For
                End If
            Next I
            If Not blnFound Then
                For I = FlexGrid.Col To FlexGrid.FixedCols Step -1
                    If FlexGrid.ColWidth(I) >= LittleLW Then
                        FlexGrid.Col = I
                        Exit For
                    End If
                Next I
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites one flag field of a cell's property string, keeping the others. The enum value of
    ''' PropertyType is compared with the field position. Because every string ends with
    ''' SplitString, Split yields a trailing empty element, which the loop to UBound - 1 skips
    ''' before re-appending the separator. Example: "1|0|1|0|" with field 1 set to True becomes
    ''' "1|1|1|0|" when SplitString is "|". Outside edit mode nothing changes, and On Error Resume
    ''' Next lets out-of-range cells fail silently.
    ''' </summary>
    Private Sub FullPropertyCell(ByVal RowIndex As Integer, ByVal ColIndex As Integer, ByVal PropertyType As EditGrid.pt, ByVal Value As Boolean)
        On Error Resume Next
        If Not blnEditMode Then
            Exit Sub
        End If
        Dim xPropertyText As String
        Dim i As Integer
        arrySplit = Split(PropertyGrid.TextMatrix(RowIndex, ColIndex), SplitString)
        xPropertyText = ""
        For i = 0 To UBound(arrySplit) - 1
            If i = PropertyType Then
                xPropertyText = xPropertyText + CYesNo(Value) + SplitString
            Else
                xPropertyText = xPropertyText + arrySplit(i) + SplitString
            End If
        Next i
        PropertyGrid.TextMatrix(RowIndex, ColIndex) = xPropertyText
    End Sub

    ''' <summary>
    ''' Fills part of a two-dimensional flag array. Every first-dimension index is filled when
    ''' PreserveValue is negative, otherwise just that one. Second-dimension positions StartStation
    ''' to EndStation are filled, with EndStation &lt;= 0 meaning up to the last, so a call cannot
    ''' limit the fill to position 0 alone. The value is SelectedAllValue when uFlag is set, True
    ''' otherwise.
    ''' </summary>
    Private Sub InitArray(ByRef uArray(,) As Boolean, Optional ByVal PreserveValue As Integer = -1, Optional ByVal StartStation As Long = 0, Optional ByVal EndStation As Long = 0, Optional ByVal uFlag As Boolean = True, Optional ByVal SelectedAllValue As Boolean = True)
        On Error Resume Next
        Dim jCount As Integer
        Dim VarStart As Integer
        Dim VarEnd As Integer
        Dim iCount As Integer
        If Not blnEditMode Then
            Exit Sub
        End If
        If EndStation <= 0 Then
            EndStation = UBound(uArray, 2)
        End If
        If PreserveValue < 0 Then
            VarStart = LBound(uArray, 1)
            VarEnd = UBound(uArray, 1)
        Else
            VarStart = PreserveValue
            VarEnd = PreserveValue
        End If
        For jCount = VarStart To VarEnd
            For iCount = StartStation To EndStation
                uArray(jCount, iCount) = IIf(uFlag, SelectedAllValue, True)
            Next iCount
        Next jCount
    End Sub

    ''' <summary>
    ''' Builds the four-field property string of each cell in the range. Field k is the AND of
    ''' blnArrayRow(k, row) and blnArrayCol(k, col), so a field is "1" only when both the row and
    ''' the column allow it. For example, row True and column False give "0". Each field is followed
    ''' by SplitString, which FullPropertyCell depends on.
    ''' </summary>
    Private Sub InitPropertyGrid(ByVal StartRow As Integer, ByVal EndRow As Integer, ByVal StartCol As Integer, ByVal EndCol As Integer)
        On Error Resume Next
        Dim i As Integer
        Dim j As Integer
        If Not blnEditMode Then
            Exit Sub
        End If
        For i = StartRow To EndRow
            For j = StartCol To EndCol
                PropertyGrid.TextMatrix(i, j) = CYesNo(blnArrayRow(0, i) And blnArrayCol(0, j)) + SplitString + _
                                                             CYesNo(blnArrayRow(1, i) And blnArrayCol(1, j)) + SplitString + _
                                                             CYesNo(blnArrayRow(2, i) And blnArrayCol(2, j)) + SplitString + _
                                                             CYesNo(blnArrayRow(3, i) And blnArrayCol(3, j)) + SplitString
            Next j
        Next i
    End Sub

    <System.ComponentModel.Description("当前单元格文本全选")> _
    Public Sub CurrentCellTextSelectAll()
        ' Acts only while the overlay editor is visible; otherwise the call does nothing.
        If blnEditMode Or Not blnLocked Then
            If txtEdit.Visible Then
                txtEdit.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The class has its own SendKeys method, so the framework class is named in full. Flush clears
    ''' pending keystrokes before the Tab is sent and waited on, which normally moves focus to the
    ''' next control in tab order.
    ''' </summary>
    Public Sub SendKeys()
        System.Windows.Forms.SendKeys.Flush()
        System.Windows.Forms.SendKeys.SendWait("{Tab}")
    End Sub

    ''' <summary>
    ''' Numbers the columns in header row 0 when blnColSign is on, unless no fixed row exists, a
    ''' title fill is in progress, or a column caption text is set. With StartCol &gt; 0 numbering
    ''' continues from the previous header value: if column 2 shows "2", column 3 gets 3. Columns
    ''' narrower than LittleLW are skipped and not counted unless blnEmptySetSign is set. When the
    ''' sign is off, captions from column 1 on are cleared, or ColCaption is reapplied during a
    ''' title fill or a property change.
    ''' </summary>
    Private Sub SetColSign(Optional ByVal StartCol As Long = 0, Optional ByVal PropertyChanged As Boolean = False)
        On Error Resume Next
        Dim I As Integer
        Dim J As Long

        If blnHaltRespond Then
            Exit Sub
        End If
        If blnColSign Then
            If FlexGrid.FixedRows <= 0 Then
                Exit Sub
            End If
            If blnRstFillGridTitle Then
                Exit Sub
            End If

            If Trim(mvarColCaption) = "" Then
                If StartCol > 0 Then
                    J = Val(FlexGrid.TextMatrix(0, StartCol - 1)) + 1
                Else
                    StartCol = 0
                    J = 0
                End If
                For I = StartCol To FlexGrid.Cols - 1
                    If blnEmptySetSign Or FlexGrid.ColWidth(I) >= LittleLW Then
                        FlexGrid.TextMatrix(0, I) = J
                        J = J + 1
                    End If
                Next I
            End If
        Else
            If Not blnRstFillGridTitle And Not PropertyChanged Then
                If Trim(mvarColCaption) = "" Then
                    For I = 1 To FlexGrid.Cols - 1
                        FlexGrid.TextMatrix(0, I) = ""
                    Next I
                    ' The corner cell is cleared only when it still holds the "0" written by
                    ' numbering and row numbers are off, since the row numbers may be using it.
                    If Not blnRowSign And FlexGrid.TextMatrix(0, 0) = "0" Then
                        FlexGrid.TextMatrix(0, 0) = ""
                    End If
                End If
            Else
                Me.ColCaption = mvarColCaption
            End If
        End If
    End Sub

    ''' <summary>
    ''' Numbers the rows in column 0 when blnRowSign is on and a fixed column exists, skipping rows
    ''' lower than LittleLW unless blnEmptySetSign is set. With StartRow &gt; 0 numbering continues
    ''' from the row above.
    ''' </summary>
    Private Sub SetRowSign(Optional ByVal StartRow As Long = 0, Optional ByVal PropertyChanged As Boolean = False)
        On Error Resume Next
        Dim I As Integer
        Dim J As Integer
        If blnHaltRespond Then
            Exit Sub
        End If
        If blnRowSign Then
            If FlexGrid.FixedCols <= 0 Then
                Exit Sub
            End If
            If StartRow > 0 Then
                J = Val(FlexGrid.TextMatrix(StartRow - 1, 0)) + 1
            Else
                ' When column numbers are on and the corner already has text, such as the "0"
                ' SetColSign writes at column 0, row numbering starts at row 1 with 1, so the
                ' corner is shared and not overwritten.
                If blnColSign Then
                    If FlexGrid.TextMatrix(0, 0) = "" Then
                        StartRow = 0
                        J = 0
                    Else
                        StartRow = 1
                        J = 1
                    End If
                Else
                    StartRow = 0
                    J = 0
                End If
            End If

            For I = StartRow To FlexGrid.Rows - 1
                If FlexGrid.RowHeight(I) >= LittleLW OrElse _
                                    blnEmptySetSign Then
                    FlexGrid.TextMatrix(I, 0) = CStr(J)
                    J = J + 1
                End If
            Next I
        Else
            ' Row numbers are cleared only when this call comes from a property change, not on
            ' every refresh.
            If PropertyChanged Then
                For I = 1 To FlexGrid.Rows - 1
                    FlexGrid.TextMatrix(I, 0) = ""
                Next I
                If Not blnColSign And FlexGrid.TextMatrix(0, 0) = "0" Then
                    FlexGrid.TextMatrix(0, 0) = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Decides which scroll bars the content forces, adjusts the auto-width column to suit, and
    ''' raises ScrollBarAppear. blnRaiseScrollBarDisplay blocks nested calls, and both the normal
    ''' path and the Catch clear it. An exception ends the method without raising the event.
    ''' </summary>
    Private Sub RaiseScrollBarDisplay()
        Try
            If blnRaiseScrollBarDisplay Then
                Exit Sub
            End If
            blnRaiseScrollBarDisplay = True
            Dim blnForceVertical As Boolean
            Dim blnForceHorizontal As Boolean
            Dim lngTotalHeight As Long
            Dim lngTotalWidth As Long
            Dim i As Integer

            blnForceVertical = False
            blnForceHorizontal = False
            lngTotalHeight = 0
            lngTotalWidth = 0
            ' A Static local keeps its value between calls on this instance. Once ToCol returns a
            ' non-negative index it is kept, and later calls do not recompute it.
            Static StaticColIndex As Integer = -1
            If StaticColIndex < 0 Then
                StaticColIndex = ToCol(mvarAutoColWidth)
            End If
            If mvarBeforColWidth <= 0 Then
                AutoColWidth = mvarAutoColWidth
            End If
            ' Heights and widths are summed in twips and compared with the grid size in pixels
            ' after dividing by 15. Each loop stops as soon as the total exceeds the size, so a
            ' total is partial whenever its force flag is set.
            For i = 0 To FlexGrid.Rows - 1
                lngTotalHeight = lngTotalHeight + FlexGrid.RowHeight(i)
                If lngTotalHeight / 15 > Me.FlexGrid.Height Then
                    blnForceVertical = True
                    Exit For
                End If
            Next i
            For i = 0 To FlexGrid.Cols - 1
                lngTotalWidth = lngTotalWidth + FlexGrid.ColWidth(i)
                If lngTotalWidth / 15 > Me.FlexGrid.Width Then
                    blnForceHorizontal = True
                    Exit For
                End If
            Next i
            Select Case FlexGrid.ScrollBars
                ' With both bars allowed, the checks look ahead by LittleLW * 5 twips, the space
                ' one bar takes. A vertical bar narrows the area, so a width within that margin
                ' also brings the horizontal bar, and the reverse holds for a horizontal bar and
                ' the height.
                Case MSFlexGridLib.ScrollBarsSettings.flexScrollBarBoth
                    If blnForceVertical AndAlso blnForceHorizontal Then
                        AutoAdjustColWidth(StaticColIndex)
                        RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Both)
                    ElseIf blnForceVertical Then
                        AutoAdjustColWidth(StaticColIndex)
                        If lngTotalWidth + (LittleLW * 5) > Me.FlexGrid.Width * 15 Then
                            RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Both)
                        Else
                            RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Vertical)
                        End If
                    ElseIf blnForceHorizontal Then
                        If lngTotalHeight + (LittleLW * 5) > Me.FlexGrid.Height * 15 Then
                            AutoAdjustColWidth(StaticColIndex)
                            RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Both)
                        Else
                            ResetAdjustColWidth(StaticColIndex)
                            RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Horizontal)
                        End If
                    Else
                        ' No bar is forced, but the height is within the margin, so the auto
                        ' column is trimmed by only LittleLW \ 5 twips instead of the full
                        ' LittleLW * 5.
                        If lngTotalHeight + (LittleLW * 5) >= Me.FlexGrid.Height * 15 Then
                            If Trim(mvarAutoColWidth) <> "" Then
                                If StaticColIndex >= 0 And StaticColIndex < FlexGrid.Cols Then
                                    FlexGrid.ColWidth(StaticColIndex) = mvarBeforColWidth - (LittleLW \ 5)
                                End If
                            End If
                        Else
                            ResetAdjustColWidth(StaticColIndex)
                        End If
                        RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.None)
                    End If
                ' With only a horizontal bar possible, no vertical bar steals width, so the auto
                ' column always gets its full width back.
                Case MSFlexGridLib.ScrollBarsSettings.flexScrollBarHorizontal
                    ResetAdjustColWidth(StaticColIndex)
                    If blnForceHorizontal Then
                        RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Horizontal)
                    Else
                        RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.None)
                    End If
                Case MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
                    If blnForceVertical Then
                        AutoAdjustColWidth(StaticColIndex)
                        RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.Vertical)
                    Else
                        ResetAdjustColWidth(StaticColIndex)
                        RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.None)
                    End If
                Case Else
                    ResetAdjustColWidth(StaticColIndex)
                    RaiseEvent ScrollBarAppear(EditGrid.typeScrollBar.None)
            End Select
            blnRaiseScrollBarDisplay = False
        Catch ex As Exception
            blnRaiseScrollBarDisplay = False
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Stretches the selection over the whole row or column to match the selection mode. Row mode
    ''' spans FixedCols to the last column, and column mode spans FixedRows to the last row; other
    ''' modes are left alone.
    ''' </summary>
    Private Sub SetSelectionMode()
        Select Case FlexGrid.SelectionMode
            Case MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
                FlexGrid.Col = FlexGrid.FixedCols
                FlexGrid.ColSel = FlexGrid.Cols - 1
            Case MSFlexGridLib.SelectionModeSettings.flexSelectionByColumn
                FlexGrid.Row = FlexGrid.FixedRows
                FlexGrid.RowSel = FlexGrid.Rows - 1
        End Select
    End Sub

    ''' <summary>
    ''' Sets a column width while blnHaltRespond is held, which stops re-entry and makes SetColSign
    ''' and SetRowSign return early until it is cleared. Setting the auto-width column stores the
    ''' new width in mvarBeforColWidth, so later AutoAdjustColWidth and ResetAdjustColWidth calls
    ''' work from it.
    ''' </summary>
    Private Sub SetWidth(ByVal ColIndex As Integer, ByVal ColWidths As Integer)
        Try
            If blnHaltRespond Then
                Exit Sub
            End If
            blnHaltRespond = True

            FlexGrid.ColWidth(ColIndex) = ColWidths
            Dim lngAutoCol As Long = ToCol(mvarAutoColWidth)
            If mvarAutoColWidth <> "" AndAlso lngAutoCol = ColIndex Then
                mvarBeforColWidth = ColWidths
            End If
            ' When the resized column is the current one, the overlay editor is re-fitted with the
            ' same flag rules as SetPlayTextBox, so it stays over the cell.
            If ColIndex = FlexGrid.Col Then
                If blnEditMode AndAlso Not blnLocked AndAlso blnActiveControl Then
                    arrySplit = Split(PropertyGrid.TextMatrix(FlexGrid.Row, FlexGrid.Col), SplitString)
                    If arrySplit(0) = "1" Then
                        txtEdit.Text = FlexGrid.Text
                        txtEdit.Location = New Point(Me.FlexGrid.Left + (Me.FlexGrid.CellLeft / 15), Me.FlexGrid.Top + (Me.FlexGrid.CellTop / 15))
                        txtEdit.Size = New Size(IIf(blnFlatManner, (FlexGrid.CellWidth / 15), (FlexGrid.CellWidth / 15) - 1), IIf(blnFlatManner, (FlexGrid.CellHeight / 15), (FlexGrid.CellHeight / 15) - 1))
                        If arrySplit(1) = "1" Then
                            txtEdit.SelectAll()
                        Else
                            If CBln(arrySplit(2)) Then
                                txtEdit.SelectionStart = Len(txtEdit.Text)
                            Else
                                txtEdit.SelectionStart = 0
                            End If
                        End If
                        txtEdit.Visible = True
                        If txtEdit.Visible Then
                            txtEdit.Focus()
                        End If
                    Else
                        If txtEdit.Visible Then
                            txtEdit.Visible = False
                        End If
                    End If
                Else
                    If txtEdit.Visible Then
                        txtEdit.Visible = False
                    End If
                End If
                ' In column-based modes ScanBerth then moves the cursor off the column if it just
                ' became narrower than LittleLW; row selection mode skips this.
                If FlexGrid.SelectionMode <> MSFlexGridLib.SelectionModeSettings.flexSelectionByRow Then
                    ScanBerth()
                End If
            End If
            blnHaltRespond = False
        Catch ex As Exception
            blnHaltRespond = False
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Stacks caption, grid and footnote to fill the control, hiding whichever label has empty text
    ''' and leaving a 2-pixel gap beside each visible label. Example: Height 200, caption height 18,
    ''' footnote height 20 give grid Top 20, footnote Top 180 and grid Height 180 - 20 - 2 = 158.
    ''' </summary>
    Private Sub SetWidthHeight()
        If lblCaption.Text = "" Then
            lblCaption.Visible = False
            FlexGrid.Top = 0
            FlexGrid.Width = Me.Width
            If lblFootNote.Text = "" Then
                lblFootNote.Visible = False
                FlexGrid.Height = Me.Height
            Else
                lblFootNote.Visible = True
                lblFootNote.Top = Me.Height - lblFootNote.Height
                FlexGrid.Height = lblFootNote.Top - FlexGrid.Top - 2
            End If
        Else
            lblCaption.Visible = True
            FlexGrid.Top = lblCaption.Height + 2
            FlexGrid.Width = Me.Width
            If lblFootNote.Text = "" Then
                lblFootNote.Visible = False
                FlexGrid.Height = Me.Height - FlexGrid.Top
            Else
                lblFootNote.Visible = True
                lblFootNote.Top = Me.Height - lblFootNote.Height
                FlexGrid.Height = lblFootNote.Top - FlexGrid.Top - 2
            End If
        End If
    End Sub

End Class
