' Overlays an editable TextBox (txtEdit) on the current FlexGrid cell and keeps the two in step.
' Entering a cell reads that cell's settings string from the hidden PropertyGrid to decide whether
' to show the overlay and how to place the caret. Keys typed in the overlay move the current cell,
' which raises EnterCell again, and typed text is copied back into the cell. The shared flags
' blnHaltRespond, blnJump, isKeyDowning and blnExecuteKeyPress stop re-entry and decide whether
' KeyPress reaches the host. Load must run first in edit mode, because it sizes PropertyGrid to
' the grid and fills it.
Option Explicit On
Imports System.Math
Imports System.ComponentModel
Partial Public Class EditGrid
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(EditGrid))
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.lblCaption = New System.Windows.Forms.Label
        Me.FlexGrid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.txtEdit = New System.Windows.Forms.TextBox
        Me.PropertyGrid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.BackGrid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.BackPropertyGrid = New AxMSFlexGridLib.AxMSFlexGrid
        Me.lblFootNote = New System.Windows.Forms.Label
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackPropertyGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCaption
        '
        Me.lblCaption.AutoSize = True
        Me.lblCaption.BackColor = System.Drawing.Color.Transparent
        Me.lblCaption.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblCaption.Location = New System.Drawing.Point(0, 0)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(0, 19)
        Me.lblCaption.TabIndex = 0
        '
        'FlexGrid
        '
        Me.FlexGrid.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.FlexGrid.Location = New System.Drawing.Point(0, 19)
        Me.FlexGrid.Name = "FlexGrid"
        Me.FlexGrid.OcxState = CType(resources.GetObject("FlexGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.FlexGrid.Size = New System.Drawing.Size(223, 109)
        Me.FlexGrid.TabIndex = 1
        '
        'txtEdit
        '
        Me.txtEdit.AutoSize = False
        Me.txtEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.txtEdit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEdit.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txtEdit.ForeColor = System.Drawing.Color.Black
        Me.txtEdit.Location = New System.Drawing.Point(66, 40)
        Me.txtEdit.Name = "txtEdit"
        Me.txtEdit.Size = New System.Drawing.Size(56, 12)
        Me.txtEdit.TabIndex = 3
        Me.txtEdit.Text = "txtEdit"
        Me.txtEdit.Visible = False
        '
        'PropertyGrid
        '
        Me.PropertyGrid.Location = New System.Drawing.Point(84, 68)
        Me.PropertyGrid.Name = "PropertyGrid"
        Me.PropertyGrid.OcxState = CType(resources.GetObject("PropertyGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PropertyGrid.Size = New System.Drawing.Size(90, 60)
        Me.PropertyGrid.TabIndex = 4
        Me.PropertyGrid.Visible = False
        '
        'BackGrid
        '
        Me.BackGrid.Location = New System.Drawing.Point(34, 54)
        Me.BackGrid.Name = "BackGrid"
        Me.BackGrid.OcxState = CType(resources.GetObject("BackGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BackGrid.Size = New System.Drawing.Size(140, 58)
        Me.BackGrid.TabIndex = 5
        Me.BackGrid.Visible = False
        '
        'BackPropertyGrid
        '
        Me.BackPropertyGrid.Location = New System.Drawing.Point(44, 52)
        Me.BackPropertyGrid.Name = "BackPropertyGrid"
        Me.BackPropertyGrid.OcxState = CType(resources.GetObject("BackPropertyGrid.OcxState"), System.Windows.Forms.AxHost.State)
        Me.BackPropertyGrid.Size = New System.Drawing.Size(142, 52)
        Me.BackPropertyGrid.TabIndex = 6
        Me.BackPropertyGrid.Visible = False
        '
        'lblFootNote
        '
        Me.lblFootNote.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.lblFootNote.AutoSize = True
        Me.lblFootNote.BackColor = System.Drawing.Color.Transparent
        Me.lblFootNote.Location = New System.Drawing.Point(2, 132)
        Me.lblFootNote.Name = "lblFootNote"
        Me.lblFootNote.Size = New System.Drawing.Size(0, 17)
        Me.lblFootNote.TabIndex = 8
        '
        'EditGrid
        '
        Me.Controls.Add(Me.lblFootNote)
        Me.Controls.Add(Me.txtEdit)
        Me.Controls.Add(Me.FlexGrid)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.BackGrid)
        Me.Controls.Add(Me.BackPropertyGrid)
        Me.Controls.Add(Me.PropertyGrid)
        Me.Name = "EditGrid"
        Me.Size = New System.Drawing.Size(223, 148)
        CType(Me.FlexGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackPropertyGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' The fixed-cell color follows the parent only when it currently equals this control's own
    ''' BackColor. ToWin32 compares plain RGB, so a named color and an equal ARGB color still match.
    ''' </summary>
    Protected Overrides Sub OnParentBackColorChanged(ByVal e As EventArgs)
        Try
            If ColorTranslator.ToWin32(Me.FlexGrid.BackColorFixed) = ColorTranslator.ToWin32(Me.BackColor) Then
                Me.FlexGrid.BackColorFixed = Me.Parent.BackColor
            End If
            ' A missing Parent ends up in the empty Catch.
            Me.BackColor = Me.Parent.BackColor
        Catch
        End Try
        ' The base handler is called outside the Try, so subscribers are still notified when
        ' reading Parent fails.
        MyBase.OnParentBackColorChanged(e)
    End Sub

    Private Sub EditGrid_Load(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The caption label takes space only when it has text.
            Me.lblCaption.Visible = Me.lblCaption.Text <> ""

            Me.blnReDraw = Me.FlexGrid.Redraw

            ' The overlay uses the grid's selection colors, so an edited cell looks like a
            ' selected one.
            Me.txtEdit.BackColor = Me.FlexGrid.BackColorSel
            Me.txtEdit.ForeColor = Me.FlexGrid.ForeColorSel

            Me.txtEdit.Text = ""
            Me.txtEdit.Visible = False

            If Me.blnEditMode Then
                ' PropertyGrid mirrors the grid's size. Each of its cells holds a
                ' SplitString-separated settings string for the matching FlexGrid cell, which
                ' EnterCell and the Enter key read by field index.
                Me.PropertyGrid.Rows = Me.FlexGrid.Rows
                Me.PropertyGrid.Cols = Me.FlexGrid.Cols
                ' The first dimension is 0 to 3, giving four flags per row or column; for example,
                ' 10 grid rows give Boolean(3, 9).
                Me.blnArrayRow = New Boolean(3, Me.FlexGrid.Rows - 1) {}
                Me.blnArrayCol = New Boolean(3, Me.FlexGrid.Cols - 1) {}
                Me.blnAllRow.Edit.uOption = True
                Me.blnAllCol.Edit.uOption = True
                Me.blnAllRow.Edit.Value = True
                Me.blnAllCol.Edit.Value = True
                Me.blnAllRow.EnterMoveNext.uOption = True
                Me.blnAllCol.EnterMoveNext.uOption = True
                Me.blnAllRow.EnterMoveNext.Value = True
                Me.blnAllCol.EnterMoveNext.Value = True
                Me.blnAllRow.BerthRight.uOption = True
                Me.blnAllCol.BerthRight.uOption = True
                Me.blnAllRow.BerthRight.Value = True
                Me.blnAllCol.BerthRight.Value = True
                Me.blnAllRow.SelectedAll.uOption = True
                Me.blnAllCol.SelectedAll.uOption = True
                Me.blnAllRow.SelectedAll.Value = True
                Me.blnAllCol.SelectedAll.Value = True

                ' These calls come after the four option groups (Edit, EnterMoveNext, BerthRight,
                ' SelectedAll) are all set on, and cover every row and column.
                Me.InitArray(Me.blnArrayRow, -1, 0, 0, True, True)
                Me.InitArray(Me.blnArrayCol, -1, 0, 0, True, True)
                Me.InitPropertyGrid(0, Me.FlexGrid.Rows - 1, 0, Me.FlexGrid.Cols - 1)
            End If
        Catch objException As Exception
            ' The failure is shown in a message box with the exception text and is not rethrown,
            ' so the control still loads.
            MsgBox("加载" & Me.Name & "EditGrid控件时发生错误！描述：" & objException.Message, MsgBoxStyle.Exclamation, "编程期错误！")
        End Try
    End Sub

    Private Sub EditGrid_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' The flag stops re-entry while labels move and the scroll bar display is raised;
            ' Finally clears it even after an error.
            If blnHaltRespond Then Return
            Me.blnHaltRespond = True
            Select Case Me.mvarCaptionAlignment
                Case TypeAlignment.Center_Center, _
                    TypeAlignment.General
                    ' For example, a width of 223 and a label width of 60 give 111.5 - 30 = 81.5,
                    ' which converts to 82 (round half to even). For the caption, General means
                    ' centered.
                    Me.lblCaption.Left = (Me.Width / 2) - (Me.lblCaption.Width / 2)
                Case TypeAlignment.Left_Center
                    Me.lblCaption.Left = 1
                Case TypeAlignment.Right_Center
                    Me.lblCaption.Left = Me.Width - Me.lblCaption.Width - 1
            End Select
            '=======================================
            Select Case Me.mFootNoteAlignment
                Case TypeAlignment.Left_Center, _
                    TypeAlignment.General
                    ' For the foot note, General means left-aligned, unlike the caption.
                    Me.lblFootNote.Left = 1
                Case TypeAlignment.Center_Center
                    Me.lblFootNote.Left = (Me.Width / 2) - (Me.lblFootNote.Width / 2)
                Case TypeAlignment.Right_Center
                    Me.lblFootNote.Left = Me.Width - Me.lblFootNote.Width - 1
            End Select
            '==================================
            RaiseScrollBarDisplay()
        Catch
        Finally
            Me.blnHaltRespond = False
        End Try
    End Sub

    Private Sub FlexGrid_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.EnterCell
        ' The halt flag makes any EnterCell raised while this handler runs return at once.
        If Me.blnHaltRespond Then Return
        If Me.DesignMode Then Return
        Me.blnHaltRespond = True
        ' Errors move on to the next statement, so the flag reset further down always runs.
        On Error Resume Next
        If Not Me.blnJump Then
            ' This is the baseline for txtEdit_TextChanged, so loading the cell's text into the
            ' overlay does not count as a user change.
            Me.LastCellText = Me.FlexGrid.Text
            Dim intTop As Integer
            intTop = Me.FlexGrid.CellTop
            ' Fixed cells, a disabled grid or a locked control get no overlay. Only EnterCell is
            ' raised, and not while blnRowsColsChanged is set.
            If (Me.FlexGrid.Row >= Me.FlexGrid.FixedRows AndAlso Me.FlexGrid.Col >= Me.FlexGrid.FixedCols AndAlso Me.FlexGrid.Enabled) = False OrElse Me.blnLocked = True Then
                Me.txtEdit.Visible = False
                If Not Me.blnRowsColsChanged Then RaiseEvent EnterCell(Me.FlexGrid.Row, Me.FlexGrid.Col)
            Else
                With Me.FlexGrid
                    Dim strInfo As String
                    Me.blnJump = True
                    If Me.txtEdit.Visible Then Me.txtEdit.Visible = False
                    ' ScanBerth runs while the arrow-jump flags set by txtEdit_KeyDown still hold.
                    ' They are cleared right after, so they apply to this one cell entry only.
                    Me.ScanBerth()
                    Me.blnArrowLeftJump = False
                    Me.blnArrowUpJump = False
                    Me.blnJump = False
                    If Me.blnEditMode AndAlso Me.blnLocked = False AndAlso Me.blnActiveControl Then
                        ' Field 0 = "1" allows editing. Field 1 = "1" selects all the text.
                        ' Otherwise field 2 puts the caret at the end (True) or at the start.
                        strInfo = Me.PropertyGrid.TextMatrix(.Row, .Col)
                        Me.arrySplit = Split(strInfo, SplitString, , CompareMethod.Binary)
                        If Me.arrySplit(0) = "1" Then
                            ' Cell positions are in twips; dividing by 15 gives pixels at 96 DPI.
                            ' For example, CellLeft 1500 puts the overlay 100 px right of the
                            ' grid's Left.
                            Me.txtEdit.Location = New Point(Me.FlexGrid.Left + (Me.FlexGrid.CellLeft) / 15, Me.FlexGrid.Top + (Me.FlexGrid.CellTop) / 15)
                            ' In flat style the overlay fills the cell; otherwise it is one pixel
                            ' narrower and shorter. For example, CellWidth 1200 gives 80 or 79.
                            Me.txtEdit.Size = New Size(IIf(Me.blnFlatManner, (.CellWidth) / 15, (.CellWidth / 15 - 1)), IIf(Me.blnFlatManner, (.CellHeight) / 15, (.CellHeight / 15 - 1)))
                            Me.txtEdit.Text = .Text
                            If Me.arrySplit(1) = "1" Then
                                Me.txtEdit.SelectAll()
                            Else
                                If Me.CBln(Me.arrySplit(2)) Then
                                    Me.txtEdit.SelectionStart = Len(Me.txtEdit.Text)
                                Else
                                    Me.txtEdit.SelectionStart = 0
                                End If
                            End If
                            ' The overlay is shown, refreshed and focused only after its text and
                            ' selection are set, so later keystrokes land in it.
                            Me.txtEdit.Visible = True
                            Me.txtEdit.Refresh()
                            Me.txtEdit.Focus()
                        Else
                            If Me.txtEdit.Visible Then Me.txtEdit.Visible = False
                        End If
                    Else
                        If Me.txtEdit.Visible Then Me.txtEdit.Visible = False
                    End If
                End With
                If Not Me.blnRowsColsChanged Then RaiseEvent EnterCell(Me.FlexGrid.Row, Me.FlexGrid.Col)
            End If
        End If
        Me.SetSelectionMode()
        ' Before RowChanged is raised, the old row is clamped into the data rows. For example,
        ' intLastRow 12 with Rows = 10 is reported as 9, and 0 with one fixed row as 1. A changed
        ' data source raises the event even for the same row.
        If Me.intLastRow <> Me.FlexGrid.Row OrElse Me.blnDataSourceChanged Then
            If Me.intLastRow < Me.FlexGrid.FixedRows Then
                Me.intLastRow = Me.FlexGrid.FixedRows
            ElseIf Me.intLastRow > Me.FlexGrid.Rows - 1 Then
                Me.intLastRow = Me.FlexGrid.Rows - 1
            End If
            RaiseEvent RowChanged(Me.intLastRow, Me.FlexGrid.Row)
            Me.intLastRow = Me.FlexGrid.Row

            Me.IsRaiseRowChanged = True
        End If
        ' Same clamping as for rows; for example, a stored column 0 with FixedCols = 1 is reported
        ' as 1.
        If Me.intLastCol <> Me.FlexGrid.Col OrElse Me.blnDataSourceChanged Then
            If Me.intLastCol < Me.FlexGrid.FixedCols Then
                Me.intLastCol = Me.FlexGrid.FixedCols
            ElseIf Me.intLastCol > Me.FlexGrid.Cols - 1 Then
                Me.intLastCol = Me.FlexGrid.Cols - 1
            End If
            RaiseEvent ColChanged(Me.intLastCol, Me.FlexGrid.Col)
            Me.intLastCol = Me.FlexGrid.Col

            Me.IsRaiseColChanged = True
        End If
        Me.blnHaltRespond = False
        ' Re-read after the events above, because handlers may have moved or changed the current
        ' cell.
        Me.LastCellText = Me.FlexGrid.Text
        With Me.txtEdit
            If .Visible Then
                ' Only when the grid's background equals its selection color does the overlay take
                ' the cell's own colors; a black cell background falls back to the selection
                ' color.
                If Me.FlexGrid.BackColor.ToArgb = Me.FlexGrid.BackColorSel.ToArgb Then
                    If .BackColor.ToArgb <> Me.FlexGrid.CellBackColor.ToArgb Then
                        .BackColor = IIf(Me.FlexGrid.CellBackColor.ToArgb = Color.Black.ToArgb, Me.FlexGrid.BackColorSel, Me.FlexGrid.CellBackColor)
                        .ForeColor = Me.FlexGrid.CellForeColor
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub EditGrid_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Try
            ' Exceptions from the host's handler are swallowed here.
            RaiseEvent MouseDown(sender, e)
        Catch
        End Try
    End Sub

    Private Sub FlexGrid_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlexGrid.RowColChange
        Try
            ' Internal moves that set IsInsideRowColChanged raise no CellChanged and leave lastRow
            ' and lastCol as they are. These fields are tracked apart from intLastRow and
            ' intLastCol.
            If Me.IsInsideRowColChanged Then Exit Sub
            RaiseEvent CellChanged(Me.lastRow, Me.lastCol, Me.FlexGrid.Row, Me.FlexGrid.Col)
            Me.lastRow = Me.FlexGrid.Row
            Me.lastCol = Me.FlexGrid.Col
        Catch
        End Try
    End Sub

    Private Sub txtEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEdit.KeyDown
        Try
            ' isControl and isKeyDown are only set in this handler, never cleared.
            ' txtEdit_TextChanged uses isKeyDown to mark the change source as Key.
            If e.Shift OrElse e.Control Then
                Me.isControl = True
            End If
            Me.isKeyDown = True
            If blnHaltRespond = True AndAlso Me.IsInsideRowColChanged Then
                Exit Sub
            End If
            Me.isKeyDowning = True
            Me.blnArrowLeftJump = False
            Me.blnArrowUpJump = False
            ' KeyPress passes to the host only if this stays True; the cases below clear it for
            ' keys they consume.
            blnExecuteKeyPress = True
            Select Case e.KeyCode
                Case System.Windows.Forms.Keys.Enter
                    If Not Me.DesignMode Then
                        ' The host sees Enter first; setting Handled cancels the move. Enter with
                        ' Shift, Control or Alt never moves.
                        RaiseEvent KeyDown(Me, e)
                    End If
                    If e.Shift OrElse e.Control OrElse e.Alt Then
                        blnExecuteKeyPress = False
                    Else

                        If e.Handled Then
                            blnExecuteKeyPress = False
                            Exit Select
                        End If
                        e.Handled = True
                        If Me.blnEditMode And Me.blnLocked = False Then
                            Me.arrySplit = Split(PropertyGrid.TextMatrix(FlexGrid.Row, FlexGrid.Col), Me.SplitString, , CompareMethod.Binary)


                            ' Field 3 enables moving on Enter. While Col is at most
                            ' mvarAutoNextRowCol - 1, the caret steps right; otherwise it wraps to
                            ' the first non-fixed column of the next row. For example, with
                            ' mvarAutoNextRowCol = 3, Col 2 goes to 3 and Col 3 wraps. On the last
                            ' row, a row is appended first.
                            If Me.CBln(Me.arrySplit(3)) Then
                                Me.blnExecuteKeyPress = False
                                If FlexGrid.Col <= Me.mvarAutoNextRowCol - 1 Then
                                    FlexGrid.Col += 1
                                Else
                                    If Me.blnLocked Then Exit Sub
                                    If FlexGrid.Row = FlexGrid.Rows - 1 Then Me.Rows = FlexGrid.Rows + 1
                                    FlexGrid.Row += 1
                                    FlexGrid.Col = FlexGrid.FixedCols
                                End If
                            End If
                        End If

                    End If
                Case System.Windows.Forms.Keys.Up
                    ' Up stops at the first non-fixed row. blnArrowUpJump tells the EnterCell that
                    ' follows that the move came from the Up arrow.
                    If Me.FlexGrid.Row >= Me.FlexGrid.FixedRows + 1 Then
                        Me.blnArrowUpJump = True
                        Me.FlexGrid.Row -= 1
                    End If
                    e.Handled = True
                Case System.Windows.Forms.Keys.Down
                    ' Down stops at the last row, which is Rows - 2 before the step.
                    If Me.FlexGrid.Row <= Me.FlexGrid.Rows - 2 Then
                        Me.FlexGrid.Row += 1
                    End If
                    e.Handled = True
                Case System.Windows.Forms.Keys.Left
                    If Me.FlexGrid.Col >= Me.FlexGrid.FixedCols Then
                        ' Left leaves the cell when ArrowMove is set or the caret is at the start
                        ' with nothing selected. A selection is instead collapsed to the start and
                        ' the caret stays in the cell.
                        If Me.ArrowMove OrElse (Me.txtEdit.SelectionLength <= 0 And Me.txtEdit.SelectionStart <= 0) Then
                            Me.blnArrowLeftJump = True
                            e.Handled = True
                            If Me.FlexGrid.Col > Me.FlexGrid.FixedCols Then Me.FlexGrid.Col -= 1
                        ElseIf Me.txtEdit.SelectionLength > 0 Then
                            Me.blnArrowLeftJump = True
                            e.Handled = True
                            Me.txtEdit.SelectionLength = 0
                            Me.txtEdit.SelectionStart = 0
                        End If
                    End If
                Case System.Windows.Forms.Keys.Right
                    If Me.FlexGrid.Col <= Me.FlexGrid.Cols - 2 Then
                        ' Right leaves the cell only when ArrowMove is set or the caret is at the
                        ' end of the text. Otherwise Handled stays False and the caret moves
                        ' within the text.
                        If Me.ArrowMove OrElse Me.txtEdit.SelectionStart >= Len(Me.txtEdit.Text) Then
                            e.Handled = True
                            Me.FlexGrid.Col += 1
                        End If
                    End If
                Case System.Windows.Forms.Keys.Delete
                    If Not Me.DesignMode Then
                        RaiseEvent KeyDown(Me, e)
                    End If
                    ' A host that handles Delete skips all of the built-in behavior below.
                    If e.Handled Then
                        Me.blnExecuteKeyPress = False
                        Exit Sub
                    End If
                    If Me.blnLocked = False Then
                        ' Ctrl+Delete removes the current row, column or both, as DeleteRowCol
                        ' says, unless blnDeleteRowCol is None. Plain Delete acts on the cell only
                        ' while the overlay is hidden; while it is visible, the key edits the text
                        ' as usual.
                        If e.Control Then
                            If Me.blnDeleteRowCol <> DeleteRowColType.None Then
                                Select Case Me.DeleteRowCol
                                    Case DeleteRowColType.CurrentRow
                                        Me.RemoveRow(Me.FlexGrid.Row, -1)
                                    Case DeleteRowColType.CurrentCol
                                        Me.RemoveCol(Me.FlexGrid.Col, -1)
                                    Case DeleteRowColType.CurrentBoth
                                        Me.RemoveRow(Me.FlexGrid.Row, -1)
                                        Me.RemoveCol(Me.FlexGrid.Col, -1)
                                End Select
                                e.Handled = True
                            End If
                        ElseIf Me.blnDeleteCell Then
                            If Not Me.txtEdit.Visible Then
                                Me.txtEdit.Text = ""
                                Me.FlexGrid.TextMatrix(FlexGrid.Row, FlexGrid.Col) = ""
                                e.Handled = True
                            End If
                        Else
                            If Not Me.txtEdit.Visible Then
                                e.Handled = True
                                Me.FlexGrid.Focus()
                            End If
                        End If
                    End If
                ' Home, End, PageUp and PageDown jump to the first or last non-fixed column or
                ' row, and are not marked Handled.
                Case System.Windows.Forms.Keys.Home
                    If Me.FlexGrid.Cols > Me.FlexGrid.FixedCols Then
                        Me.FlexGrid.Col = Me.FlexGrid.FixedCols
                    End If
                Case System.Windows.Forms.Keys.End
                    If Me.FlexGrid.Cols > Me.FlexGrid.FixedCols Then
                        Me.FlexGrid.Col = Me.FlexGrid.Cols - 1
                    End If
                Case System.Windows.Forms.Keys.PageUp
                    If Me.FlexGrid.Rows > Me.FlexGrid.FixedRows Then
                        Me.FlexGrid.Row = Me.FlexGrid.FixedRows
                    End If
                Case System.Windows.Forms.Keys.PageDown
                    If Me.FlexGrid.Rows > Me.FlexGrid.FixedRows Then
                        Me.FlexGrid.Row = Me.FlexGrid.Rows - 1
                    End If
                Case Else
                    If Not Me.DesignMode Then
                        RaiseEvent KeyDown(Me, e)
                    End If
                    ' Other keys reach KeyPress only when the host did not handle them and the
                    ' overlay is showing.
                    If e.Handled OrElse Me.txtEdit.Visible = False Then
                        Me.blnExecuteKeyPress = False
                    End If
            End Select
            Me.isKeyDowning = False
        Catch objException As Exception
            ' Clearing the flag on error stops KeyPress from being blocked for good.
            Me.isKeyDowning = False
        Finally
        End Try
    End Sub

    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEdit.KeyPress
        Try
            ' Characters are dropped while halted, locked, inside KeyDown, or after KeyDown
            ' consumed the key; otherwise the host may still cancel them. The halt flag is cleared
            ' on every call.
            If Me.blnHaltRespond OrElse Me.blnLocked OrElse Me.isKeyDowning OrElse Me.blnExecuteKeyPress = False Then
                e.Handled = True
            Else
                RaiseEvent KeyPress(sender, e)
            End If
            Me.blnHaltRespond = False
        Catch objException As Exception
            Me.blnHaltRespond = False
        Finally
        End Try
    End Sub

    Private Sub txtEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.TextChanged
        Try
            ' Every overlay edit is written to the current cell at once, even when locked, so the
            ' grid and the overlay never hold different text. An overlay not shown covers no cell:
            ' its design text (set before the grid is created) and the clearing on Load (a grid
            ' filled while hidden loads when first shown) stay out of the current cell.
            If Me.txtEdit.Visible AndAlso Me.Created Then Me.FlexGrid.Text = Me.txtEdit.Text
            ' CellTextChanged is raised only on a real change against LastCellText, so the same
            ' text set twice raises it once.
            If Not Me.blnLocked AndAlso Not Me.blnHaltRespond AndAlso Me.LastCellText <> Me.txtEdit.Text Then
                Me.LastCellText = Me.txtEdit.Text
                If Me.isKeyDown Then
                    RaiseEvent CellTextChanged(Me.FlexGrid.Row, Me.FlexGrid.Col, RaiseObject.Key)
                Else
                    RaiseEvent CellTextChanged(Me.FlexGrid.Row, Me.FlexGrid.Col, RaiseObject.Other)
                End If
            End If
        Catch
        End Try
    End Sub
    Private Sub txtEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.Click
        ' Clicks on the overlay are forwarded with the grid as sender, so the host sees them as
        ' grid clicks.
        FlexGrid_ClickEvent(Me.FlexGrid, New EventArgs)
    End Sub
    Private Sub txtEdit_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEdit.DoubleClick
        Try
            ' Double-clicks are forwarded the same way, and any exception is swallowed.
            FlexGrid_DblClick(Me.FlexGrid, New EventArgs)
        Catch
        End Try
    End Sub
End Class
