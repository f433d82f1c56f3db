Imports XP = XP_Style_Control_Library

Public Class ControlsTests
    ' Calls a control's protected On... method, as the window system would.
    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        ' GetMethod with NonPublic and Instance finds protected handlers such as OnKeyDown by
        ' name, including those inherited from a base control.
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Private Shared Sub Pump(done As Func(Of Boolean))
        ' Waits at most five seconds, pumping messages every 10 ms. On timeout it returns quietly,
        ' and the following assertion decides the outcome.
        Dim limit As Date = Date.Now.AddSeconds(5)
        Do Until done() OrElse Date.Now > limit
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub ComboBoxFillsFromTableAndKeepsItemData()
        Using f As New Form
            Dim cbo As New XP.ComboBox With {.DropDownStyle = XP.ComboBox.DropStyle.DropList}
            f.Controls.Add(cbo) : f.Show()
            Dim dt As New DataTable
            dt.Columns.Add("name") : dt.Columns.Add("code")
            dt.Rows.Add("一区", "1") : dt.Rows.Add("二区", "2")
            ' Each item is the code formatted with "000", then the separator, then the name, so
            ' the row ("二区","2") becomes "002 二区". The formatted code is kept as the item's data.
            cbo.DataSource("name", "code", " ", "000", True) = dt
            Assert.Equal("002 二区", cbo.Items(1))
            ' DataToItem selects the item whose data matches and returns False when none does;
            ' ItemData(-1) reads the selected item's data.
            Assert.True(cbo.DataToItem("002"))
            Assert.Equal(1, cbo.SelectedIndex)
            Assert.Equal("002", cbo.ItemData(-1))
            Assert.False(cbo.DataToItem("009"))
            ' FrmUser: NewItem with its data, then ItemSet rewrites the slot in place; the data is kept as text,
            ' as DataSource keeps it (frmMoneyDispose compares it with "").
            cbo.NewItem("未缴费用", 0, " ", "", True)
            ' An empty format leaves 0 as "0", so the item reads "0 未缴费用".
            Assert.Equal("0 未缴费用", cbo.Items(2))
            Assert.Equal("0", cbo.ItemData(2))
            ' ItemSet writes plain text with no code prefix, and replacing a slot leaves the count
            ' at 3.
            cbo.ItemSet(1, "三区", 3)
            Assert.Equal("三区", cbo.Items(1))
            Assert.Equal(Of Object)("3", cbo.ItemData(1))
            Assert.Equal(3, cbo.ItemCounts)
        End Using
    End Sub

    <Fact>
    Public Sub ComboBoxDropDownShowsWholeRows()
        Using f As New Form
            Dim cbo As New XP.ComboBox With {.DropDownStyle = XP.ComboBox.DropStyle.DropList, .Font = New Font("宋体", 9)}
            f.Controls.Add(cbo) : f.Show()
            cbo.NewItem("汉族", "01")
            ' Waits until the popup form holds its list before measuring it.
            Pump(Function() cbo.PopUpForm.Controls.Count > 0)
            ' With one item the list must be exactly one item tall, so no partial row shows.
            Assert.Equal(cbo.PopUpList.ItemHeight, cbo.PopUpList.Height)
        End Using
    End Sub

    <Fact>
    Public Sub ComboBoxHiddenBeforeItsFormIsShownAppearsWhenMadeVisible()
        ' frmGongTanConfig shows its link box only for type 04.
        Using f As New Form
            Dim cbo As New XP.ComboBox With {.Visible = False, .DropDownStyle = XP.ComboBox.DropStyle.DropList}
            f.Controls.Add(cbo) : f.Show()
            ' DoEvents lets the form finish showing while the combo is still hidden, which is the
            ' case under test.
            Application.DoEvents()
            cbo.Visible = True
            Dim onScreen = Function()
                               Using b As New Bitmap(1, 1), g = Graphics.FromImage(b)
                                   ' Samples the screen pixel at (5,5) inside the combo; white
                                   ' means the control has painted there.
                                   g.CopyFromScreen(cbo.PointToScreen(New Point(5, 5)), Point.Empty, New Size(1, 1))
                                   Return b.GetPixel(0, 0).ToArgb = Color.White.ToArgb
                               End Using
                           End Function
            Pump(onScreen)
            Assert.True(onScreen())
        End Using
    End Sub

    <Fact>
    Public Sub ComboBoxSimpleStyleKeepsItsItemsWhenChangedToDropDown()
        ' FrmUser 的 cboUser 在设计器里就设成 Simple，那时还没有弹出列表
        Using f As New Form
            Dim cbo As New XP.ComboBox With {.DropDownStyle = XP.ComboBox.DropStyle.Simple}
            f.Controls.Add(cbo) : f.Show()
            Assert.Equal(XP.ComboBox.DropStyle.Simple, cbo.DropDownStyle)
            cbo.NewItem("一区", "1")
            ' 改成下拉样式后，条目搬到弹出列表里
            cbo.DropDownStyle = XP.ComboBox.DropStyle.DropDown
            Assert.Equal({"一区"}, cbo.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ListBoxNewItemKeepsDataPerItem()
        Dim lst As New XP.ListBox
        Dim counts As New List(Of Integer)
        ' The handler receives the new count after each add, hence 1, 2, 3.
        AddHandler lst.ItemCountsChanged, Sub(n) counts.Add(n)
        lst.NewItem("厘位四舍五入", 0)
        lst.NewItem("", -1)
        lst.NewItem("厘位舍去", 1)
        lst.SelectedIndex = 2
        ' ItemData without an index reads the selected item, here index 2 with data 1. The
        ' empty-text item still keeps its own data, -1.
        Assert.Equal(1, lst.ItemData())
        Assert.Equal(-1, lst.ItemData(1))
        Assert.Equal({1, 2, 3}, counts)
    End Sub

    <Fact>
    Public Sub DatePickerGivesValueInEachFormat()
        Dim dtp As New XP.DatePicker
        dtp.Value() = "2026-03-05"
        ' Short keeps only the day, Morning and Night append the first and last second of the day,
        ' and Month gives the two-digit month.
        Assert.Equal("2026-03-05", dtp.Value(XP.DatePicker.FormatEnum.Short))
        Assert.Equal("2026-03-05 00:00:00", dtp.Value(XP.DatePicker.FormatEnum.Morning))
        Assert.Equal("2026-03-05 23:59:59", dtp.Value(XP.DatePicker.FormatEnum.Night))
        Assert.Equal("03", dtp.Value(XP.DatePicker.FormatEnum.Month))
        dtp.Value() = "no date"
        ' Text that is not a date gives an empty string rather than an exception.
        Assert.Equal("", dtp.Value(XP.DatePicker.FormatEnum.Morning))
    End Sub

    <Fact>
    Public Sub DatePickerLaysOutTheDayBeforeItsButton()
        Using f As New Form
            Dim dtp As New XP.DatePicker With {.Size = New Size(98, 21)}
            f.Controls.Add(dtp) : f.Show()
            ' The day box must end at least 19 pixels before the right edge, leaving room for the
            ' drop button.
            Assert.InRange(dtp.txtDay.Right, 1, dtp.Width - 19)
            ' 弹出的日历翻到下月后点选的日子回到日期框
            Pump(Function() dtp.PopUpCal.Parent IsNot Nothing)
            Raise(dtp, "OnClick", EventArgs.Empty)
            dtp.PopUpCal.Value = #3/5/2026#
            ' Label2 turns the calendar page, and clicking grid cell 31 picks a day of the
            ' following month, which must come back as the picker's value.
            Raise(dtp.PopUpCal.Label2, "OnClick", EventArgs.Empty)
            Raise(dtp.PopUpCal.lblCalendar31, "OnClick", EventArgs.Empty)
            Assert.Equal("2026-04-13", dtp.Value())
            dtp.PopUpForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DatePickerDayKeysLeaveTheDayWhenTheMonthIsEmpty()
        ' 月份框清空后在日框按上下键，日子不变，也不出错
        Dim dtp As New XP.DatePicker
        dtp.Value() = "2026-03-31"
        dtp.txtMonth.Text = ""
        ' With the month empty there is no month to bound the day, so Down must leave 31 and must
        ' not throw.
        Raise(dtp.txtDay, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Assert.Equal("31", dtp.txtDay.Text)
    End Sub

    <Fact>
    Public Sub ButtonHeldEnterClicksOnce()
        ' 按住回车时键盘连发的 KeyDown 只按一次；松开或焦点离开后再按又会按下
        Using b As New XP.Button
            Dim clicks As Integer
            AddHandler b.Click, Sub(s, e) clicks += 1
            For n = 1 To 3
                ' Three Enter KeyDowns imitate keyboard auto-repeat. Each time, the loop waits for
                ' the click timer to stop, so a second click would have had time to fire.
                Raise(b, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Pump(Function() Not b.tmrRaiseClick.Enabled)
            Next
            Assert.Equal(1, clicks)
            ' KeyUp re-arms the button, so the next Enter clicks again.
            Raise(b, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            Raise(b, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Pump(Function() clicks = 2)
            ' Losing focus also re-arms it.
            Raise(b, "OnLostFocus", EventArgs.Empty)
            Raise(b, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Pump(Function() clicks = 3)
            Assert.Equal(3, clicks)
        End Using
    End Sub

    ' True when the edit box takes the key, as KeyDown then KeyPress see it.
    Private Shared Function Takes(t As XP.TextBox, key As Keys, ch As Char) As Boolean
        ' The keys go to the inner txtEdit control, the box that actually receives typing.
        Dim edit As Control = t.Controls("txtEdit")
        Raise(edit, "OnKeyDown", New KeyEventArgs(key))
        Dim kp As New KeyPressEventArgs(ch)
        Raise(edit, "OnKeyPress", kp)
        ' A handled KeyPress means the character was refused.
        Return Not kp.Handled
    End Function

    <Fact>
    Public Sub TextBoxOnlyNumericRefusesOtherKeys()
        Dim t As New XP.TextBox With {.OnlyNumeric = True, .Caption = "12.5"}
        Assert.True(Takes(t, Keys.D7, "7"c))
        Assert.False(Takes(t, Keys.A, "a"c))
        ' The decimal point is refused even though the caption already holds 12.5, and Enter is
        ' refused as well.
        Assert.False(Takes(t, Keys.OemPeriod, "."c))
        Assert.False(Takes(t, Keys.Enter, ChrW(13)))
        ' Shift+1 是“!”；被拒的键之后关掉 OnlyNumeric，输入照常
        Assert.False(Takes(t, Keys.D1 Or Keys.Shift, "!"c))
        t.OnlyNumeric = False
        Assert.True(Takes(t, Keys.A, "a"c))
    End Sub

    ' 字体、前景色改变和得到焦点时，控件照样向订阅者发出事件
    <Fact>
    Public Sub ControlsRaiseFontColourAndFocusEventsToSubscribers()
        Dim t As New XP.TextBox, l As New XP.ListBox, c As New XP.ComboBox, seen As New List(Of String)
        AddHandler t.FontChanged, Sub() seen.Add("TextBox.Font")
        AddHandler t.ForeColorChanged, Sub() seen.Add("TextBox.ForeColor")
        AddHandler t.GotFocus, Sub() seen.Add("TextBox.GotFocus")
        AddHandler l.FontChanged, Sub() seen.Add("ListBox.Font")
        AddHandler c.GotFocus, Sub() seen.Add("ComboBox.GotFocus")
        t.Font = New Font("Arial", 12) : t.ForeColor = Color.Red : l.Font = New Font("Arial", 12)
        Raise(t, "OnGotFocus", EventArgs.Empty) : Raise(c, "OnGotFocus", EventArgs.Empty)
        ' The order shows that each event arrives when its own change happens.
        Assert.Equal({"TextBox.Font", "TextBox.ForeColor", "ListBox.Font", "TextBox.GotFocus", "ComboBox.GotFocus"}, seen)
    End Sub

    <Fact>
    Public Sub SlideMenuRaisesItemClickForEnabledItems()
        Using f As New Form
            Dim sm As New XP.SlideMenu
            Dim pnl As New XP.SlideMenu.Panel With {.Title = "系统设置"}
            pnl.Items.Add("重新登录") : pnl.Items.Add("退出系统")
            sm.Menus.Add(pnl)
            f.Controls.Add(sm) : f.Show()
            Dim clicked As New List(Of String)
            ' The handler receives panel, panel index, item and item index; the log joins the
            ' panel index, the text and the item index.
            AddHandler sm.ItemClick, Sub(p, pi, item, ii) clicked.Add(pi & ":" & item.Text & ":" & ii)
            Dim lv = CType(pnl.Controls(0), System.Windows.Forms.ListView)
            ' Mouse enter is raised first, as a pointer would arrive before clicking.
            Raise(sm, "OnMouseEnter", EventArgs.Empty)
            ' Item 0 of panel 0 is disabled, so of the two clicks only item 1 may reach ItemClick.
            sm.Enabled(0, 0) = False
            For i As Integer = 0 To 1
                lv.SelectedItems.Clear() : lv.Items(i).Selected = True
                Raise(lv, "OnClick", EventArgs.Empty)
            Next
            ' Waits for the event, then pumps once more so that a late event for the disabled item
            ' would also be recorded.
            Pump(Function() clicked.Count > 0)
            Application.DoEvents()
            Assert.Equal({"0:退出系统:1"}, clicked)
        End Using
    End Sub

    ' 如业主信息录入：幢、单元、楼层、姓名四层，幢号与单元号都可能是 "1"、"2"。
    <Fact>
    Public Sub TreeViewPutsEachPathUnderItsOwnRoot()
        Using f As New Form
            Dim tv As New XP.TreeView
            f.Controls.Add(tv) : f.Show()
            Dim dt As New DataTable
            dt.Columns.Add("ID") : dt.Columns.Add("Building") : dt.Columns.Add("Cell") : dt.Columns.Add("Floor") : dt.Columns.Add("Name")
            dt.Rows.Add("1", "1", "2", "3", "张三") : dt.Rows.Add("2", "2", "3", "1", "李四")
            ' Each row becomes the path Building\Cell\Floor\Name, keyed by ID for FindNode.
            tv.DataSource(New String() {"Building", "Cell", "Floor", "Name"}, "ID") = dt
            ' Buildings 1 and 2 give two roots.
            Assert.Equal(2, tv.Nodes.Count)
            Assert.Equal("2\3\1\李四", tv.FindNode("2").FullPath)
            ' 2幢新增1单元的业主，不能挂到1幢下
            tv.AddItem(New String() {"2", "1", "2", "王五"}, "3")
            ' Cell 1 under building 2 must be created under root 2, even though a root named 1
            ' exists.
            Assert.Equal("2\1\2\王五", tv.FindNode("3").FullPath)
        End Using
    End Sub

    <Fact>
    Public Sub RangeControlsClampAndRaiseValueChangedOnChange()
        Dim pgb As New XP.ProgressBar With {.Maximum = 100, .Minimum = 0}
        pgb.Value = 150
        ' Values above Maximum are clamped, so 150 becomes 100.
        Assert.Equal(100L, pgb.Value)

        Dim scb As New XP.ScrollBar With {.Size = New Size(182, 17), .LargeChange = 10, .Maximum = 60, .Minimum = 5, .SmallChange = 1, .ScrollTrack = False}
        Dim seen As New List(Of Long)
        AddHandler scb.ValueChanged, Sub(s, e) seen.Add(scb.Value)
        ' Before any set, the value sits at Minimum 5.
        Assert.Equal(5L, scb.Value)
        ' Setting 20 twice raises one event, and 100 is clamped to Maximum 60.
        scb.Value = 20 : scb.Value = 20 : scb.Value = 100
        Raise(scb, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 8, 0))      ' left arrow
        Raise(scb, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 40, 8, 0))     ' track before the thumb
        ' The arrow click steps by SmallChange (60 to 59), and the track click before the thumb
        ' steps by LargeChange (59 to 49).
        Assert.Equal({20L, 60L, 59L, 49L}, seen)

        ' Value 100 is assigned in the initializer before the handler is attached, so nothing is
        ' recorded for it.
        Dim sb As New XP.SlideBar With {.Maximum = 100000, .Minimum = 100, .SmallChange = 10, .WheelValue = 1, .Value = 100}
        seen.Clear()
        AddHandler sb.ValueChanged, Sub(s, e) seen.Add(sb.Value)
        Raise(sb, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Raise(sb, "OnKeyDown", New KeyEventArgs(Keys.Right))
        Raise(sb, "OnKeyDown", New KeyEventArgs(Keys.Left))
        ' One wheel notch of 120 adds WheelValue 1 (101), Right adds SmallChange 10 (111), and
        ' Left takes it back (101).
        Assert.Equal({101L, 111L, 101L}, seen)
    End Sub

    ' Measures and draws one drop-down item of an owner-drawn main menu into a bitmap.
    Private Shared Function Paint(item As XP.MenuItem, ByRef height As Integer, Optional state As DrawItemState = DrawItemState.None) As Bitmap
        Dim top As New XP.MenuItem With {.Text = "系统(&S)", .OwnerDraw = True}
        Dim mm As New XP.MainMenu
        item.OwnerDraw = True
        ' The item is placed under a top-level item of an XP.MainMenu so it is measured and drawn
        ' as a drop-down entry.
        mm.MenuItems.Add(top) : top.MenuItems.Add(item)
        Dim bmp As New Bitmap(200, 30)
        Using g = Graphics.FromImage(bmp)
            Dim m As New MeasureItemEventArgs(g, 0)
            Raise(item, "OnMeasureItem", m)
            height = m.ItemHeight
            ' Every text item must measure wider than 52 pixels; the separator is exempt.
            Assert.True(m.ItemWidth > 52 OrElse item.Text = "-")
            ' Draws across the full bitmap width at the measured height, in the given state.
            Raise(item, "OnDrawItem", New DrawItemEventArgs(g, SystemInformation.MenuFont, New Rectangle(0, 0, 200, m.ItemHeight), 0, state))
        End Using
        Return bmp
    End Function

    <Fact>
    Public Sub OwnerDrawnMenuItemDrawsIconTextAndSeparator()
        Dim icon As New Bitmap(16, 16)
        Using g = Graphics.FromImage(icon) : g.Clear(Color.Red) : End Using
        Dim h As Integer
        Dim withIcon = Paint(New XP.MenuItem With {.Text = "重新登录(&R)", .Shortcut = Shortcut.CtrlR, .MenuItemIcon = icon}, h)
        ' A text item with an icon measures 22 pixels high.
        Assert.Equal(22, h)
        ' Pixel (12,11) lies in the icon area, so the red icon must show there.
        Assert.Equal(Color.Red.ToArgb, withIcon.GetPixel(12, 11).ToArgb)
        Dim plain = Paint(New XP.MenuItem With {.Text = "退出系统(&X)"}, h, DrawItemState.Selected)
        Assert.NotEqual(Color.Red.ToArgb, plain.GetPixel(12, 11).ToArgb)
        ' When selected, the plain item has no icon colour at (12,11) and shows the highlight
        ' 193,210,238 near its right end.
        Assert.Equal(Color.FromArgb(193, 210, 238).ToArgb, plain.GetPixel(190, 11).ToArgb)
        Paint(New XP.MenuItem With {.Text = "-"}, h)
        ' The separator measures only 5 pixels high.
        Assert.Equal(5, h)
    End Sub
End Class
