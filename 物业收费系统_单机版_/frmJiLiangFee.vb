' Lets an operator enter meter readings for one fee item per household, work out usage and fees,
' and save them for the selections in cboXiaoQu, cboYear and cboMonth. Any change to those
' selections, or to cboZhuang, cboDanyuan or cboFeeItem, reloads the owner list into grd through
' cmdRefresh_Click. That reload also brings back the readings already saved for the period, or the
' stored last reading when there are none. Entry mode edits the current grid row from the text
' boxes. cmdStart derives usage and fee for each row and enables save, and cmdOK then writes
' FeeSumTable and Owner_LastReading in one transaction, skipping households already charged.
' adoFeeRate holds the rate table, which is filtered into cboFeeRate when selections change.
Imports ZalvaNor

Public Class frmJiLiangFee
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Loaded once with all of property_feerate in the Load handler, then only filtered by the
    ''' cboFeeItem and cboXiaoQu handlers to fill cboFeeRate.
    ''' </summary>
    Private adoFeeRate As New ADO_Dot_Net(ApCls.ConnectString)
    Private Sub frmJiLiangFee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Integer
            ' Leaves only the header row (row 0); everywhere in this form, data rows run from 1 to
            ' Rows - 1.
            grd.Rows = 1
            adoFeeRate.DataTableTo("select * from property_feerate")
            ' The year list is fixed at 2000 to 2100, and the current year is selected below.
            For i = 2000 To 2100
                cboYear.NewItem(CStr(i), CStr(i), "", "", True)
            Next
            For i = 1 To 12
                ' Month captions are padded to two digits, the same shape Format(Now(), "MM")
                ' gives below.
                cboMonth.NewItem(Fun.Format(i, "00"), CStr(i), "", "", True)
            Next
            cboYear.Caption(False) = Format(Now(), "yyyy")
            cboMonth.Caption(False) = Format(Now(), "MM")

            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("Select * From xiaoqu_infotable Order By code")
            cboXiaoQu.DataToItem(ApCls.Parameter("小区编码"), Nothing, True)
            ' Users whose PPD is below 3 keep the preselected value and cannot switch to another.
            If UserInfo.PPD < 3 Then
                Tip.Tip(1, 0) = "由于您的权限不足，系统已经锁定设置小区栏！"
                cboXiaoQu.Enabled = False
            End If
            cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * From FeeItem where type='02' order by code")
            ' The fee item choice is remembered per form caption (Me.Text & "-费用项目编码"), and
            ' cboFeeItem_SelectedChanged writes it back.
            cboFeeItem.DataToItem(ApCls.Parameter(Me.Text & "-费用项目编码"), Nothing, True)
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载页面时发生错误！描述：" & ex.Message
        End Try
    End Sub
    Private Sub frmJiLiangFee_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the current row (row argument -1) into the four entry boxes. Both arguments are
    ''' ignored, which is why the key handlers can call it with -1. Errors, such as a missing
    ''' column, are swallowed.
    ''' </summary>
    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        Try
            With grd
                txtID.Text = .CellText(-1, .ToCol("入档号"))
                txtFang.Text = .CellText(-1, .ToCol("房号"))
                txtLastReading.Text = .CellText(-1, .ToCol("上期读数"))
                txtThisReading.Text = .CellText(-1, .ToCol("本期读数"))
            End With
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Row 0 is the header, so RowCounts &gt; 1 means at least one owner is listed. Refresh is
    ''' enabled only while the grid is empty, and input and calculation only while it has owners.
    ''' </summary>
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Enableds(RowCounts <= 1, cmdRefresh)
        Enableds(RowCounts > 1, cmdInPut, cmdStart)
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim SqlWhere, SQL As String, i, Row, Col As Integer
        Try
            ' Without a selection in cboXiaoQu the grid is not touched, so rows from the previous
            ' selection stay.
            If cboXiaoQu.SelectedIndex < 0 Then
                MsgBox("您必须选择要计算物业费的小区！", 48)
                Focusing(cboXiaoQu, 0)
                Exit Sub
            End If

            SqlWhere = "xiaoqucode='" & Replace(cboXiaoQu.ItemData(-1), "'", "''") & "'"
            SqlWhere = AdoNet.WhereLink(SqlWhere, "zuanghao", cboZhuang.ItemData(-1))
            SqlWhere = AdoNet.WhereLink(SqlWhere, "danyuanhao", cboDanyuan.ItemData(-1))
            SQL = "select code,id,null,name from xiaoqu_yezhuinfo where " & SqlWhere & " order by ZuangHao,DanYuanHao,Floor,Code"
            ' The owner list is reloaded before the fee item check, so with no fee item the grid
            ' shows owners but no readings.
            grd.DataSource(False, True, False, False) = AdoNet.DataTableTo(SQL)

            If cboFeeItem.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确选择费用项目!"
                cboFeeItem.Focus()
                Exit Sub
            End If
            'add sqlwhere
            SqlWhere = AdoNet.WhereLink("", "[year]", cboYear.Text)
            SqlWhere = AdoNet.WhereLink(SqlWhere, "[month]", cboMonth.Text)
            SqlWhere = AdoNet.WhereLink(SqlWhere, "code", cboFeeItem.ItemData(-1))
            SQL = "select lastreading,thisreading,ischarged,ownercode from feesumtable where " & SqlWhere
            ' Readings and charge flags already saved for this year, month and fee item; they are
            ' matched to grid rows by ownercode = 入档号.
            AdoNet.DataTableTo(SQL)

            Try
                ' Redraw is off during the per-row writes, and Finally restores it even if a
                ' lookup fails.
                grd.Redraw = False
                For Row = 1 To grd.Rows - 1
                    i = AdoNet.SelectRow("ownercode", grd.CellText(Row, grd.ToCol("入档号")))
                    If i >= 0 Then
                        grd.CellText(Row, grd.ToCol("上期读数")) = AdoNet.RowItem(i, "lastreading")
                        grd.CellText(Row, grd.ToCol("本期读数")) = AdoNet.RowItem("thisreading")
                        grd.CellText(Row, grd.ToCol("IsCharged")) = AdoNet.RowItem("ischarged")
                    End If
                Next
                SqlWhere = AdoNet.WhereLink("", "feecode", cboFeeItem.ItemData(-1))
                SQL = "select * from Owner_LastReading" & _
                              IIf(SqlWhere = "", "", " where " & SqlWhere)
                AdoNet.DataTableTo(SQL)
                ' Second pass: a household with no positive reading for the period starts from the
                ' reading kept by the last save. Example: readings of 0 or blank on both sides
                ' plus a stored reading of 135 give 上期读数 135.
                For Row = 1 To grd.Rows - 1
                    i = AdoNet.SelectRow("ownerid", grd.CellText(Row, grd.ToCol("入档号")))
                    If i >= 0 AndAlso Val(grd.CellText(Row, grd.ToCol("本期读数"))) <= 0 AndAlso Val(grd.CellText(Row, grd.ToCol("上期读数"))) <= 0 Then
                        grd.CellText(Row, grd.ToCol("上期读数")) = AdoNet.RowItem(i, "reading")
                    End If
                Next

            Catch ex As Exception
                Tip.Tip(1, 5) = ex.Message
            Finally
                grd.Redraw = True
            End Try

            Tip.Tip(0, 6) = "刷新完毕..."
            ' The old total no longer matches the reloaded rows, so it is cleared.
            Texts("", txtFeeTotal)
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新数据时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim i, Col_fee, Col_Amount, Col_LastReading, Col_ThisReading, Col_Name As Integer
        Dim Stat As Double

        Try
            ' Val gives 0 for blank or non-numeric text, so both are refused.
            If Val(cboFeeRate.Text) = 0 Then
                MsgBox("您必须选择或者输入计算费率！", 48)
                Focusing(cboFeeRate, 0)
                Exit Sub
            End If

            ' The form stays disabled while rows are processed; Finally re-enables it on success
            ' or on error.
            Stat = 0 : Me.Enabled = False
            With grd
                Col_fee = .ToCol("费用") : Col_Amount = .ToCol("实际用量")
                Col_LastReading = .ToCol("上期读数") : Col_ThisReading = .ToCol("本期读数")
                Col_Name = .ToCol("名称")
                For i = 1 To .Rows - 1
                    Tip.Tip(0, 0) = "处理[" & .CellText(i, Col_Name) & "]数据..."
                    ' A zero last reading is shown blank. Val of a blank is 0, so the usage below
                    ' then equals this reading.
                    If Val(.CellText(i, Col_LastReading)) = 0 Then .CellText(i, Col_LastReading) = ""
                    ' Rows with no current reading get no usage and no fee, and add nothing to the
                    ' total.
                    If Val(.CellText(i, Col_ThisReading)) = 0 Then
                        .CellText(i, Col_Amount) = ""
                        .CellText(i, Col_fee) = ""
                    Else
                        ' Example: 上期读数 120, 本期读数 135 and rate 2.5 give usage 15 and fee 15 × 2.5
                        ' = 37.5 before Fun.Money applies MoneyDispose.
                        .CellText(i, Col_Amount) = Val(.CellText(i, Col_ThisReading)) - Val(.CellText(i, Col_LastReading))
                        .CellText(i, Col_fee) = Fun.Money(Val(.CellText(i, Col_Amount)) * Val(cboFeeRate.Text), MoneyDispose)
                        ' The total adds each fee as written to its cell after Fun.Money, so it
                        ' matches the shown fees.
                        Stat = Stat + Val(.CellText(i, Col_fee))
                    End If
                Next
            End With
            txtFeeTotal.Text = Fun.Money(Stat, MoneyDispose)
            Tip.Tip(0, 5) = "处理数据完毕！合计" & txtFeeTotal.Text & "(元)"
            ' Save becomes possible only after a calculation succeeds; an error leaves cmdOK
            ' disabled.
            cmdOK.Enabled = True : Application.DoEvents() : Focusing(cmdOK, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = "处理数据发生错误！" & ex.Message
            cmdOK.Enabled = False
        Finally
            Me.Enabled = True
        End Try

    End Sub

    Private Sub cboFeeItem_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        ApCls.Parameter(Me.Text & "-费用项目编码") = cboFeeItem.ItemData(-1)
        ' cboXiaoQu_SelectedChanged filters this same list by xiaoqucode instead, so the rate list
        ' follows whichever of the two selections changed last. Clearing the index forces a fresh
        ' pick of rate.
        cboFeeRate.DataSource("feerate", "", "", "", True) _
            = adoFeeRate.FilterDataTable("feecode='" & Replace(cboFeeItem.ItemData(-1), "'", "''") & "'", False)
        cboFeeRate.SelectedIndex = -1
        cmdRefresh_Click(sender, New System.EventArgs)
    End Sub
    Private Sub cboDanyuan_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDanyuan.SelectedChanged
        ' Calculation and input stay off across the reload; grd_RowsChanged is the handler that
        ' enables them again.
        Enableds(False, cmdStart, cmdInPut)
        cmdRefresh_Click(cmdRefresh, New System.EventArgs)
    End Sub
    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        Try
            ' Save is also turned off, because any earlier calculation belongs to the old
            ' selection.
            Enableds(False, cmdOK, cmdStart, cmdInPut)
            cboZhuang.DataSource("caption", "code", " ", "", True) _
                    = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData(-1), "'", "''") & "' order by code")
            cboFeeRate.DataSource("feerate", "", "", "", True) _
                = adoFeeRate.FilterDataTable("xiaoqucode='" & Replace(cboXiaoQu.ItemData(-1), "'", "''") & "'", False)
            cmdRefresh_Click(cmdRefresh, New System.EventArgs)
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新数据时发生错误！" & ex.Message
        End Try
    End Sub
    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        Try
            Enableds(False, cmdOK, cmdStart, cmdInPut)
            ' The unit list depends on both the cboXiaoQu and cboZhuang selections.
            cboDanyuan.DataSource("caption", "code", " ", "", True) _
                    = AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData(-1), "'", "''") & _
                    "' And zhuang='" & Replace(cboZhuang.ItemData(-1), "'", "''") & "' order by code")
            cmdRefresh_Click(cmdRefresh, New System.EventArgs)
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新单元号时发生错误！" & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Entry mode locks the grid and selectors and lets the text boxes edit the current row. Each
    ''' True or False in these Enableds calls applies to the controls after it, so cmdICancel,
    ''' cmdIOK and cmdINext turn on and cmdInPut turns off.
    ''' </summary>
    Private Sub cmdInPut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInPut.Click
        Try
            Enableds(True, cmdICancel, cmdIOK, cmdINext, False, cmdInPut)
            Enableds(False, cboFeeItem, GroupBox1, GroupBox2, Panel1, grd)

            Enableds(True, txtID, txtLastReading, txtThisReading, txtFang)
            Focusing(txtID, 0)
        Catch
            ' If switching into entry mode fails, the previous state is put back.
            Enableds(False, cmdICancel, cmdIOK, cmdINext, True, cmdInPut)
            Enableds(True, cboFeeItem, GroupBox1, GroupBox2, Panel1, grd)
        End Try
    End Sub
    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        Dim Row As Integer
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True

                txtID.Text = Trim(txtID.Text)
                ' Row 0 is the header, so only Row >= 1 counts as a match. The found row becomes
                ' current, and grd_RowChanged copies it into the boxes.
                Row = grd.SelectRow(grd.ToCol("入档号"), txtID.Text)
                If Row >= 1 Then
                    grd.Row = Row
                    ' Handled is cleared only on a match.
                    e.Handled = False
                    Tip.Tip(0, 0) = "业主姓名：" & grd.CellText(Row, grd.ToCol("名称"))
                    grd_RowChanged(-1, grd.Row)

                    Focusing(txtThisReading, 0)
                ElseIf Trim(txtID.Text) = "" Then
                    Focusing(txtFang, 0)
                Else
                    Tip.Tip(1, 0) = "输入的入档号[" & txtID.Text & "]不存在！请重新输入！"
                    Focusing(txtID, 0)
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    Private Sub txtLastReading_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLastReading.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' A blank entry is accepted, as is any numeric text; cmdIOK checks the reading
                ' again.
                If Trim(txtLastReading.Text) <> "" AndAlso Not IsNumeric(txtLastReading.Text) Then
                    Tip.Tip(1, 5) = "输入的为非法数字！"
                    e.Handled = True
                    Focusing(txtLastReading, 0)
                Else
                    Focusing(txtThisReading, 0)
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    Private Sub txtThisReading_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtThisReading.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                txtThisReading.Text = Trim(txtThisReading.Text)
                ' Val turns blank text into 0, so a blank current reading gets past this test only
                ' when the last reading is blank or 0. Example: last 135 and this 120 is refused.
                If Val(txtThisReading.Text) < 0 OrElse Val(txtThisReading.Text) < Val(txtLastReading.Text) Then
                    e.Handled = True
                    Tip.Tip(1, 5) = "输入的为非有效数字！"
                    Focusing(txtThisReading, 0)
                ElseIf Trim(txtThisReading.Text) <> "" AndAlso Fun.IsNumberAll(txtThisReading.Text) Then
                    Focusing(cmdIOK, 0)
                Else
                    Focusing(txtThisReading, 0)
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    Private Sub cmdICancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdICancel.Click
        Try
            ' Leaves entry mode; calculation is offered again only when the grid has owners.
            Enableds(False, cmdICancel, cmdIOK, cmdINext, True, cmdInPut)
            Enableds(True, cboFeeItem, GroupBox1, GroupBox2, Panel1, grd)
            Enableds(False, txtID, txtLastReading, txtThisReading, txtFang)
            Enableds(grd.Rows > 1, cmdStart)
            Focusing(cmdStart, 0)
        Catch
            ' If leaving entry mode fails, entry mode is restored and the boxes are made writable.
            txtID.OnlyRead = False : txtLastReading.OnlyRead = False : txtThisReading.OnlyRead = False
            Enableds(True, cmdICancel, cmdIOK, cmdINext, False, cmdInPut)
            Enableds(False, cboFeeItem, GroupBox1, GroupBox2, Panel1, grd)
        End Try
    End Sub
    ''' <summary>
    ''' Only the two reading cells change here. 实际用量 and 费用 keep their old values until 计算 runs
    ''' again, so save is turned off until then.
    ''' </summary>
    Private Sub cmdIOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIOK.Click
        Try
            ' Blank readings are allowed; only non-blank text that is not numeric is refused.
            If Trim(txtLastReading.Text) <> "" AndAlso Not IsNumeric(txtLastReading.Text) Then
                Tip.Tip(0, 0) = "上期读数为非法数字！"
                Focusing(txtLastReading, 0)
            ElseIf Trim(txtThisReading.Text) <> "" AndAlso Not IsNumeric(txtThisReading.Text) Then
                Tip.Tip(0, 0) = "本期读数为非法数字！"
                Focusing(txtThisReading, 0)
            Else
                With grd
                    ' The text goes into the current row as typed, blanks included.
                    .CellText(-1, .ToCol("上期读数")) = txtLastReading.Text
                    .CellText(-1, .ToCol("本期读数")) = txtThisReading.Text
                End With
                ' cmdINext becomes the way forward, and it turns cmdIOK back on after moving.
                Enableds(False, cmdIOK, True, cmdINext)
                ' Set directly: the panel holding cmdOK is off during entry, so Enableds sees it off.
                cmdOK.Enabled = False
                Focusing(cmdINext, 0)
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    Private Sub cmdINext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdINext.Click
        With grd
            Try
                ' Rows - 1 is the last data row. There the handler stops, turns off Next and sends
                ' focus to cancel.
                If .Row < .Rows - 1 Then
                    .Row += 1
                    Enableds(False, cmdINext, True, cmdIOK)
                    Focusing(txtID, 0)
                Else
                    Tip.Tip(1, 5) = "已经是最后一个"
                    Enableds(False, cmdINext)
                    Focusing(cmdICancel, 0)
                End If
            Catch ex As Exception
                Tip.Tip(1, 5) = ex.Message
            End Try
        End With
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim i, CurrentCalCodeIndex, ISCharged, Col_ID, Col_fee, Col_Amount, Col_LastReading, Col_ThisReading, Col_Name As Integer
        Dim ADO As ADO_Dot_Net, ADO_BACK As ADO_Dot_Net, CurrentCalCode As Integer
        Dim CurrentFeeItem, CurrentCodeNameList, SqlWhere, Sql As String

        ' All five selections must be present before anything is written; every failure except the
        ' rate check also turns save off.
        If Val(cboFeeRate.Text) = 0 Then
            MsgBox("您必须选择或者输入计算费率！", 48)
            Focusing(cboFeeRate, 0)
            Exit Sub
        ElseIf cboXiaoQu.SelectedIndex < 0 Then
            MsgBox("您必须设置小区！", 48)
            Enableds(False, cmdOK)
            Focusing(cboXiaoQu, 0)
            Exit Sub
        ElseIf cboYear.SelectedIndex < 0 Then
            MsgBox("您必须设置年度！", 48)
            Enableds(False, cmdOK)
            Focusing(cboYear, 0)
            Exit Sub
        ElseIf cboMonth.SelectedIndex < 0 Then
            MsgBox("您必须设置月份！", 48)
            Enableds(False, cmdOK)
            Focusing(cboMonth, 0)
            Exit Sub
        ElseIf cboFeeItem.SelectedIndex < 0 Then
            MsgBox("您必须选择费用项目！", 48)
            Enableds(False, cmdOK)
            Focusing(cboFeeItem, 0)
            Exit Sub
        End If

        ' ADO is a separate connection that carries the save transaction; here AdoNet only builds
        ' WHERE text.
        ADO = New ADO_Dot_Net(ApCls.ConnectString)
        Try
            Tip.Tip(0, 0) = "一定审核完毕再保存！"
            If MsgBox("您确定要保存当前物业的【" & cboFeeItem.Text & "】费用吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Me.Enabled = False
            With grd
                Col_ID = .ToCol("入档号")
                Col_fee = .ToCol("费用") : Col_Amount = .ToCol("实际用量")
                Col_LastReading = .ToCol("上期读数") : Col_ThisReading = .ToCol("本期读数")
                Col_Name = .ToCol("名称")
                SqlWhere = ""
                ' CurrentCalCodeIndex is the grid's IsCharged column, and CurrentCalCode below is
                ' a row index in ADO_BACK.
                CurrentCalCodeIndex = .ToCol("IsCharged")
                CurrentFeeItem = "Code='" & Replace(cboFeeItem.ItemData(-1), "'", "''") & "' And XiaoQuCode='" & Replace(cboXiaoQu.ItemData(-1), "'", "''") & _
                                    "' And [Year]='" & Replace(cboYear.Text, "'", "''") & "' And [Month]='" & Replace(cboMonth.Text, "'", "''") & "'"
                ' Charge flags are read again at save time from both FeeSumTable and
                ' FeeSumTable_Last for this item, xiaoqucode, year and month. Charges recorded
                ' since the last refresh are therefore respected.
                Sql = "Select isCharged,Ownercode From FeeSumTable Where " & CurrentFeeItem & _
                      " Union Select isCharged,Ownercode From FeeSumTable_Last Where " & CurrentFeeItem
                ADO_BACK = New ADO_Dot_Net(ApCls.ConnectString)
                ADO_BACK.DataTableTo(Sql)
                For i = 1 To .Rows - 1
                    CurrentCalCode = ADO_BACK.SelectRow("Ownercode", .CellText(i, Col_ID))
                    If CurrentCalCode >= 0 Then
                        .CellText(i, CurrentCalCodeIndex) = ADO_BACK.RowItem(CurrentCalCode, "ischarged")
                    Else
                        ' An owner with no record in either table gets a blank flag and is saved
                        ' normally.
                        .CellText(i, CurrentCalCodeIndex) = ""
                    End If
                Next
                CurrentCodeNameList = ""
                ADO.BeginTrans()
                For i = 1 To .Rows - 1
                    ' A household flagged 1 that shows a nonzero usage or fee in the grid is
                    ' skipped, and its 入档号 and name are listed for the message shown after commit.
                    If Val(.CellText(i, CurrentCalCodeIndex)) = 1 Then
                        If Val(.CellText(i, Col_Amount)) <> 0 OrElse Val(.CellText(i, Col_fee)) <> 0 Then
                            CurrentCodeNameList &= "[" & .CellText(i, Col_ID) & .CellText(i, Col_Name) & "]"
                            Continue For
                        End If
                    End If
                    Tip.Tip(0, 0) = "保存[" & .CellText(i, Col_Name) & "]数据..."

                    'del a record in FeeSumTable
                    SqlWhere = AdoNet.WhereLink("", "ownercode", .CellText(i, Col_ID))
                    SqlWhere = AdoNet.WhereLink(SqlWhere, "code", cboFeeItem.ItemData(-1))
                    SqlWhere = AdoNet.WhereLink(SqlWhere, "[year]", cboYear.Text)
                    SqlWhere = AdoNet.WhereLink(SqlWhere, "[month]", cboMonth.Text)
                    ' For this owner, item, year and month, only rows whose IsCharged is not '1'
                    ' or is null are removed before the insert.
                    ADO.ExecuteTrans("Delete From FeeSumTable Where " & SqlWhere & " And (IsCharged<>'1' or IsCharged is null)")

                    'insert a record to FeeSumTable
                    If Val(.CellText(i, Col_ThisReading)) >= 0 Then ADO.ExecuteTrans( _
                        "Insert Into FeeSumTable (ownercode,code,caption,amount,feerate,fee,xiaoqucode,[year],[month],lastreading,thisreading) Values ('" & _
                        Replace(.CellText(i, Col_ID), "'", "''") & "','" & Replace(cboFeeItem.ItemData(-1), "'", "''") & "','" & Replace(cboFeeItem.Caption, "'", "''") & "','" & _
                        Val(.CellText(i, Col_Amount)) & "','" & Val(cboFeeRate.Text) & "','" & Val(.CellText(i, Col_fee)) & "','" & _
                        Replace(cboXiaoQu.ItemData(-1), "'", "''") & "','" & Replace(cboYear.Text, "'", "''") & "','" & _
                        Replace(cboMonth.Text, "'", "''") & "'," & Val(.CellText(i, Col_LastReading)) & "," & Val(.CellText(i, Col_ThisReading)) & ")")

                    'del
                    SqlWhere = AdoNet.WhereLink("", "ownerid", .CellText(i, Col_ID))
                    ' This owner's stored reading for the item is replaced by this period's
                    ' reading. The next refresh copies it into 上期读数 for rows that have no readings
                    ' saved for the period. A household with no reading entered keeps its stored one.
                    SqlWhere = AdoNet.WhereLink(SqlWhere, "feecode", cboFeeItem.ItemData(-1))
                    If Trim(.CellText(i, Col_ThisReading)) <> "" Then ADO.ExecuteTrans("Delete From Owner_lastReading Where " & SqlWhere)
                    'insert
                    If Trim(.CellText(i, Col_ThisReading)) <> "" AndAlso Val(.CellText(i, Col_ThisReading)) >= 0 Then ADO.ExecuteTrans( _
                        "Insert Into Owner_LastReading (OwnerID,FeeCode,Reading) Values ('" & _
                        Replace(.CellText(i, Col_ID), "'", "''") & "','" & Replace(cboFeeItem.ItemData(-1), "'", "''") & "'," & _
                        Val(.CellText(i, Col_ThisReading)) & ")")
                Next
                ' All deletes and inserts are committed together, and the skipped list is shown
                ' only after the commit.
                ADO.CommitTrans()
                If Trim(CurrentCodeNameList) <> "" Then MsgBox("以下业主的" & cboFeeItem.Text & "已经收过费，所以系统没有保存！" & vbCrLf & _
                                                               CurrentCodeNameList, 48)
            End With
            Tip.Tip(0, 5) = "保存数据完毕！"
            Me.Enabled = True
            ' Save and calculation are turned off after a successful save.
            Enableds(False, cmdOK, cmdStart)
        Catch er As Exception
            ' Any failure undoes every delete and insert of this save. The i in the message is the
            ' grid row being handled in whichever loop failed.
            ADO.RollbackTrans()
            Tip.Tip(1, 5) = "保存数据时发生错误！错误发生在第" & i & "行！描述：" & er.Message
            MsgBox(Tip.Tip(0, 0), 0)
        Finally
            Me.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Works like txtID_KeyDown but matches on 房号. A match selects and loads the row and moves to
    ''' 本期读数, a blank hands focus back to txtID, and anything else is reported as a missing room
    ''' number.
    ''' </summary>
    Private Sub txtFang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFang.KeyDown
        Dim Row As Integer
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True

                txtFang.Text = Trim(txtFang.Text)
                Row = grd.SelectRow(grd.ToCol("房号"), txtFang.Text)
                If Row >= 1 Then
                    grd.Row = Row
                    e.Handled = False
                    Tip.Tip(0, 0) = "业主姓名：" & grd.CellText(Row, grd.ToCol("名称"))
                    grd_RowChanged(-1, grd.Row)

                    Focusing(txtThisReading, 0)
                ElseIf Trim(txtFang.Text) = "" Then
                    Focusing(txtID, 0)
                Else
                    Tip.Tip(1, 0) = "输入的房号[" & txtFang.Text & "]不存在！请重新输入！"
                    Focusing(txtFang, 0)
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' A different period has different saved readings and charge flags, so calculation and input
    ''' are turned off and the grid is reloaded.
    ''' </summary>
    Private Sub cboYear_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedChanged
        Enableds(False, cmdStart, cmdInPut)
        cmdRefresh_Click(cmdRefresh, New System.EventArgs)
    End Sub

    Private Sub cboMonth_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedChanged
        Enableds(False, cmdStart, cmdInPut)
        cmdRefresh_Click(cmdRefresh, New System.EventArgs)
    End Sub
End Class
