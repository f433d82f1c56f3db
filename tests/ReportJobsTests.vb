Imports 物业收费系统_单机版_

' 报表打印: fee detail, fee statistics, arrears and reminders, annual report and chart, in estate R6 on three
' owners billed 120.00 each for 2030-03 (6001 and 6002 paid, 6003 unpaid with 50.00 in its account) and 6001
' billed again for 2030-04, unpaid; billing and payments as frmWuYeFei and frmZongHe write them.
Public Class ReportJobsTests
    ''' <summary>
    ''' Set on the first call to Data, so the R6 rows go in once per run and every test in the class
    ''' shares them.
    ''' </summary>
    Private Shared Made As Boolean
    ''' <summary>
    ''' The tip bar text that the forms' background statistics job shows when it finishes; WaitJob
    ''' polls for it.
    ''' </summary>
    Private Const Done As String = "另线程统计的基本数据完毕..."

    ''' <summary>
    ''' The current estate is set to R6 on every call, because other test classes switch
    ''' CurrentXiaoQuCode, but the rows are inserted only on the first call.
    ''' </summary>
    Private Shared Sub Data()
        ProgramHarness.Start()
        CurrentXiaoQuCode = "R6" : CurrentXiaoQuName = "R6小区"
        If Made Then Exit Sub
        Made = True
        For Each s In {"Insert Into XiaoQu_InfoTable (Code,Caption,Manager) Values ('R6','R6小区','')",
                       "Insert Into Property_ZhuangDongInfo (XiaoQuCode,Code,Caption) Values ('R6','61','6幢')",
                       "Insert Into Property_DanYuanInfo (XiaoQuCode,Zhuang,Code,Caption) Values ('R6','61','01','1单元')",
                       "Insert Into Property_Floor (XiaoQuCode,Zhuang,Code,Caption) Values ('R6','61','01','1层')",
                       "Insert Into FeeItem (Code,Caption,Type) Values ('R6','R6物业费','01')",
                       "Insert Into Owner_Account (ID,Code,Balance) Values ('R6-A','6003',50)"}
            AdoNet.CommandTo(s)
        Next
        ' Each array holds owner code, room code, name, month and the IsCharged literal. The
        ' fourth has no room code, so it adds only a second bill for 6001 (April, unpaid) and no
        ' second owner row. March totals: 3 × 120 = 360 due, 240 paid by 6001 and 6002, 120 unpaid
        ' by 6003.
        For Each o In {({"6001", "101", "甲", "03", "'1'"}), ({"6002", "102", "乙", "03", "'1'"}), ({"6003", "103", "丙", "03", "Null"}), ({"6001", "", "", "04", "Null"})}
            If o(1) <> "" Then AdoNet.CommandTo("Insert Into XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,ZuangHao,DanYuanHao,Floor,Name) Values ('" & o(0) & "','R6','" & o(1) & "','61','01','01','" & o(2) & "')")
            ' The IsCharged value is spliced in without quotes, so "Null" becomes SQL Null while
            ' '1' stays a quoted value.
            AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Caption,Amount,FeeRate,Fee,XiaoQuCode,[Year],[Month],IsCharged) Values ('" & o(0) & "','R6','R6物业费','100','1.2','120','R6','2030','" & o(3) & "'," & o(4) & ")")
        Next
    End Sub

    ' Pumps until the form's statistics job has reported back through its own handler.
    Private Shared Sub WaitJob(ByVal Start As Action)
        ' The tip is cleared first, so a Done left by an earlier job is not taken as this job's.
        Tip.Tip = ""
        Start()
        Dim limit As Date = Now.AddSeconds(30)
        ' DoEvents lets the UI thread run the handler the job reports through. After 30 seconds
        ' the loop gives up and the assert shows the last tip.
        Do Until Tip.Tip = Done OrElse Now > limit
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop
        Assert.Equal(Done, Tip.Tip)
    End Sub

    <Fact>
    Public Sub FeeDetailListsUnpaidFeesAndPrintsThem()
        Data()
        Dim f As New frmFee_Collect
        FCL.Show(f, False)
        ' With these year and gather choices the grid lists only the two unpaid lines, 6001's
        ' April and 6003's March, giving 2 households and 120 + 120 = 240.00.
        f.cboYear.DataToItem("2030", Nothing, True)
        f.cboGather.DataToItem("0", Nothing, True)
        Fire(f, "cmdRefresh_Click")
        Assert.Equal({"2030|04|101|甲|R6物业费|120|未缴费||6001|R6", "2030|03|103|丙|R6物业费|120|未缴费||6003|R6"}, {f.grd.RowText(1), f.grd.RowText(2)})
        Assert.Equal("户数：2(户)   金额合计：240.00(元)", f.grd.FootNote)
        ' Printed finds the one new file in the Printed folder; paid owner 乙 must not appear in
        ' it.
        Dim text As String = Printed("cptFeeItem_Collect", Sub() Fire(f, "cmdPrint_Click"))
        Assert.Contains("R6小区 费用汇总月报表", text)
        Assert.Contains("103       丙", text)
        Assert.DoesNotContain("乙", text)
        Assert.Contains("丙", Previewed("cptFeeItem_Collect", Sub() Fire(f, "cmdPRV_Click")))
        ' An unknown fee item yields a tip message and leaves only the header row in the grid.
        f.cboFeeType.Text = "无此项目"
        Fire(f, "cmdRefresh_Click")
        Assert.Equal("费用项目设置不正确！", Tip.Tip)
        Assert.Equal(1, f.grd.Rows)
        f.Close()
    End Sub

    <Fact>
    Public Sub FeeStatisticShowsDuePaidUnpaidAndRate()
        Data()
        Dim f As New frmFeeStatistic
        WaitJob(Sub() FCL.Show(f, False))
        ' Row built by the job for March: due 360, paid 240, unpaid 120, rate 240 / 360 = 0.666….
        Assert.Equal("360.0|240.0|120.0|0.666666666666667", New ADO_Dot_Net(ApCls.ConnectString).DataTableTo(
            "Select YingJiao||'|'||ShiJiao||'|'||WeiJiao||'|'||JiaoFeiLv From def_FeeItem_Statistc_Result Where XiaoQuCode='R6' And [Month]='03'").Rows(0)(0))
        f.cboYear.DataToItem("2030", Nothing, True)
        f.cboMonth.DataToItem("03", Nothing, True)
        Fire(f, "cmdStatistic_Click")
        ' The grid shows the same rate as a percentage to two places: 66.67.
        Assert.Equal("2030|03|360|240|120|66.67", f.grd.ColText(2))
        ' No bills exist for month 05, so a message box reports an empty result.
        f.cboMonth.DataToItem("05", Nothing, True)
        Answering(Sub() Fire(f, "cmdStatistic_Click"))
        Assert.Equal({"查询结果为空！请更换检索条件试试！"}, Said.ToArray())
        f.cboXiaoQu.SelectedIndex = -1
        Answering(Sub() Fire(f, "cmdStatistic_Click"))
        Assert.Equal({"您必须正确设置小区信息！"}, Said.ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub ArrearsListShowsUnpaidLinesAndPrintsReminders()
        Data()
        Dim f As New frmQianFeiHuiZhong
        WaitJob(Sub() FCL.Show(f, False))
        f.cboQueryType.DataToItem("0", Nothing, True)
        Fire(f, "cmdQuery_Click")
        ' 6001 owes only its unpaid April 120 with nothing in its account; 6003 owes 120 less its
        ' 50 balance, so 70.
        Assert.Equal({"1|6001|101|甲|120|0|120", "2|6003|103|丙|120|50|70"}, {f.grd.RowText(1), f.grd.RowText(2)})
        ' Row 2 is 6003; double-clicking opens the detail grid with its March bill: amount 100 at
        ' rate 1.2 gives 120.
        f.grd.Row = 2
        Fire(f, "grd_DoubleClick")
        Assert.True(f.grdDisplay.Visible)
        Assert.EndsWith("|03|R6|R6物业费|100|1.2|120", f.grdDisplay.RowText(1))
        Assert.Contains("[R6小区] 欠费汇总报表", Previewed("cptLowFeeHuiZhong", Sub() Fire(f, "cmdPrint_Click")))
        ' Printing all reminders covers both owners in arrears; printing the selection covers only
        ' the selected 6003.
        Dim all As String = Previewed("cptChuiFeiBill", Sub() Fire(f, "cmdPrintAll_Click"))
        Assert.Contains("[R6小区] 缴费通知单", all)
        Assert.True(all.Contains("甲") And all.Contains("丙"))
        Dim one As String = Previewed("cptChuiFeiBill", Sub() Fire(f, "cmdPrintSelect_Click"))
        Assert.True(one.Contains("丙") And Not one.Contains("甲"))
        f.cboZhuang.Text = "无此楼"
        Fire(f, "cmdQuery_Click")
        Assert.Equal("您必须正确设置楼幢！", Tip.Tip)
        f.Close()
    End Sub

    <Fact>
    Public Sub YearReportGivesMonthsByFeeItemWithSubtotalsAndRate()
        Data()
        ' With the results table emptied, the year report must count from FeeSumTable. 03: 240
        ' paid, 120 unpaid, 240 / 360 = 66.67. 04: 0 paid, 120 unpaid, 0.00. Totals 240 and 240,
        ' so 240 / 480 = 50.00.
        AdoNet.CommandTo("Delete From def_FeeItem_Statistc_Result") ' nothing counted yet, as on a new database
        Dim f As New frmYearReport
        WaitJob(Sub() FCL.Show(f, False))
        f.cboYear.DataToItem("2030", Nothing, True)
        Fire(f, "cmdStat_Click")
        Assert.Equal({"月份|R6物业费|小计|R6物业费|小计|交费率", "03|240.00|240.00|120.00|120.00|66.67", "04|0.00|0.00|120.00|120.00|0.00", "合计：|240.00|240.00|240.00|240.00|50.00"},
                     {f.grd.RowText(2), f.grd.RowText(3), f.grd.RowText(4), f.grd.RowText(5)})
        f.Close()
    End Sub

    <Fact>
    Public Sub YearGraphDrawsDuePaidUnpaidAndRateByMonth()
        Data()
        AdoNet.CommandTo("Delete From def_FeeItem_Statistc_Result")
        Dim f As New frmYearGraph
        FCL.Show(f, False)
        ' The year is set before the estate change is fired, because that event starts the job
        ' that reads it.
        f.cboYear.Caption(False) = "2030"
        WaitJob(Sub() Fire(f, "cboXiaoQu_SelectedChanged")) ' the estate chosen again, as a user does
        ' Each chart row is due, paid, unpaid, rate in percent and month; April has 120 due and
        ' nothing paid.
        Assert.Equal({"360|240|120|66.6666666666667|03", "120|0|120|0|04"},
                     f.grp.DataSource.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray())
        ' Setting the scroll bar to 500 sets the chart's column maximum to 500.
        f.HScrollBar1.Value = 500
        Assert.Equal(500L, f.grp.ColumnMaxValues)
        f.Close()
    End Sub
End Class
