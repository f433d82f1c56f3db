' Wires the grid, a floating edit box and a one-shot delay timer into the control's behaviour, and
' exposes its appearance settings. Grid mouse, key and focus events are converted into Windows
' Forms event arguments and raised again as the control's own events. Grid key events are routed
' through the edit box handlers, so both sources behave alike. Editing is a cycle: a click, mouse
' up or focus entry shows the edit box over the current cell, either directly or through tmrDelay.
' Leaving the cell, scrolling or losing focus writes its text back into FlexGrid.Text and hides
' it; blnHaltRespond guards against re-entry while cell events are raised, and blnLocked
' suppresses editing.
Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

#Region "Windows 窗体设计器生成的代码 "
#End Region

#Region "私有事件代码"
    ''' <summary>
    ''' Marks the control active when the edit box gets focus; the text is selected for overtyping
    ''' only when the grid is not locked.
    ''' </summary>
    Private Sub txtEdit_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Enter
        Try
            blnActiveControl = True
            If Not blnLocked Then txtEdit.SelectAll()
        Catch
        End Try
    End Sub

    Private Sub txtEdit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Leave
        Try
            blnActiveControl = False
            ' Focus moving to the grid, back to the edit box or to the control itself keeps the
            ' edit open; only focus going elsewhere commits the text to the current cell and hides
            ' the box.
            If Me.ActiveControl Is FlexGrid Or Me.ActiveControl Is txtEdit Or Me.ActiveControl Is Me Then Exit Sub
            If txtEdit.Visible Then
                FlexGrid.Text = txtEdit.Text
                txtEdit.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EditGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        blnActiveControl = True
    End Sub

    Private Sub EditGrid_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            blnActiveControl = False
            ' Losing focus for the whole control always commits a visible edit, unlike
            ' txtEdit_Leave, which ignores focus moves inside the control.
            If txtEdit.Visible Then
                FlexGrid.Text = txtEdit.Text
                txtEdit.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FlexGrid_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles FlexGrid.MouseDownEvent
        Try
            ' MouseDown forwards only a single pressed button: 1, 2 and 4 map to Left, Right and
            ' Middle, and any other value raises nothing. Coordinates are divided by 15, the same
            ' scaling used for MouseMove and MouseUp.
            If (e.button = 1) Then
                RaiseEvent MouseDown(sender, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Left, 1, e.x / 15, e.y / 15, 0))
            ElseIf (e.button = 2) Then
                RaiseEvent MouseDown(sender, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Right, 1, e.x / 15, e.y / 15, 0))
            ElseIf (e.button = 4) Then
                RaiseEvent MouseDown(sender, New System.Windows.Forms.MouseEventArgs(System.Windows.Forms.MouseButtons.Middle, 1, e.x / 15, e.y / 15, 0))
            End If
        Catch
        End Try
    End Sub
    Private Sub FlexGrid_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles FlexGrid.KeyDownEvent
        ' The grid's shift argument is a 1/2/4 mask for Shift/Ctrl/Alt, and multiplying it by
        ' &H10000 moves it onto the Keys modifier bits. For example, keyCode 37 with shift 2
        ' becomes 37 Or &H20000, which is Left plus Control. Zeroing keyCode and shift afterwards
        ' keeps the grid from acting on the key itself.
        txtEdit_KeyDown(FlexGrid, New System.Windows.Forms.KeyEventArgs(e.keyCode Or e.shift * &H10000))
        e.keyCode = 0
        e.shift = 0
    End Sub
    Private Sub FlexGrid_KeyUpEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyUpEvent) Handles FlexGrid.KeyUpEvent
        ' Key releases take the same route, so the modifier flags cleared in txtEdit_KeyUp are
        ' also cleared when the grid has focus.
        txtEdit_KeyUp(FlexGrid, New System.Windows.Forms.KeyEventArgs(e.keyCode Or e.shift * &H10000))
        e.keyCode = 0
        e.shift = 0
    End Sub
    Private Sub FlexGrid_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.ClickEvent
        Try
            ' RowChanged and ColChanged fire here only when the current row or column equals the
            ' remembered one and no change was already flagged as raised; the Finally block clears
            ' both flags whatever happens.
            If intLastRow = FlexGrid.Row And IsRaiseRowChanged = False Then
                RaiseEvent RowChanged(intLastRow, FlexGrid.Row)
            End If
            If intLastCol = FlexGrid.Col And IsRaiseColChanged = False Then
                RaiseEvent ColChanged(intLastCol, FlexGrid.Col)
            End If
            ' With editing allowed and the edit box hidden, the editor is shown through tmrDelay,
            ' whose tick rechecks the cell before showing it.
            If (Not blnLocked) And blnEditMode AndAlso Not txtEdit.Visible Then tmrDelay.Enabled = True
            RaiseEvent Click(sender, e)
        Catch
        Finally
            '//////////////////////// -> 避免RowColChange两个事件重复触发！
            IsRaiseRowChanged = False
            IsRaiseColChanged = False
        End Try
    End Sub
    Private Sub FlexGrid_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.DblClick
        Try
            ' Calls SignCharSet on column 0 of the current row and on row 0 of the current column,
            ' then SetSelectionMode, before raising DoubleClick and then SignCharChanged.
            SignCharSet(FlexGrid.Row, 0, SelectedEnum.UnAware)
            SignCharSet(0, FlexGrid.Col, SelectedEnum.UnAware)
            SetSelectionMode()
            RaiseEvent DoubleClick(sender, e)
            RaiseEvent SignCharChanged(sender, e)
        Catch
        End Try
    End Sub
    Private Sub FlexGrid_KeyPressEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyPressEvent) Handles FlexGrid.KeyPressEvent
        Try
            If blnLocked Then Exit Sub
            ' keyAscii is turned into a Char with Chr; while locked, no KeyPress is raised.
            RaiseEvent KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Chr(e.keyAscii)))
        Catch
        End Try
    End Sub
    Private Sub FlexGrid_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.LeaveCell
        ' On Error Resume Next lets the handler continue past a failing statement, so
        ' blnHaltRespond is still reset at the end.
        On Error Resume Next
        If Me.DesignMode Then Exit Sub
        If blnLocked Then Exit Sub
        ' Setting blnHaltRespond before raising LeaveCell keeps handlers that move or edit the
        ' grid from re-running this code; the first-paint events use the same flag.
        If blnHaltRespond Then Exit Sub
        blnHaltRespond = True
        RaiseEvent LeaveCell(FlexGrid.Row, FlexGrid.Col)
        ' On a fixed row or column there is nothing to commit, so the box is hidden and the guard
        ' released before leaving early.
        If FlexGrid.Row < FlexGrid.FixedRows Or FlexGrid.Col < FlexGrid.FixedCols Then txtEdit.Visible = False : blnHaltRespond = False : Exit Sub
        If txtEdit.Visible Then txtEdit.Visible = False : FlexGrid.Text = txtEdit.Text
        blnHaltRespond = False
    End Sub

    Private Sub FlexGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.Enter
        Try
            If Me.DesignMode Then Exit Sub
            blnActiveControl = True
            ' Entering the grid returns focus to an open edit box; otherwise tmrDelay is started
            ' so the editor opens once the tick confirms the cell.
            If txtEdit.Visible Then
                txtEdit.Focus()
            Else
                tmrDelay.Enabled = True
            End If
        Catch
        Finally
        End Try
    End Sub
    Private Sub tmrDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        Try
            ' The timer disables itself on its first tick. The editor is shown only if the control
            ' is enabled, visible, unlocked and in edit mode, and the current cell lies between
            ' the fixed rows/columns and the last row/column. For example, with FixedRows 1 a
            ' current Row of 0 hides the box instead.
            tmrDelay.Enabled = False
            If Enabled AndAlso Visible AndAlso Not blnLocked AndAlso blnEditMode AndAlso FlexGrid.Row >= FlexGrid.FixedRows AndAlso _
                        FlexGrid.Row <= FlexGrid.Rows - 1 AndAlso FlexGrid.Col >= FlexGrid.FixedCols AndAlso FlexGrid.Col <= FlexGrid.Cols - 1 Then
                SetPlayTextBox()
            Else
                txtEdit.Visible = False
            End If
        Catch
        End Try
    End Sub
    Private Sub FlexGrid_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.Leave
        Try
            blnActiveControl = False
        Catch
        End Try
    End Sub

    Private Sub FlexGrid_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles FlexGrid.MouseMoveEvent
        Try
            RaiseEvent MouseMove(sender, New System.Windows.Forms.MouseEventArgs(ToMouseButtons(e.button), 1, e.x / 15, e.y / 15, 0))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Unlike MouseDown, the button value is treated as a bit mask and combined, so 3 yields Left
    ''' Or Right and 0 yields None.
    ''' </summary>
    Private Function ToMouseButtons(ByVal intButton As Integer) As System.Windows.Forms.MouseButtons
        Dim mb As System.Windows.Forms.MouseButtons = System.Windows.Forms.MouseButtons.None
        If (intButton And 1) <> 0 Then mb = mb Or System.Windows.Forms.MouseButtons.Left
        If (intButton And 2) <> 0 Then mb = mb Or System.Windows.Forms.MouseButtons.Right
        If (intButton And 4) <> 0 Then mb = mb Or System.Windows.Forms.MouseButtons.Middle
        Return mb
    End Function

    Private Sub FlexGrid_MouseUpEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent) Handles FlexGrid.MouseUpEvent
        Try
            ' In unlocked edit mode, the first mouse up opens the editor, and later ones collapse
            ' any dragged selection back to the current cell.
            If blnEditMode Then
                If Not blnLocked Then
                    If Not txtEdit.Visible Then
                        SetPlayTextBox()
                    Else
                        If FlexGrid.ColSel <> FlexGrid.Col Then FlexGrid.ColSel = FlexGrid.Col
                        If FlexGrid.RowSel <> FlexGrid.Row Then FlexGrid.RowSel = FlexGrid.Row
                    End If
                ElseIf Not mvarMulSelect Then
                    ' Without multi-select, the current cell is moved to the selection end so that
                    ' only one cell stays selected. The column move is skipped for SelectionMode 1
                    ' and the row move for SelectionMode 2, whose selections span whole rows or
                    ' columns.
                    If FlexGrid.ColSel <> FlexGrid.Col AndAlso FlexGrid.SelectionMode <> 1 Then FlexGrid.Col = FlexGrid.ColSel
                    If FlexGrid.RowSel <> FlexGrid.Row AndAlso FlexGrid.SelectionMode <> 2 Then FlexGrid.Row = FlexGrid.RowSel
                End If
            ElseIf Not mvarMulSelect Then
                If FlexGrid.ColSel <> FlexGrid.Col AndAlso FlexGrid.SelectionMode <> 1 Then FlexGrid.Col = FlexGrid.ColSel
                If FlexGrid.RowSel <> FlexGrid.Row AndAlso FlexGrid.SelectionMode <> 2 Then FlexGrid.Row = FlexGrid.RowSel
            End If
            RaiseEvent MouseUp(sender, New System.Windows.Forms.MouseEventArgs(ToMouseButtons(e.button), 1, e.x / 15, e.y / 15, 0))
        Catch
        End Try
    End Sub

    Private Sub FlexGrid_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.Scroll
        Try
            ' A visible edit is committed and hidden before Scroll is raised, so the box is not
            ' left over a cell that has moved.
            If txtEdit.Visible Then FlexGrid.Text = txtEdit.Text : txtEdit.Visible = False
            RaiseEvent Scroll()
        Catch
        End Try
    End Sub

    Private Sub EditGrid_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Try
            blnActiveControl = True
            ' Entering the control runs the same logic as entering the grid, so focus arriving on
            ' the UserControl still opens or refocuses the editor.
            FlexGrid_Enter(FlexGrid, New EventArgs())
        Catch
        End Try
    End Sub
    Private Sub EditGrid_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint, FlexGrid.Paint
        Try
            ' On the first paint (of the control, or of the grid that covers it: Mono paints only the uncovered
            ' part) the host receives one full set of initial events. -1 as the previous row or column means there
            ' was none.
            If blnFirst Then
                ' Exit Sub here still passes through Finally, which clears blnFirst, so the
                ' initial events are not retried on a later paint.
                If blnHaltRespond Then Exit Sub
                blnHaltRespond = True
                RaiseEvent CellTextChanged(FlexGrid.Row, FlexGrid.Col, RaiseObject.Other)
                RaiseEvent CellChanged(-1, -1, FlexGrid.Row, FlexGrid.Col)
                RaiseEvent EnterCell(FlexGrid.Row, FlexGrid.Col)
                RaiseEvent RowChanged(-1, FlexGrid.Row)
                RaiseEvent ColChanged(-1, FlexGrid.Col)
                RaiseEvent RowsChanged(FlexGrid.Rows)
                RaiseEvent ColsChanged(FlexGrid.Cols)
                blnHaltRespond = False
                blnFirst = False
            End If
        Catch
        Finally
            ' Clearing both flags in Finally means an exception from a handler ends the
            ' first-paint sequence instead of repeating it on every paint.
            blnHaltRespond = False
            blnFirst = False
        End Try
    End Sub
    Private Sub txtEdit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyUp
        Try
            ' Any key release clears isControl and isKeyDown, even while locked, so the mouse
            ' wheel returns to row scrolling.
            isControl = False
            isKeyDown = False
            If blnLocked Then Exit Sub
            RaiseEvent KeyUp(sender, e)
        Catch
        End Try
    End Sub
    Private Sub FlexGrid_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.SelChange
        Try
            ' Reports the anchor cell (Row, Col) and the far corner (RowSel, ColSel) of the new
            ' selection.
            RaiseEvent SelChanged(FlexGrid.Row, FlexGrid.Col, FlexGrid.RowSel, FlexGrid.ColSel)
        Catch
        End Try
    End Sub

    Private Sub EditGrid_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel  '控制HSCROLLBAR的滚动
        Try
            With FlexGrid
                Dim intLen As Long
                Dim lngTime As Long
                ' With isControl set, the wheel scrolls columns; otherwise it scrolls rows. A
                ' notch is 120 units of Delta, so the step is Delta * count / 120; for example,
                ' Delta -120 with mWheelCols 3 gives -3, and LeftCol grows by 3.
                If isControl Then
                    intLen = e.Delta * mWheelCols / 120
                    If e.Delta > 0 Then
                        ' Scrolling left from within the first mWheelCols columns snaps to the
                        ' first non-fixed column instead of subtracting past it.
                        If .LeftCol <= mWheelCols Then
                            .LeftCol = FlexGrid.FixedCols
                        Else
                            .LeftCol -= intLen
                        End If
                    Else
                        ' Scrolling right when at least mWheelCols but fewer than twice that many
                        ' columns remain jumps LeftCol to the last column. For example, Cols 20,
                        ' LeftCol 15 and mWheelCols 3 leave 5, so LeftCol becomes 19.
                        If .Cols - .LeftCol < mWheelCols * 2 AndAlso .Cols - .LeftCol >= mWheelCols Then
                            .LeftCol = .Cols - 1
                        Else
                            .LeftCol -= intLen
                        End If
                    End If
                Else
                    ' Rows use the same step rule but only snap at the top, to FixedRows; any
                    ' exception from setting TopRow or LeftCol is swallowed by the Catch.
                    lngTime = e.Delta * mWheelRows / 120
                    If e.Delta > 0 Then
                        If .TopRow <= mWheelRows Then
                            .TopRow = FlexGrid.FixedRows
                        Else
                            .TopRow -= lngTime
                        End If
                    Else
                        .TopRow -= lngTime
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "事件申明"
#End Region

