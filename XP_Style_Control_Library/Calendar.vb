' A month-view date picker built from a 6-by-7 grid of day labels named lblCalendar plus a row and
' a column digit, each paired with a lblLunch label of the same suffix. Value holds the selected
' date, and its setter writes the year and month labels and redraws through lblMonth_TextChanged,
' which fills the grid and highlights the cell for Value's day. The year and month drop lists, the
' previous, next and today labels, and clicks on blank cells all move the view by rewriting those
' two labels, whose TextChanged handlers redraw. Clicking a filled cell rebuilds Value from the
' labels and raises Click; the hover border uses two shared fields to remember the one outlined
' cell.
Imports System.ComponentModel
<DefaultEvent("Click")> Partial Public Class Calendar

    ''' <summary>
    ''' Colour painted on the selected day and its lblLunch partner, in both the click handler and
    ''' the redraw.
    ''' </summary>
    Private mvarBackColorSel As Color = ColorTranslator.FromWin32(RGB(177, 195, 213))
    Public Event Click(ByVal sender As Object, ByVal e As EventArgs)
    Public Event DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Selected date; the redraw compares it with the shown year and month to decide whether any
    ''' cell is highlighted.
    ''' </summary>
    Private mValue As Date
    Private mClickBackColor As Color
    ''' <summary>
    ''' True while a cell carries the hover border; LastControlName names that cell so the next
    ''' MouseEnter can clear it.
    ''' </summary>
    Dim blnMouseEnter As Boolean = False
    Dim LastControlName As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnParentBackColorChanged(ByVal e As System.EventArgs)
        ' This copies the direct parent's color.
        Me.BackColor = Me.Parent.BackColor
    End Sub

    Public Property BackColorSel() As Color
        Get
            BackColorSel = mvarBackColorSel
        End Get
        Set(ByVal Value As Color)
            mvarBackColorSel = Value
        End Set
    End Property

    Private Sub lblYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYear.Click
        lstYear.Visible = Not lstYear.Visible
        If lstYear.Visible Then lstYear.Focus()
    End Sub

    Private Sub lblMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMonth.Click
        lstMonth.Visible = Not lstMonth.Visible
        If lstMonth.Visible Then lstMonth.Focus()
    End Sub

    ''' <summary>
    ''' The control is sized to the border label, and the year list is filled with 151 entries, 1900
    ''' to 2050, so a year's list index is the year minus 1900.
    ''' </summary>
    Private Sub ChinaCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Short
        Me.Size = Me.lblBorder.Size
        lstYear.Location = New System.Drawing.Point(20, 22)
        lstMonth.Location = New System.Drawing.Point(78, 22)
        lblYear.Text = Now.Year
        lblMonth.Text = Now.Month & "月"
        Me.lblWeek1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblWeek2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblWeek3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblWeek4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblWeek5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblWeek6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblWeek7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lstYear.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lstMonth.Font = New System.Drawing.Font("宋体", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))

        I = 150
        Me.lstYear.Items.Clear()
        For I = 0 To 150
            Me.lstYear.Items.Add(CStr(1900 + I))
        Next

        ' Setting Value writes the labels in "2024" and "03" form and redraws; the explicit redraw
        ' that follows covers the case where the label texts did not change and so raised no
        ' TextChanged.
        Value = Now.Today
        lblMonth_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Either list closes as soon as focus moves elsewhere, so an open list never outlives a click
    ''' outside it.
    ''' </summary>
    Private Sub lstYear_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstYear.Leave
        lstYear.Visible = False
    End Sub

    Private Sub lstMonth_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMonth.Leave
        lstMonth.Visible = False
    End Sub

    Private Sub lstYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstYear.Click
        ' A year outside 1900 to 2050 opens the list with nothing selected, so Enter has no year to take.
        If lstYear.SelectedIndex < 0 Then Exit Sub
        lblYear.Text = lstYear.Items.Item(lstYear.SelectedIndex)
        lblYear.Refresh()
        lstYear.Visible = False
    End Sub

    Private Sub lstMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMonth.Click
        ' Commits whatever index is selected; the previous and next handlers set SelectedIndex
        ' first and then call this to apply it.
        lblMonth.Text = lstMonth.Items.Item(lstMonth.SelectedIndex)
        lblMonth.Refresh()
        lstMonth.Visible = False
    End Sub

    ''' <summary>
    ''' Preselects the shown month: Val reads the leading digits of both "03" and "3月", so either
    ''' gives 3, which becomes index 2.
    ''' </summary>
    Private Sub lstMonth_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMonth.VisibleChanged
        If lstMonth.Visible Then
            lstMonth.SelectedIndex = Val(lblMonth.Text) - 1
            lstMonth.Focus()
        End If
    End Sub

    Private Sub lstYear_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstYear.VisibleChanged
        If lstYear.Visible Then
            ' For "2024" the index is 124; a year outside the list clears the selection with -1
            ' instead of throwing.
            Dim YearIndex As Integer = CInt(Val(lblYear.Text)) - 1900
            If YearIndex >= 0 AndAlso YearIndex < lstYear.Items.Count Then
                lstYear.SelectedIndex = YearIndex
            Else
                lstYear.SelectedIndex = -1
            End If
            lstYear.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the highlighted entry through the click handler, and Escape closes the list
    ''' without changing the view.
    ''' </summary>
    Private Sub lstYear_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstYear.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                lstYear_Click(sender, e)
            Case System.Windows.Forms.Keys.Escape
                lstYear.Visible = False
        End Select
    End Sub

    Private Sub lstMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstMonth.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                lstMonth_Click(sender, e)
            Case System.Windows.Forms.Keys.Escape
                lstMonth.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Changing Value always redraws the grid, so the highlighted cell follows the new day.
    ''' </summary>
    Public Property Value() As Date
        Get
            Return mValue
        End Get
        Set(ByVal Value As Date)


            mValue = Value
            lblYear.Text = Format(Value, "yyyy")
            ' The month is written as two digits here, while other paths write forms such as "3月";
            ' every reader goes through Val so both parse to the same number.
            lblMonth.Text = Format(Value, "MM")
            lblMonth_TextChanged(lblMonth, New System.EventArgs)


        End Set
    End Property

    ''' <summary>
    ''' Returns the label text rather than Value, so it reflects the month being viewed, which may
    ''' differ from the selected date.
    ''' </summary>
    Public ReadOnly Property Year() As String
        Get
            Year = lblYear.Text
        End Get

    End Property

    Public ReadOnly Property Month() As String
        Get
            Month = lblMonth.Text
        End Get
    End Property

    ''' <summary>
    ''' Unlike Year and Month, this comes from Value, always as two digits such as "05".
    ''' </summary>
    Public ReadOnly Property Day() As String
        Get
            Day = Format(Value, "dd")
        End Get
    End Property

    Public Property ClickBackColor() As Color
        Get
            ClickBackColor = mClickBackColor
        End Get
        Set(ByVal Value As Color)
            mClickBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Jumps to today: Value's setter already redraws, and the labels are then rewritten in the
    ''' "3月" style and redrawn once more.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Value = DateAndTime.Today
        lblYear.Text = Value.Year
        lblMonth.Text = Value.Month & "月"
        lblMonth_TextChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Moves to the next month. For month m below 12, index m in the month list is the month after
    ''' the one at index m-1; in December the year index moves up by one and the month goes to index
    ''' 0, except in 2050, the list's last year, where nothing happens.
    ''' </summary>
    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        If Val(lblMonth.Text) < 12 Then
            lstMonth.SelectedIndex = Val(lblMonth.Text)
            lstMonth_Click(sender, e)
        Else
            If Val(lblYear.Text) < 2050 Then
                lstYear.SelectedIndex = Val(lblYear.Text) - 1900 + 1
                lstMonth.SelectedIndex = 0
                lstYear_Click(sender, e)
                lstMonth_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves to the previous month. For m above 1, index m-2 is the month before; in January the
    ''' year index moves down by one and the month goes to index 11, except in 1900, the list's
    ''' first year.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        If Val(lblMonth.Text) > 1 Then
            lstMonth.SelectedIndex = Val(lblMonth.Text) - 2
            lstMonth_Click(sender, e)
        Else
            If Val(lblYear.Text) > 1900 Then
                lstYear.SelectedIndex = Val(lblYear.Text) - 1900 - 1
                lstMonth.SelectedIndex = 11
                lstYear_Click(sender, e)
                lstMonth_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank cell moves the view to the neighbouring month, while a filled cell selects its day
    ''' and raises Click.
    ''' </summary>
    Private Sub picDay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCalendar10.Click, lblCalendar46.Click, lblCalendar45.Click, lblCalendar44.Click, lblCalendar43.Click, lblCalendar42.Click, lblCalendar41.Click, lblCalendar40.Click, lblCalendar33.Click, lblCalendar32.Click, lblCalendar31.Click, lblCalendar30.Click, lblCalendar36.Click, lblCalendar35.Click, lblCalendar34.Click, lblCalendar66.Click, lblCalendar65.Click, lblCalendar64.Click, lblCalendar63.Click, lblCalendar62.Click, lblCalendar61.Click, lblCalendar60.Click, lblCalendar56.Click, lblCalendar55.Click, lblCalendar54.Click, lblCalendar53.Click, lblCalendar52.Click, lblCalendar51.Click, lblCalendar50.Click, lblCalendar22.Click, lblCalendar21.Click, lblCalendar20.Click, lblCalendar26.Click, lblCalendar25.Click, lblCalendar24.Click, lblCalendar23.Click, lblCalendar15.Click, lblCalendar14.Click, lblCalendar13.Click, lblCalendar12.Click, lblCalendar16.Click, lblCalendar11.Click

        Dim Ctl As System.Windows.Forms.Control
        Dim DayString As String

        ' The last two characters of the name are the row and column, e.g. "lblCalendar34" gives
        ' "34".
        DayString = Trim(Mid(sender.name, Len(sender.name) - 1, 2))
        If sender.text = "" Then
            ' Blank cells at the top of the grid have suffixes 10 to 16, which are at most 21, so
            ' they go to the previous month; trailing blanks in rows 5 and 6 go to the next month.
            If Val(DayString) <= 21 Then
                Label1_Click(sender, e)
            Else
                Label2_Click(sender, e)
            End If

        Else


            With Me
                For Each Ctl In .Controls

                    If TypeOf Ctl Is Label Then
                        If Ctl.name = "lblCalendar" & DayString Or Ctl.Name = "lblLunch" & DayString Then
                            Ctl.BackColor = Me.mvarBackColorSel
                            If Ctl.name = "lblCalendar" & DayString Then
                                ' Value is rebuilt from the label texts; the month label holds "03" or
                                ' "3月", so its number is taken. This assignment reruns the redraw
                                ' through the Value setter.
                                Value = CDate(lblYear.Text & "-" & Val(lblMonth.Text) & "-" & Ctl.Text)
                            End If
                        Else
                            ' Labels whose last two characters do not read as a number, such as
                            ' lblWeek1 or Label2, give 0 and keep their own colour.
                            If Val(Trim(Mid(Ctl.Name, Len(Ctl.Name) - 1, 2))) <> 0 Then
                                Ctl.BackColor = Color.White
                            End If
                        End If
                    End If
                Next

            End With
            ' Raised after Value is rebuilt and the grid redrawn, so handlers read the new date.
            RaiseEvent Click(Me, e)
        End If
    End Sub
    ''' <summary>
    ''' A year change redraws through the month handler, so both labels lead to one redraw routine.
    ''' </summary>
    Private Sub lblYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblYear.TextChanged
        lblMonth_TextChanged(sender, e)
    End Sub

    Private Sub lblMonth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMonth.TextChanged
        Dim Ctl As System.Windows.Forms.Control
        Dim Today As Date
        Dim FirstWeekDay As Short
        Dim MaxDay As Short
        Dim OperDay As Short
        Dim I As Short, J As Short
        Dim blnFireTodayChangeEvent As Boolean
        Dim strTodayCtlname As String

        Try

            ' Any range error drops into the empty Catch below, and the grid keeps its
            ' previous contents.
            Today = New Date(CInt(Val(lblYear.Text)), CInt(Val(lblMonth.Text)), 1)

            ' Column 0 takes the month's first day when it falls on Sunday, through to column 6
            ' for Saturday.
            Select Case Today.DayOfWeek
                Case DayOfWeek.Sunday
                    FirstWeekDay = 0
                Case DayOfWeek.Monday
                    FirstWeekDay = 1
                Case DayOfWeek.Tuesday
                    FirstWeekDay = 2
                Case DayOfWeek.Wednesday
                    FirstWeekDay = 3
                Case DayOfWeek.Thursday
                    FirstWeekDay = 4
                Case DayOfWeek.Friday
                    FirstWeekDay = 5
                Case DayOfWeek.Saturday
                    FirstWeekDay = 6
            End Select

            OperDay = 0
            ' Gives the month's length, e.g. 29 for February 2024.
            MaxDay = DateTime.DaysInMonth(lblYear.Text, Val(lblMonth.Text))
            ' Trace for March 2024: the 1st is a Friday, so FirstWeekDay is 5; row 1 blanks
            ' columns 0 to 4 and holds 1 and 2, rows 2 to 5 hold 3 to 30, and row 6 holds 31 in
            ' column 0 followed by blanks.
            For I = 1 To 6
                For J = 0 To 6
                    If (I = 1 And J < FirstWeekDay) OrElse (OperDay >= MaxDay) Then
                        FillControl("lblCalendar" & I & J, "")
                        FillControl("lblLunch" & I & J, "")
                    Else

                        OperDay += 1
                        FillControl("lblCalendar" & I & J, OperDay)
                    End If

                Next J
            Next I

            'Setting Today  -------------------------------------------
            strTodayCtlname = 0
            ' True only when the grid shows Value's own year and month; otherwise no cell is
            ' highlighted.
            blnFireTodayChangeEvent = Value.Year = Val(lblYear.Text) And Value.Month = Val(lblMonth.Text)
            ' Finds the day label whose number equals Value's day; blank cells read as 0 and never
            ' match, and each day appears once, so the first match is the only one.
            For Each Ctl In Me.Controls


                If TypeOf Ctl Is Label AndAlso Mid(Ctl.Name, 1, 11) = "lblCalendar" Then
                    If Val(Ctl.Text) = Value.Day Then
                        strTodayCtlname = Trim(Mid(Ctl.Name, Len(Ctl.Name) - 1, 2))
                        Exit For
                    End If
                End If

            Next

            ' Repaints every grid label: the found day and its lblLunch partner get the selection
            ' colour when the month matches, and every other numbered label goes white.
            For Each Ctl In Me.Controls
                If TypeOf Ctl Is Label Then
                    ' Skips labels without a numeric suffix, just as the click handler does, so
                    ' headers and buttons keep their colour.
                    If Val(Trim(Mid(Ctl.Name, Len(Ctl.Name) - 1, 2))) = 0 Then GoTo [Continue]
                    If Ctl.Name = "lblCalendar" & strTodayCtlname Or Ctl.Name = "lblLunch" & strTodayCtlname Then

                        If blnFireTodayChangeEvent Then
                            Ctl.BackColor = Me.mvarBackColorSel
                        Else
                            Ctl.BackColor = Color.White
                        End If

                    Else
                        Ctl.BackColor = Color.White

                    End If
                End If
[Continue]:
            Next

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Sets the text of the first label whose name matches; a name with no matching label changes
    ''' nothing.
    ''' </summary>
    Private Sub FillControl(ByVal ControlName As String, ByVal FillString As String)
        Dim Ctl As System.Windows.Forms.Control
        For Each Ctl In Me.Controls
            If TypeOf Ctl Is Label Then
                If Ctl.Name = ControlName Then
                    Ctl.Text = FillString
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any resize is undone, keeping the control the size of its border label.
    ''' </summary>
    Private Sub ChinaCalendar_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Size = Me.lblBorder.Size
    End Sub

    ''' <summary>
    ''' Keeps at most one cell outlined: the outline moves to the entered cell and is removed from
    ''' the previously outlined one.
    ''' </summary>
    Private Sub lblCalendar10_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCalendar10.MouseEnter, lblCalendar60.MouseEnter, lblCalendar61.MouseEnter, lblCalendar62.MouseEnter, lblCalendar63.MouseEnter, lblCalendar64.MouseEnter, lblCalendar65.MouseEnter, lblCalendar66.MouseEnter, lblCalendar50.MouseEnter, lblCalendar51.MouseEnter, lblCalendar52.MouseEnter, lblCalendar53.MouseEnter, lblCalendar54.MouseEnter, lblCalendar55.MouseEnter, lblCalendar56.MouseEnter, lblCalendar40.MouseEnter, lblCalendar41.MouseEnter, lblCalendar42.MouseEnter, lblCalendar43.MouseEnter, lblCalendar44.MouseEnter, lblCalendar45.MouseEnter, lblCalendar46.MouseEnter, lblCalendar30.MouseEnter, lblCalendar31.MouseEnter, lblCalendar32.MouseEnter, lblCalendar33.MouseEnter, lblCalendar34.MouseEnter, lblCalendar35.MouseEnter, lblCalendar36.MouseEnter, lblCalendar20.MouseEnter, lblCalendar21.MouseEnter, lblCalendar22.MouseEnter, lblCalendar23.MouseEnter, lblCalendar24.MouseEnter, lblCalendar25.MouseEnter, lblCalendar26.MouseEnter, lblCalendar16.MouseEnter, lblCalendar15.MouseEnter, lblCalendar14.MouseEnter, lblCalendar13.MouseEnter, lblCalendar12.MouseEnter, lblCalendar11.MouseEnter
        Dim Ctl As System.Windows.Forms.Control
        ' Changing the border makes the cell's window again under Mono, which raises MouseEnter once more.
        If blnMouseEnter = True AndAlso LastControlName = sender.name Then Exit Sub
        ' The leave handler keeps the border while the pointer is still inside, so a cell can stay
        ' outlined until the next entry clears it here.
        If blnMouseEnter = True Then
            blnMouseEnter = False
            For Each Ctl In Me.Controls
                If TypeOf Ctl Is Label Then
                    If Ctl.Name = LastControlName Then
                        Dim objLabel As Label
                        objLabel = Ctl
                        objLabel.BorderStyle = BorderStyle.None
                    End If

                End If
            Next
        End If
        ' Blank cells get no outline, and the hover state stays cleared.
        If sender.text <> "" Then
            sender.BorderStyle = BorderStyle.FixedSingle
            blnMouseEnter = True
            LastControlName = sender.name
        End If
    End Sub

    Private Sub lblCalendar10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCalendar10.MouseLeave, lblCalendar60.MouseLeave, lblCalendar61.MouseLeave, lblCalendar62.MouseLeave, lblCalendar63.MouseLeave, lblCalendar64.MouseLeave, lblCalendar65.MouseLeave, lblCalendar66.MouseLeave, lblCalendar50.MouseLeave, lblCalendar51.MouseLeave, lblCalendar52.MouseLeave, lblCalendar53.MouseLeave, lblCalendar54.MouseLeave, lblCalendar55.MouseLeave, lblCalendar56.MouseLeave, lblCalendar40.MouseLeave, lblCalendar41.MouseLeave, lblCalendar42.MouseLeave, lblCalendar43.MouseLeave, lblCalendar44.MouseLeave, lblCalendar45.MouseLeave, lblCalendar46.MouseLeave, lblCalendar30.MouseLeave, lblCalendar31.MouseLeave, lblCalendar32.MouseLeave, lblCalendar33.MouseLeave, lblCalendar34.MouseLeave, lblCalendar35.MouseLeave, lblCalendar36.MouseLeave, lblCalendar20.MouseLeave, lblCalendar21.MouseLeave, lblCalendar22.MouseLeave, lblCalendar23.MouseLeave, lblCalendar24.MouseLeave, lblCalendar25.MouseLeave, lblCalendar26.MouseLeave, lblCalendar16.MouseLeave, lblCalendar15.MouseLeave, lblCalendar14.MouseLeave, lblCalendar13.MouseLeave, lblCalendar12.MouseLeave, lblCalendar11.MouseLeave
        ' Under Mono the cell leaves and enters again when its window is made again, with the mouse still on it.
        If sender.ClientRectangle.Contains(sender.PointToClient(Control.MousePosition)) Then Exit Sub
        ' The hover flag is cleared even for blank cells, so the next MouseEnter does not look for
        ' a cell to reset.
        blnMouseEnter = False
        If sender.text <> "" Then
            sender.BorderStyle = BorderStyle.None
        End If
    End Sub
End Class
