' Records the latest meter reading for each owner against a metered fee item (feeitem rows of type
' '02'). Load fills the fee item and area combos. Choosing an area loads its owners into adQuery
' and the grid, and choosing a building or unit filters that same table; each time, every row's
' previous reading is looked up in owner_lastreading by owner id. The user finds an owner by
' archive number, room or name, enters a reading, and OK replaces that owner's stored reading for
' the fee item inside a transaction. OK is enabled only by a successful lookup or by Enter on a
' non-negative reading, and editing any selector or identity box disables it again.
Option Strict Off
Option Explicit On
Imports ZalvaNor
Imports App_Class_Library
Imports XP_Style_Control_Library.Button
Imports XP_Style_Control_Library.CheckBox
Imports XP_Style_Control_Library.ComboBox
Imports XP_Style_Control_Library.EditGrid
Imports XP_Style_Control_Library.Label
Imports XP_Style_Control_Library.OptionButton
Imports XP_Style_Control_Library.TextBox
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.CompilerServices

Public Class frmJiLiangJianZhang
    ''' <summary>
    ''' Per-user settings store; the chosen fee item is saved and restored under the key UID &amp;
    ''' form name &amp; "计量类费用项目", so each user keeps their own choice on this form.
    ''' </summary>
    Dim apFeeItem As New AppConfig
    ''' <summary>
    ''' Holds the owner list of the selected area. The building and unit handlers only set a filter
    ''' on it and never re-query, so an area must be chosen first for them to show anything.
    ''' </summary>
    Dim adQuery As New ADO_Dot_Net(ApCls.ConnectString)

    Private Sub frmJiLiangJianZhang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '初始化计量类费用项目
            cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from feeitem where type='02' order by code")
            ' Restores the last saved fee item. If nothing was saved or that code no longer
            ' exists, SelectedIndex stays below 0 and the user is told to pick one.
            cboFeeItem.DataToItem(apFeeItem.Parameter(UserInfo.UID & Me.Name & "计量类费用项目"), Nothing, True)
            If cboFeeItem.SelectedIndex < 0 Then
                MsgBox("您必须正确设置(计量类费用项目)!")
                Focusing(cboFeeItem)
            End If

            '初始化小区时调用函数DataSource
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            ' Users with PPD below 3 cannot change the area and stay on the current one.
            If UserInfo.PPD < 3 Then
                cboXiaoQu.Enabled = False
                Tip.Tip(1, 5) = "您的权限不足，系统锁定小区栏！"
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' On a fee item change the choice is saved, and if an area is loaded the previous-reading
    ''' column is rebuilt for the new item.
    ''' </summary>
    Private Sub cboFeeItem_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        If cboFeeItem.SelectedIndex < 0 Then
            MsgBox("您必须正确设置(计量类费用项目)!")
            grd.Rows = 1
            Focusing(cboFeeItem)
        Else
            apFeeItem.Parameter(UserInfo.UID & Me.Name & "计量类费用项目") = cboFeeItem.ItemData
            If cboXiaoQu.SelectedIndex >= 0 Then
                ' Rows with no stored reading are blanked, so values from the previously selected
                ' item do not linger. Example: owner 1001 stored at 356 shows 356, while owner
                ' 1002 with no row shows an empty cell.
                AdoNet.DataTableTo("select * from owner_lastreading where feecode='" & Replace(cboFeeItem.ItemData, "'", "''") & "'")
                If AdoNet.Counts > 0 Then
                    Dim i As Integer
                    For i = 1 To grd.Rows - 1
                        Dim RowNumber As Integer
                        RowNumber = AdoNet.SelectRow("ownerid", grd.CellText(i, grd.ToCol("档号")))
                        If RowNumber >= 0 Then
                            grd.CellText(i, grd.ToCol("上期读数")) = AdoNet.RowItem(RowNumber, "reading")
                        Else
                            grd.CellText(i, grd.ToCol("上期读数")) = ""
                        End If
                    Next
                Else
                    ' No readings exist at all for this item, so the whole column is cleared.
                    Dim i As Integer
                    For i = 1 To grd.Rows - 1
                        grd.CellText(i, grd.ToCol("上期读数")) = ""
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' An area change reloads the building combo and the owner grid. Without a fee item it stops
    ''' early, because the readings cannot be looked up.
    ''' </summary>
    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        If cboFeeItem.SelectedIndex < 0 Then
            MsgBox("您必须正确设置(计量类费用项目)!")
            Focusing(cboFeeItem)
            Exit Sub
        End If
        If cboXiaoQu.SelectedIndex >= 0 Then
            cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from property_zhuangdonginfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "' order by code")
            ' The grid follows the order building, unit, floor, code. OK steps through that order
            ' when it advances to the next row.
            adQuery.DataTableTo("select id,code,name from xiaoqu_yezhuinfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "' order by zuanghao,danyuanhao,floor,Code")
            grd.DataSource() = adQuery.DataTable
            '显示上期读数
            AdoNet.DataTableTo("select * from owner_lastreading where feecode='" & Replace(cboFeeItem.ItemData, "'", "''") & "'")
            ' Only matched rows are written here; the grid was just rebound, so unmatched cells
            ' keep the values the table was loaded with.
            If AdoNet.Counts > 0 Then
                Dim i As Integer
                For i = 1 To grd.Rows - 1
                    Dim RowNumber As Integer
                    RowNumber = AdoNet.SelectRow("ownerid", grd.CellText(i, grd.ToCol("档号")))
                    If RowNumber >= 0 Then
                        grd.CellText(i, grd.ToCol("上期读数")) = AdoNet.RowItem(RowNumber, "reading")
                    End If
                Next
            End If
        Else
            ' Rows = 1 leaves only the header row; data rows start at 1 throughout this form.
            grd.Rows = 1
        End If
    End Sub
    ''' <summary>
    ''' A building change reloads the unit combo for this area and building, then narrows the
    ''' already loaded owner table by zuanghao.
    ''' </summary>
    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        If cboFeeItem.SelectedIndex < 0 Then
            MsgBox("您必须正确设置(计量类费用项目)!")
            grd.Rows = 1
            Focusing(cboFeeItem)
            Exit Sub
        End If
        If cboZhuang.SelectedIndex >= 0 Then
            cboCell.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from property_danyuaninfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "' and zhuang='" & Replace(cboZhuang.ItemData, "'", "''") & "' order by code")
            '调用函数Filter
            adQuery.Filter() = "zuanghao='" & Replace(cboZhuang.ItemData, "'", "''") & "'"
            '使用过滤查询返回的结果集DataView构建表格控件
            grd.DataSource() = adQuery.DataTable
            ' The readings are refreshed only when the filter leaves rows; otherwise the grid has
            ' only its header and there is nothing to fill.
            If adQuery.Counts > 0 Then  '有记录被查询到
                '显示上期读数
                AdoNet.DataTableTo("select * from owner_lastreading where feecode='" & Replace(cboFeeItem.ItemData, "'", "''") & "'")
                If AdoNet.Counts > 0 Then
                    Dim i As Integer
                    For i = 1 To grd.Rows - 1
                        Dim RowNumber As Integer
                        RowNumber = AdoNet.SelectRow("ownerid", grd.CellText(i, grd.ToCol("档号")))
                        If RowNumber >= 0 Then
                            grd.CellText(i, grd.ToCol("上期读数")) = AdoNet.RowItem(RowNumber, "reading")
                        Else
                            grd.CellText(i, grd.ToCol("上期读数")) = ""
                        End If
                    Next
                Else
                    Dim i As Integer
                    For i = 1 To grd.Rows - 1
                        grd.CellText(i, grd.ToCol("上期读数")) = ""
                    Next
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' A unit change narrows the owner table by unit. The filter expression tests only danyuanhao,
    ''' so the building is not part of it.
    ''' </summary>
    Private Sub cboCell_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCell.SelectedChanged
        If cboFeeItem.SelectedIndex < 0 Then
            MsgBox("您必须正确设置(计量类费用项目)!")
            grd.Rows = 1
            Focusing(cboFeeItem)
            Exit Sub
        End If
        If cboCell.SelectedIndex >= 0 Then

            '调用函数Filter
            adQuery.Filter() = "danyuanhao='" & Replace(cboCell.ItemData, "'", "''") & "'"
            '使用过滤查询返回的结果集DataView构建表格控件
            grd.DataSource() = adQuery.DataTable
            If adQuery.Counts > 0 Then  '有记录被查询到
                '显示上期读数
                AdoNet.DataTableTo("select * from owner_lastreading where feecode='" & Replace(cboFeeItem.ItemData, "'", "''") & "'")
                If AdoNet.Counts > 0 Then
                    Dim i As Integer
                    For i = 1 To grd.Rows - 1
                        Dim RowNumber As Integer
                        RowNumber = AdoNet.SelectRow("ownerid", grd.CellText(i, grd.ToCol("档号")))
                        If RowNumber >= 0 Then
                            grd.CellText(i, grd.ToCol("上期读数")) = AdoNet.RowItem(RowNumber, "reading")
                        Else
                            grd.CellText(i, grd.ToCol("上期读数")) = ""
                        End If
                    Next
                Else
                    Dim i As Integer
                    For i = 1 To grd.Rows - 1
                        grd.CellText(i, grd.ToCol("上期读数")) = ""
                    Next
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Exact lookup by archive number. A match must be row 1 or later, since row 0 is the header.
    ''' </summary>
    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtID.Text = Trim(txtID.Text)
            ' Clears any highlighting left by an earlier name search before the new lookup.
            grd.CellBackColor(-1, -1) = Color.White
            If txtID.Text <> "" Then
                Dim SelR As Integer
                SelR = grd.SelectRow(grd.ToCol("档号"), Trim(txtID.Text))
                If SelR >= 1 Then
                    grd.Row = SelR
                    txtFang.Text = grd.CellText(-1, grd.ToCol("房号"))
                    txtName.Text = grd.CellText(-1, grd.ToCol("姓名"))
                    txtReading.Text = grd.CellText(-1, grd.ToCol("上期读数"))
                    ' OK is enabled after the boxes are filled, because setting them triggers
                    ' TextChangeds, which disables OK.
                    Enableds(True, cmdOK)
                    Focusing(txtReading)
                Else
                    Focusing(txtID)
                End If
            Else
                ' An empty archive number moves focus to the room box, so the user can search by
                ' room instead.
                Focusing(txtFang)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the archive-number lookup, but it matches on room number and fills the other boxes
    ''' from the found row.
    ''' </summary>
    Private Sub txtFang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFang.Text = Trim(txtFang.Text)
            grd.CellBackColor(-1, -1) = Color.White
            If Trim(txtFang.Text) = "" Then
                Focusing(txtID)
            Else
                Dim SelR As Integer
                SelR = grd.SelectRow(grd.ToCol("房号"), Trim(txtFang.Text))
                If SelR >= 1 Then
                    grd.Row = SelR
                    txtID.Text = grd.CellText(-1, grd.ToCol("档号"))
                    txtName.Text = grd.CellText(-1, grd.ToCol("姓名"))
                    txtReading.Text = grd.CellText(-1, grd.ToCol("上期读数"))
                    Enableds(True, cmdOK)
                    Focusing(txtReading)
                Else
                    Focusing(txtFang)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Name search uses SelectRows, which can return several rows. The first match is selected and
    ''' every match is highlighted.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim SelR As Integer()
            txtName.Text = Trim(txtName.Text)
            grd.CellBackColor(-1, -1) = Color.White
            If txtName.Text = "" Then
                Focusing(txtID)
            Else
                '用户输入时采用的是模糊匹配
                SelR = grd.SelectRows(grd.ToCol("姓名"), txtName.Text)
                If Not SelR Is Nothing Then
                    grd.Row = SelR(0)
                    txtID.Text = grd.CellText(-1, grd.ToCol("档号"))
                    txtFang.Text = grd.CellText(-1, grd.ToCol("房号"))
                    txtReading.Text = grd.CellText(-1, grd.ToCol("上期读数"))
                    Dim i As Integer
                    For i = 0 To SelR.Length - 1
                        ' Highlights each matching row so the user can see the other owners who
                        ' share the name; they stay highlighted until the next lookup clears them.
                        grd.CellBackColor(SelR(i), -1) = SystemColors.Info
                    Next
                    Enableds(True, cmdOK)
                    Focusing(txtReading)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Enter validates the reading. Any other key disables OK, so a reading must be confirmed
    ''' with Enter before it can be saved.
    ''' </summary>
    Private Sub txtReading_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReading.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtReading.Text = Trim(txtReading.Text)
            If txtReading.Text <> "" Then
                ' Val reads the leading numeric part, so "12.5" passes as 12.5 and "-3" is
                ' rejected with a tip.
                If Val(txtReading.Text) >= 0 Then
                    Enableds(True, cmdOK)
                    Application.DoEvents()
                    Focusing(cmdOK)
                Else
                    Tip.Tip(1, 5) = "计量类表的读数不可能小于0！重新输入！"
                    Focusing(txtReading)
                End If
            Else
                Focusing(txtReading)
            End If
        Else
            ' Keys other than Enter disable OK. Only the Enter path checks the value and enables it.
            If cmdOK.Enabled = True Then cmdOK.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the reading in the boxes for the owner in txtID under the selected fee item, then
    ''' moves to the next grid row.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim Conn As New ADO_Dot_Net(ApCls.ConnectString)
        Try
            If cboFeeItem.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确设置费用项目！"
                MsgBox(Tip.Tip, MsgBoxStyle.Exclamation)
                Focusing(cboFeeItem)
                Exit Sub
            End If
            If cboXiaoQu.SelectedIndex < 0 Then    '如果小区没有被选择，退出。
                Tip.Tip(1, 5) = "您必须正确选择小区栏！"
                MsgBox(Tip.Tip, MsgBoxStyle.Exclamation)
                Focusing(cboXiaoQu)
                Exit Sub
            End If
            ' Rows <= 1 means only the header is present, so no owner can be selected.
            If grd.Rows <= 1 Then
                Tip.Tip(1, 5) = "您没有需要保存的数据！"
                MsgBox(Tip.Tip, MsgBoxStyle.Exclamation)
                Focusing(cboZhuang)
                Exit Sub
            End If
            ' Delete and insert run in one transaction, so this owner and fee code end up with
            ' exactly the row just inserted, or unchanged if either statement fails.
            Conn.BeginTrans()
            Conn.ExecuteTrans("Delete From Owner_lastReading Where ownerid='" & Replace(txtID.Text, "'", "''") & "' and feecode='" & _
                              Replace(cboFeeItem.ItemData, "'", "''") & "'")
            ' The reading is stored as Val of the text, so "12.50" is saved as 12.5.
            Conn.ExecuteTrans("Insert Into Owner_LastReading (OwnerID,FeeCode,Reading) Values ('" & Replace(txtID.Text, "'", "''") & "','" & _
                              Replace(cboFeeItem.ItemData, "'", "''") & "','" & Val(txtReading.Text) & "')")
            Conn.CommitTrans()
            ' The four box values are joined with "|" and written into the current row's columns
            ' in order, so the grid's columns must be in the order 档号, 房号, 姓名, 上期读数.
            grd.RowText(-1, "|") = txtID.Text & "|" & txtFang.Text & "|" & txtName.Text & "|" & txtReading.Text
            Enableds(False, cmdOK, cmdCancel, True, cmdStart, cmdReturn)
            Tip.Tip(0, 5) = "保存(" & txtName.Text & ")数据完毕！"
            ' Advances one row unless this is the last one. The row change reloads the boxes with
            ' the next owner.
            If grd.Row < grd.Rows - 1 Then
                grd.Row = grd.Row + 1
            End If
            Focusing(cmdStart)
        Catch ex As Exception
            ' Rolls back on any failure; Conn is created for each click, so no transaction carries
            ' over to the next save.
            Conn.RollbackTrans()
            Tip.Tip(1, 5) = "保存(" & txtName.Text & ")数据时发生错误！" & ex.Message
            Err.Disposal(ex)
        End Try
    End Sub

    Private Sub frmJiLiangJianZhang_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Start enters editing mode: only Cancel stays enabled, and OK waits for a lookup or a
    ''' confirmed reading.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Enableds(False, cmdStart, cmdReturn, cmdOK, True, cmdCancel)
        Focusing(txtID)
    End Sub
    ''' <summary>
    ''' Any change to the selectors or identity boxes disables OK, so a save always follows a fresh
    ''' lookup. txtReading is not listed here because its KeyDown handler controls OK.
    ''' </summary>
    Private Sub TextChangeds(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.TextChanged, cboZhuang.TextChanged, cboCell.TextChanged, txtID.TextChanged, txtName.TextChanged, _
                cboFeeItem.TextChanged, txtFang.TextChanged
        Enableds(False, cmdOK)
    End Sub
    ''' <summary>
    ''' Cancel returns to browsing mode, with Start and Return enabled.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Enableds(False, cmdCancel, cmdOK, True, cmdStart, cmdReturn)
        Focusing(cmdStart)
    End Sub

    ''' <summary>
    ''' Escape on Cancel moves focus to Return.
    ''' </summary>
    Private Sub cmdCancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdCancel.KeyDown
        If e.KeyCode = Keys.Escape Then
            Focusing(cmdReturn)
        End If
    End Sub

    ''' <summary>
    ''' Fills the edit boxes from the newly selected row. Row &lt; 1 means the header or no row, so
    ''' the boxes are cleared.
    ''' </summary>
    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        '选择小区下面的楼幢和单元
        If grd.Row < 1 Then
            Texts("", txtID, txtFang, txtName, txtReading)
        Else
            txtID.Text = grd.CellText(-1, grd.ToCol("档号"))
            txtFang.Text = grd.CellText(-1, grd.ToCol("房号"))
            txtName.Text = grd.CellText(-1, grd.ToCol("姓名"))
            txtReading.Text = grd.CellText(-1, grd.ToCol("上期读数"))

            ' Looks up the owner by ID to point the building and unit combos at that owner's
            ' building and unit.
            AdoNet.DataTableTo("select zuanghao,danyuanhao from xiaoqu_yezhuinfo where ID='" & Replace(txtID.Text, "'", "''") & "'")
            If AdoNet.Counts > 0 Then
                cboZhuang.DataToItem(AdoNet.RowItem("zuanghao"), Nothing, False)
                cboCell.DataToItem(AdoNet.RowItem("danyuanhao"), Nothing, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' OK is always disabled after the grid's row count changes. Start is enabled only when at
    ''' least one data row exists, so 1 (header only) disables it.
    ''' </summary>
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Enableds(False, cmdOK, RowCounts > 1, cmdStart)
    End Sub

End Class