#Region "私有变量，常数所用到的变量 "

#End Region

#Region "对外属性接口代码"
    '-> 2.0
    <System.ComponentModel.Description("左右方向键是否移动当前单元格到下一个单元格。")> _
    Public Property ArrowMove() As Boolean
        Get
            ArrowMove = blnArrowMove
        End Get
        Set(ByVal Value As Boolean)
            blnArrowMove = Value
        End Set
    End Property
    Public Property BackColorBkg() As Color
        Get
            BackColorBkg = FlexGrid.BackColorBkg
        End Get
        Set(ByVal Value As Color)
            Try
                FlexGrid.BackColorBkg = Value
            Catch
            End Try
        End Set
    End Property
    Public Property BackColorFixed() As Color
        Get
            BackColorFixed = FlexGrid.BackColorFixed
        End Get
        Set(ByVal Value As Color)
            Try
                FlexGrid.BackColorFixed = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    Public Property ForeColorFixed() As Color
        Get
            ForeColorFixed = FlexGrid.ForeColorFixed
        End Get
        Set(ByVal Value As Color)
            Try
                FlexGrid.ForeColorFixed = Value
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property BackColorSel() As Color
        Get
            BackColorSel = FlexGrid.BackColorSel
        End Get
        Set(ByVal Value As Color)
            Try
                FlexGrid.BackColorSel = Value
                ' The edit box takes the selection colour so that an open editor matches the
                ' highlighted cell.
                txtEdit.BackColor = Value
            Catch ex As Exception
            End Try
        End Set
    End Property
    '-> 2.0
    Public Property BerthRight(Optional ByVal RowIndex As Integer = -1, Optional ByVal ColIndex As Integer = -1) As Boolean
        Get
            Try
                ' Outside edit mode, or on any error, the getter returns False. The value is the
                ' third SplitString-separated field (index 2) of the matching PropertyGrid cell,
                ' and negative indexes mean the current row or column.
                If Not blnEditMode Then Exit Property
                If RowIndex < 0 Then RowIndex = FlexGrid.Row
                If ColIndex < 0 Then ColIndex = FlexGrid.Col
                arrySplit = Split(PropertyGrid.TextMatrix(RowIndex, ColIndex), SplitString)
                BerthRight = CBln(arrySplit(2))
            Catch
            End Try
        End Get
        Set(ByVal Value As Boolean)
            Try
                If Not blnEditMode Then Exit Property
                ' These range exceptions are caught below before anything is changed, so an
                ' out-of-range set does nothing.
                If RowIndex > FlexGrid.Rows - 1 Then Throw New System.Exception("设置的当前『行(" & RowIndex & ")』超越表格的『最大行』范围！")
                If ColIndex > FlexGrid.Cols - 1 Then Throw New System.Exception("设置的当前『列(" & ColIndex & ")』超越表格的『最大列』范围！")
                ' A given row cancels the all-rows/all-columns flags; with no column, the value
                ' also becomes that row's default in blnArrayRow before BerthRight_SetCol applies
                ' it.
                If RowIndex >= 0 Then
                    blnAllRow.BerthRight.uOption = False
                    blnAllCol.BerthRight.uOption = False
                    If ColIndex < 0 Then blnArrayRow(2, RowIndex) = Value
                    BerthRight_SetCol(RowIndex, ColIndex, Value)
                Else
                    Dim intRow As Integer
                    Dim intCol As Integer

                    '-> 2.0
                    If ColIndex >= 0 Then
                        blnArrayCol(2, ColIndex) = Value
                        blnAllRow.BerthRight.uOption = False
                        blnAllCol.BerthRight.uOption = False
                    Else
                        For intCol = 0 To FlexGrid.Cols - 1
                            blnArrayCol(2, intCol) = Value
                        Next
                        For intRow = 0 To FlexGrid.Rows - 1
                            blnArrayRow(2, intRow) = Value
                        Next
                        blnAllRow.BerthRight.uOption = True
                        blnAllCol.BerthRight.uOption = True
                        blnAllRow.BerthRight.Value = Value
                        blnAllCol.BerthRight.Value = Value
                    End If

                    For intRow = 0 To FlexGrid.Rows - 1
                        BerthRight_SetCol(intRow, ColIndex, Value)
                    Next
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property
    <System.ComponentModel.Description("表格的脚注")> _
    Public Property FootNote() As String
        Get
            FootNote = lblFootNote.Text
        End Get
        Set(ByVal Value As String)
            Try
                ' Value is compared before trimming; a change hides the editor and recalculates
                ' sizing and scroll bars, since the footnote affects the layout.
                If lblFootNote.Text <> Value Then
                    lblFootNote.Text = Trim(Value)
                    If txtEdit.Visible Then txtEdit.Visible = False
                    SetWidthHeight()
                    RaiseScrollBarDisplay()
                End If
            Catch
            End Try
        End Set
    End Property
    Public Property FootNoteColor() As Color
        Get
            FootNoteColor = mFootNoteColor
        End Get
        Set(ByVal Value As Color)
            Try
                mFootNoteColor = Value
                lblFootNote.ForeColor = Value
            Catch
            End Try
        End Set
    End Property
    Public Property FootNoteFont() As Font
        Get
            FootNoteFont = lblFootNote.Font
        End Get
        Set(ByVal Value As Font)
            Try
                lblFootNote.Font = Value
                SetWidthHeight()
                RaiseScrollBarDisplay()
            Catch
            End Try
        End Set
    End Property
    Public Property FootNoteAlignment() As TypeAlignment
        Get
            FootNoteAlignment = mFootNoteAlignment
        End Get
        Set(ByVal Value As TypeAlignment)
            Try
                mFootNoteAlignment = Value
                ' EditGrid_Resize is called with placeholder arguments to lay out the control
                ' again for the new alignment.
                EditGrid_Resize(New Object, New EventArgs())
            Catch
            End Try
        End Set
    End Property
    Public Property Caption() As String
        Get
            Try
                Caption = lblCaption.Text
            Catch
            End Try
        End Get
        Set(ByVal Value As String)
            Try
                lblCaption.Text = Trim(Value)
                ' Changing the caption closes the editor and redoes sizing and layout.
                txtEdit.Visible = False : SetWidthHeight()
                EditGrid_Resize(New Object, New EventArgs())
            Catch
            End Try
        End Set
    End Property
    Public Property CaptionAlignment() As TypeAlignment
        Get
            CaptionAlignment = mvarCaptionAlignment
        End Get
        Set(ByVal Value As TypeAlignment)
            Try
                mvarCaptionAlignment = Value
                EditGrid_Resize(New Object, New EventArgs())
            Catch
            End Try
        End Set
    End Property

    Public Property CaptionColor() As Color
        Get
            CaptionColor = mvarCaptionColor
        End Get
        Set(ByVal Value As Color)
            Try
                mvarCaptionColor = Value
                lblCaption.ForeColor = Value
            Catch
            End Try
        End Set
    End Property
    <System.ComponentModel.Description("标题字体")> _
    Public Property CaptionFont() As System.Drawing.Font
        Get
            Try
                CaptionFont = lblCaption.Font
            Catch
            End Try
        End Get
        Set(ByVal Value As System.Drawing.Font)
            Try
                lblCaption.Font = Value
                ' Reassigning Caption to itself reruns its setter, so the layout is rebuilt with
                ' the new font.
                Caption = Caption
            Catch
            End Try
        End Set
    End Property

#End Region

End Class
