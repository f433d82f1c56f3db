Imports XP_Style_Control_Library

''' <summary>
''' Each test builds its own form and grid inside Using, so disposing the form disposes the grid and
''' nothing carries over from one test to the next.
''' </summary>
Public Class EditGridTests
    ' As the program's forms set their grids: one title row, the fixed sign column 0, named columns.
    Private Shared Function NewGrid(f As Form, Optional editMode As Boolean = False) As EditGrid
        Dim g As New EditGrid With {.Size = New Size(400, 200)}
        f.Controls.Add(g)
        ' Column 0 is the fixed sign column, so captions and names begin with an empty field
        ' before the first "|". With Cols = 4, the three named columns take indexes 1 to 3.
        g.Cols = 4 : g.FixedCols = 1 : g.FixedRows = 1
        g.ColCaption = "|房号|姓名|金额"
        g.ColNameString = "|房号|姓名|金额"
        g.EditMode = editMode
        f.Show()
        Return g
    End Function

    Private Shared Function Owners() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("房号") : dt.Columns.Add("姓名") : dt.Columns.Add("金额", GetType(Double))
        dt.Rows.Add("1-101", "张三", 10) : dt.Rows.Add("1-102", "李四", 20) : dt.Rows.Add("1-103", "王五", 30.5)
        Return dt
    End Function

    ''' <summary>
    ''' Runs queued window messages, sleeping 10 ms each turn, until the condition holds or five
    ''' seconds pass. A timeout is not reported here; the caller's following assertion fails
    ''' instead.
    ''' </summary>
    Private Shared Sub Pump(done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(5)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub DataSourceFillsRowsReadByColumnName()
        Using f As New Form
            Dim g = NewGrid(f)
            Dim counts As New List(Of Integer)
            ' RowsChanged passes the new row count, and the last count recorded is compared with
            ' Rows after loading.
            AddHandler g.RowsChanged, Sub(n) counts.Add(n)
            g.DataSource(False, True, False, False) = Owners()
            ' Three table rows plus the one title row give 4.
            Assert.Equal(4, g.Rows)
            Assert.Equal(4, counts.Last())
            Assert.Equal("李四", g.CellText(2, g.ToCol("姓名")))
            ' ColText joins the column's data rows with "|" and leaves out the title row. 10 and
            ' 20 come out without decimals, while 30.5 keeps its fraction.
            Assert.Equal("10|20|30.5", g.ColText(g.ToCol("金额")))
        End Using
    End Sub

    <Fact>
    Public Sub AddRowAppendsOrInsertsAndRemoveRowDeletes()
        Using f As New Form
            Dim g = NewGrid(f)
            g.DataSource(False, True, False, False) = Owners()
            ' The leading "|" fills the sign column, so the text maps onto columns 0 to 3. Without
            ' an index the row is appended.
            Assert.True(g.AddRow("|9-9|新户|5"))
            ' Index 1 inserts before the first data row. That gives the title plus five data rows,
            ' 6 in all, and puts the appended row last, at row 5.
            Assert.True(g.AddRow("|1-1|首户|1", 1))
            Assert.Equal(6, g.Rows)
            Assert.Equal("首户", g.CellText(1, g.ToCol("姓名")))
            Assert.Equal("新户", g.CellText(5, g.ToCol("姓名")))
            ' Removes four rows starting at row 1: the inserted row and the three loaded ones. The
            ' appended row moves up to row 1.
            g.RemoveRow(1, 4)
            Assert.Equal(2, g.Rows)
            Assert.Equal("新户", g.CellText(1, g.ToCol("姓名")))
            ' The only data row cannot be removed as a row: outside edit mode the grid keeps its title row alone.
            g.RemoveRow(1)
            Assert.Equal(1, g.Rows)
        End Using
    End Sub

    <Fact>
    Public Sub EditorOpensOnTheCurrentCellAndWritesTypedText()
        Using f As New Form
            Dim g = NewGrid(f, editMode:=True)
            g.DataSource(False, True, False, False) = Owners()
            Dim changed As New List(Of String)
            AddHandler g.CellTextChanged, Sub(r, c, how) changed.Add(r & "," & c)
            g.Focus()
            g.Row = 2 : g.Col = g.ToCol("姓名")
            ' Single fails the test unless the grid hosts exactly one TextBox.
            Dim editor = g.Controls.OfType(Of System.Windows.Forms.TextBox).Single()
            ' The editor's visibility is polled while messages are pumped, before its text is
            ' read.
            Pump(Function() editor.Visible)
            Assert.Equal("李四", editor.Text)
            editor.Text = "赵六"
            ' Setting the editor text changes the cell at once and raises CellTextChanged for row
            ' 2, column 2, the name column.
            Assert.Equal("赵六", g.CellText(2, g.ToCol("姓名")))
            Assert.Contains("2,2", changed)
        End Using
    End Sub

    <Fact>
    Public Sub SelectionRaisesRowAndSelEventsAndSumValueTotalsIt()
        Using f As New Form
            Dim g = NewGrid(f)
            g.SelectionMode = EditGrid.typeSelectionMode.ByRow
            g.DataSource(False, True, False, False) = Owners()
            Dim rows As New List(Of String), sels As New List(Of String)
            AddHandler g.RowChanged, Sub(last, cur) rows.Add(last & ">" & cur)
            AddHandler g.SelChanged, Sub(r, c, rs, cs) sels.Add(r & ":" & rs)
            g.Row = 2
            g.RowSel = 3
            ' Moving from row 1, where loading leaves the cursor, to row 2 raises RowChanged(1,
            ' 2).
            Assert.Equal("1>2", rows.Last())
            Assert.Equal("2:3", sels.Last())
            ' As the forms call it: SumValue(column, 1, 1) totals the column, SumValue(column, 1, 2) the selected rows.
            Assert.Equal(60.5, g.SumValue(g.ToCol("金额"), 1, 1))
            ' Worked: the whole column is 10 + 20 + 30.5 = 60.5. With rows 2 to 3 selected, the
            ' total is 20 + 30.5 = 50.5.
            Assert.Equal(50.5, g.SumValue(g.ToCol("金额"), 1, 2))
        End Using
    End Sub

    <Fact>
    Public Sub CellBackColorColoursAWholeRow()
        Using f As New Form
            Dim g = NewGrid(f)
            g.DataSource(False, True, False, False) = Owners()
            ' Column -1 colours every column of row 2. Row 3 is checked to show the colour did not
            ' spread.
            g.CellBackColor(2, -1) = Color.Red
            Assert.Equal(Color.Red.ToArgb, g.CellBackColor(2, 3).ToArgb)
            Assert.NotEqual(Color.Red.ToArgb, g.CellBackColor(3, 1).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub SignCharSetTogglesTheSignColumn()
        Using f As New Form
            Dim g = NewGrid(f)
            g.RowSign = False : g.SignChar_Selected = "√" : g.SignChar_UnSelected = ""
            g.DataSource(False, True, False, False) = Owners()
            Dim raised As Integer
            AddHandler g.SignCharChanged, Sub(s, e) raised += 1
            ' Each call on a single row toggles its sign between the two characters: first "√",
            ' then the empty unselected sign.
            g.SignCharSet(2, 0)
            Assert.Equal("√", g.CellText(2, 0))
            Assert.Equal(EditGrid.SelectedEnum.Selected, g.SignSelectedState(2))
            g.SignCharSet(2, 0)
            Assert.Equal(EditGrid.SelectedEnum.UnSelected, g.SignSelectedState(2))
            ' Row -1 applies an explicit state to every data row.
            g.SignCharSet(-1, 0, EditGrid.SelectedEnum.Selected)
            Assert.All({1, 2, 3}, Sub(r) Assert.Equal(EditGrid.SelectedEnum.Selected, g.SignSelectedState(r)))
            ' Five events: two toggles on row 2, plus one for each of the three rows set by the -1
            ' call.
            Assert.Equal(5, raised)
        End Using
    End Sub

    <Fact>
    Public Sub StartUpEventsComeWhenTheGridIsFirstShown()
        Using f As New Form
            Dim g = NewGrid(f)
            Dim firsts As Integer
            ' A last row of -1 marks a CellChanged with no earlier cell.
            AddHandler g.CellChanged, Sub(lr, lc, r, c) If lr = -1 Then firsts += 1
            g.DataSource(False, True, False, False) = Owners()
            ' Messages are pumped until the first such event arrives, and the count then shows it
            ' is raised exactly once.
            Pump(Function() firsts > 0)
            Assert.Equal(1, firsts)
        End Using
    End Sub

    ' 如 frmFee_Collect 的 LetAlone 表格：窗体还没有活动控件时装入数据。
    <Fact>
    Public Sub LetAloneGridLoadsWhileTheFormHasNoActiveControl()
        Using f As New Form
            ' This form is never shown, so it has no active control when the data loads.
            Dim g As New EditGrid With {.LetAlone = True}
            f.Controls.Add(g)
            g.DataSource(False, True, False, False) = Owners()
            Assert.Equal(4, g.Rows)
            Assert.True(f.Enabled)
        End Using
    End Sub

    ' As the popup grid of 欠费汇总单: filled while hidden, then shown.
    <Fact>
    Public Sub AGridFilledWhileHiddenKeepsItsCurrentCellWhenShown()
        Using f As New Form
            ' The grid stays hidden while the form is shown and filled. Showing it afterwards must
            ' leave the current cell on the first data row, first named column.
            Dim g As New EditGrid With {.Visible = False}
            f.Controls.Add(g) : f.Show()
            g.DataSource(False, True, False, False) = Owners()
            g.Visible = True
            Assert.Equal("1-101", g.CellText())
        End Using
    End Sub
End Class
