Imports 物业收费系统_单机版_

' 帐户查询 frmQuery_ZhangHu、帐户统计 frmTJzhanghu、项目收费收据 frmItemChargePrint、预交款收据 frmYuJiaoKuanPrint、
' 操作员结帐 frmJieZhang、结帐单补打 frmJieZhangPrint、结帐单转存 frmZhangMuZhuanChun（小区 AC，业主 AC0x，操作员 AC1-AC3）。
Public Class AccountTests

    ''' <summary>
    ''' Each statement runs on its own, in the order given; the seeding helpers below pass one
    ''' multi-row Insert per table.
    ''' </summary>
    Private Shared Sub Run(ByVal ParamArray s As String())
        For Each q In s
            AdoNet.CommandTo(q)
        Next
    End Sub

    ' 小区 AC：一幢一单元一层 AC01、二层 AC02，二幢一单元一层 AC03；帐户 AC01 +500，AC02 +20，AC03 +300 -60
    Private Shared Sub Estate()
        ProgramHarness.Start()
        ' The current estate is set on every call, before the early return below, so each test
        ' starts in AC even when the data already exist.
        CurrentXiaoQuCode = "AC" : CurrentXiaoQuName = "帐户小区"
        ' Seeding happens once per database: later calls return here, so every test sees the same
        ' rows and a test that adds a row must delete it again.
        If Sql("Select * From XiaoQu_InfoTable Where Code='AC'").Rows.Count > 0 Then Exit Sub
        ' Balances that follow from these rows: AC01 500, AC02 20, AC03 300 − 60 = 240, estate
        ' total 760; building one sums 500 + 20 = 520 and building two 240.
        Run("Insert Into XiaoQu_InfoTable (Code,Caption) Values ('AC','帐户小区')",
            "Insert Into Property_ZhuangDongInfo (XiaoQuCode,Code,Caption) Values ('AC','01','一幢'),('AC','02','二幢')",
            "Insert Into Property_DanYuanInfo (XiaoQuCode,Zhuang,Code,Caption) Values ('AC','01','01','一单元'),('AC','02','01','一单元')",
            "Insert Into Property_Floor (XiaoQuCode,Zhuang,Code,Caption) Values ('AC','01','01','一层'),('AC','01','02','二层'),('AC','02','01','一层')",
            "Insert Into XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name,ZuangHao,DanYuanHao,Floor) Values ('AC01','AC','101','张一','01','01','01'),('AC02','AC','102','李二','01','01','02'),('AC03','AC','201','王三','02','01','01')",
            "Insert Into Owner_Account (ID,Code,Balance,DayTime,ShouKuanRen,JiaoKuanFangShi,IsJiaoKuan,IsJieZhang) Values ('AC-1','AC01',500,'2024-01-02','AC9','现金','1','0'),('AC-2','AC02',20,'2024-01-02','AC9','现金','1','0'),('AC-3','AC03',300,'2024-01-02','AC9','现金','1','0'),('AC-4','AC03',-60,'2024-01-03','AC9','业主帐户','0','0')")
    End Sub

    ' 本小区的行（小区名在第 1 列）
    Private Shared Function Rows(ByVal g As XP_Style_Control_Library.EditGrid, ByVal ParamArray Cols As String()) As String()
        ' Grid rows 1 to g.Rows − 1 are scanned, skipping header row 0, and only rows whose column
        ' 1 reads 帐户小区 are kept, so other estates in the shared database do not change the result;
        ' each kept row becomes its named columns joined by |, e.g. 一幢|520.00.
        Return Enumerable.Range(1, g.Rows - 1).Where(Function(i) g.CellText(i, 1) = "帐户小区") _
               .Select(Function(i) String.Join("|", Cols.Select(Function(c) g.CellText(i, g.ToCol(c))))).ToArray()
    End Function

    <Fact>
    Public Sub QueryListsBalancesTotalsTheSelectionAndShowsTheHistory()
        Estate()
        Dim f As New frmQuery_ZhangHu
        FCL.Show(f, False)
        ' The dialog handed to the handler is answered with cmdAll_Click; the grid is then
        ' expected to list all three owners, with AC03 at 300 − 60 = 240.00.
        Answering(Sub() Fire(f, "cmdQuery_Click"), , Sub(d) Fire(d, "cmdAll_Click"))
        Assert.Equal({"101|500.00", "102|20.00", "201|240.00"}, Enumerable.Range(1, f.grd.Rows - 1).Select(Function(i) f.grd.CellText(i, f.grd.ToCol("房间号")) & "|" & f.grd.CellText(i, f.grd.ToCol("帐户余额"))))
        ' The total covers every listed owner: 500 + 20 + 240 = 760.00.
        Assert.Equal("余额合计:760.00", f.lblMoney.Text)
        ' Selecting grid rows 2 to 3 (AC02 and AC03) must give a tip that sums only those
        ' balances: 20 + 240 = 260.00.
        f.grd.Row = 2 : f.grd.RowSel = 3
        Assert.Equal("帐户余额合计：260.00", Tip.Tip)
        ' Row 3 is AC03, the only owner with two account lines, so its history must show both the
        ' 300 deposit dated 2024-01-02 and the −60 line.
        f.grd.Row = 3
        Fire(f, "grd_DoubleClick")
        Assert.True(f.grdDisplay.Visible)
        Assert.Equal({"2024-01-02", "-60"}, {f.grdDisplay.CellText(1, 2), f.grdDisplay.CellText(2, 1)})
        ' 定位：幢栋编码 02
        Answering(Sub() Fire(f, "cmdQuery_Click"), , Sub(d)
                                                      Dim q = CType(d, frmFind)
                                                      ' Only AC03 lives in building 02, so the located
                                                      ' list must hold a single owner, 王三, and the
                                                      ' household count must read 1.
                                                      q.lstItem.SelectedIndex = 1 : q.txtInPut.Text = "02"
                                                      Fire(q, "cmdOK_Click")
                                                  End Sub)
        Assert.Equal({"王三"}, Enumerable.Range(1, f.grd.Rows - 1).Select(Function(i) f.grd.CellText(i, f.grd.ToCol("姓名"))))
        Assert.Equal("总户数:1(户)", f.lblHu.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub StatisticsTotalByEstateBuildingUnitAndFloor()
        Estate()
        Dim f As New frmTJzhanghu
        FCL.Show(f, False)
        ' admin 才有的“按小区统计”的窗口在面板里它的位置上
        Assert.Equal(f.Panel1.PointToScreen(f.rdbXiaoQu.Location), f.rdbXiaoQu.PointToScreen(Point.Empty))
        ' Before any grouping option is changed, the estate row holds the whole total, 760.00.
        Assert.Equal({"760.00"}, Rows(f.grd, "帐户余额"))
        f.rdbZhuang.Checked = True
        ' Building one adds AC01 and AC02, 500 + 20 = 520.00; building two holds only AC03,
        ' 240.00.
        Assert.Equal({"一幢|520.00", "二幢|240.00"}, Rows(f.grd, "幢栋", "帐户余额"))
        f.rdbCell.Checked = True
        ' Each building has a single unit, so the unit figures repeat the building sums.
        Assert.Equal({"一幢|一单元|520.00", "二幢|一单元|240.00"}, Rows(f.grd, "幢栋", "单元", "帐户余额"))
        f.rdbFloor.Checked = True
        ' By floor, building one splits into 500.00 and 20.00 because AC01 and AC02 sit on
        ' different floors.
        Assert.Equal({"一幢|一层|500.00", "一幢|二层|20.00", "二幢|一层|240.00"}, Rows(f.grd, "幢栋", "楼层", "帐户余额"))
        Fire(f, "cmdPrint_Click")
        Assert.Equal("不提供本功能...", Tip.Tip)
        Assert.False(f.cmdPrint.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub FeeReceiptIsFoundRefreshedAndReprinted()
        Estate()
        ' The receipt carries the current time so that it counts as today's when the timer rereads
        ' the list; its two lines, 100 + 50, add up to SumFee 150.00.
        Run("Insert Into FeeSumTable_PRI (ReceiptNo,SumFee,JiaoFeiFangShi,OwnerCode,OwnerName,XiaoQuCode,DayTime,IsReturn,Operator,Fang,IsCheckOuted) Values ('ACR1','150.00','现金人民币','AC01','张一','AC','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','0','AC9','101','0')",
            "Insert Into FeeSumTable (OwnerCode,Code,Caption,Fee,XiaoQuCode,Year,Month,IsCharged,ReceiptNo,No) Values ('AC01','A1','水费','100','AC','2024','01','1','ACR1',1),('AC01','A2','电费','50','AC','2024','01','1','ACR1',2)")
        Dim f As New frmItemChargePrint
        FCL.Show(f, False)
        Answering(Sub() Fire(f, "cmdFind_Click"), , Sub(d)
                                                     ' Searching by owner code AC01 must find ACR1, the
                                                     ' receipt this test inserted for that owner.
                                                     CType(d, frmReceiptFind).cboID.Text = "AC01"
                                                     Fire(d, "cmdOK_Click")
                                                 End Sub)
        Assert.Equal({"ACR1", "张一", "150.00", "帐户小区"}, {f.cboBill.Text, f.txtName.Text, f.txtTotal.Text, f.cboXiaoQu.Text})
        ' Pressing Enter on the print button prints the receipt, whose text must carry the estate
        ' heading, the receipt number, both item names and the total.
        Dim bill As String = Printed("cptShouFeiShouJu", Sub() Fire(f, "cmdPrint_KeyDown", New KeyEventArgs(Keys.Enter)))
        For Each s In {"[帐户小区] 住宅小区缴费收据", "ACR1", "水费", "电费", "150.00"}
            Assert.Contains(s, bill)
        Next
        Assert.False(f.cmdPrint.Enabled)
        ' 自动刷新：重读当天的收据号，清掉已显示的收据
        f.chk.Checked = True
        Assert.True(f.tmrRefresh.Enabled)
        Fire(f, "tmrRefresh_Tick")
        Assert.Contains("ACR1", f.cboBill.Items.Cast(Of Object).Select(Function(o) CStr(o)))
        ' After the tick the shown receipt is cleared: the owner name is empty and the grid is
        ' back to its header row alone (Rows = 1).
        Assert.Equal({"", 1}, {f.txtName.Text, CObj(f.grd.Rows)})
        Assert.EndsWith("刷新完毕！", Tip.Tip)
        f.chk.Checked = False
        f.Close()
    End Sub

    <Fact>
    Public Sub DepositReceiptIsListedRefreshedAndReprinted()
        Estate()
        Dim f As New frmYuJiaoKuanPrint
        FCL.Show(f, False)
        ' Choosing room AC03 must fill in its owner and show the balance 300 − 60 = 240.00.
        f.cboFang.DataToItem("AC03")
        Assert.Equal("王三", f.cboName.Text)
        Assert.Equal("帐户余额：240.00(元)", f.lblYuE.Text)
        ' Grid row 1 is expected to be AC03's 300 deposit (ID AC-3, room 201), which the previewed
        ' receipt must show.
        f.grd.Row = 1
        Dim bill As String = Previewed("cptYuFuKuanBill", Sub() Fire(f, "cmdPrint_Click"))
        For Each s In {"帐户预存收据", "AC-3", "201", "300"}
            Assert.Contains(s, bill)
        Next
        ' A further deposit of 10 must appear once Button1 reloads: 240 + 10 = 250.00.
        Run("Insert Into Owner_Account (ID,Code,Balance,DayTime,ShouKuanRen,IsJiaoKuan,IsJieZhang) Values ('AC-5','AC03',10,'2024-01-04','AC9','1','0')")
        Fire(f, "Button1_Click")
        Assert.Equal("帐户余额：250.00(元)", f.lblYuE.Text)
        ' The extra row is deleted again because Estate never reseeds, and the other tests expect
        ' AC03 at 240 and the estate at 760.
        Run("Delete From Owner_Account Where ID='AC-5'")
        f.Close()
        ' 普通用户锁定小区
        UserInfo.PPD = UserInformation.UserPopedomEnum.CommonUser
        Dim g As New frmYuJiaoKuanPrint
        FCL.Show(g, False)
        ' The permission is restored before any assertion, so a failing assert cannot leave
        ' CommonUser set for later tests; the estate box must already have been locked when the
        ' form was shown.
        UserInfo.PPD = UserInformation.UserPopedomEnum.SystemUser
        Assert.False(g.cboXiaoQu.Enabled)
        g.Close()
    End Sub

    ' 操作员 Op 的收费、退费、帐户行（另有已结帐的行和别的操作员的行），都记在小区外的档号 ACX 上
    Private Shared Sub Takings(ByVal Op As String)
        Estate()
        ' d closes one quoted value and opens the next two around the current time, so '现金人民币" & d
        ' & "0' expands to '现金人民币','<now>','0', filling JiaoFeiFangShi, DayTime and IsReturn.
        Dim d As String = "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','"
        ' Account lines: -1 and -2 are deposits of 500 and 20, -3 is a −30 refund, -4 has
        ' IsJiaoKuan 0, -5 is already settled and -6 belongs to AC9. Receipts: R1 and R3 are cash
        ' (R3 marked returned), R2 is paid from the owner account, R4 is already checked out and
        ' R5 is AC9's. FeeSumTable lines use Code = Op so the archive test can pick them out, and
        ' the 9 line is uncharged with no receipt.
        Run("Insert Into Operator (UID,UNM,Pope) Values ('" & Op & "','收银" & Op & "',2)",
            "Insert Into Owner_Account (ID,Code,Balance,ShouKuanRen,IsJiaoKuan,IsJieZhang) Values ('" & Op & "-1','ACX',500,'" & Op & "','1','0'),('" & Op & "-2','ACX',20,'" & Op & "','1','0'),('" & Op & "-3','ACX',-30,'" & Op & "','1','0'),('" & Op & "-4','ACX',-60,'" & Op & "','0','0'),('" & Op & "-5','ACX',999,'" & Op & "','1','1'),('" & Op & "-6','ACX',7,'AC9','1','0')",
            "Insert Into FeeSumTable_PRI (ReceiptNo,SumFee,JiaoFeiFangShi,DayTime,IsReturn,Operator,IsCheckOuted) Values ('" & Op & "R1','120.00','现金人民币" & d & "0','" & Op & "','0'),('" & Op & "R2','60.00','业主帐户" & d & "0','" & Op & "','0'),('" & Op & "R3','80.00','现金人民币" & d & "1','" & Op & "','0'),('" & Op & "R4','777.00','现金人民币" & d & "0','" & Op & "','1'),('" & Op & "R5','5.00','现金人民币" & d & "0','AC9','0')",
            "Insert Into FeeSumTable_PRI_Return (ReceiptNo,SumFee,Operator,IsCheckOuted) Values ('" & Op & "T1','-80.00','" & Op & "','0')",
            "Insert Into FeeSumTable (OwnerCode,Code,Fee,XiaoQuCode,IsCharged,ReceiptNo) Values ('ACX','" & Op & "','120','AC','1','" & Op & "R1'),('ACX','" & Op & "','60','AC','1','" & Op & "R2'),('ACX','" & Op & "','5','AC','1','" & Op & "R5'),('ACX','" & Op & "','9','AC','0',Null)")
    End Sub

    ' 操作员结帐：选操作员、统计，结帐时回答 Reply
    Private Shared Function Checkout(ByVal Op As String, ByVal Reply As DialogResult) As frmJieZhang
        Dim f As New frmJieZhang
        FCL.Show(f, False)
        ' The operator is chosen and the statistics run before settling, so the figures are on the
        ' form when cmdJZ is answered with Reply.
        f.cboOperator.DataToItem(Op)
        Fire(f, "cmdTJ_Click")
        Answering(Sub() Fire(f, "cmdJZ_Click"), Reply)
        Return f
    End Function

    <Fact>
    Public Sub CheckoutSettlesExactlyTheOperatorsUnsettledTakingsAndPrintsTheSlip()
        Takings("AC1")
        ' Answering No must leave everything unsettled, which the asserts below check: no
        ' OperatorJieZhang row, and cmdJZ still enabled.
        Dim f As frmJieZhang = Checkout("AC1", DialogResult.No)
        ' Expected figures from Takings: deposits 500 + 20 = 520, refund 30, cash receipts 120 +
        ' 80 = 200, voided 80, net 520 − 30 + 200 − 80 = 610; the settled 999 line, R4 and AC9's
        ' rows stay out.
        Assert.Equal({"520.00", "30.00", "200.00", "80.00", "610.00", "3", "1", "2", "1"},
                     {f.lblYuCun.Text, f.lblTuiKuan.Text, f.lblXianJin.Text, f.lblTuiFei.Text, f.lblShiShou.Text, f.lblYouXiaoFee.Text, f.lblZhuoFeiFee.Text, f.lblYuChunMoney.Text, f.lblTuiFeiMoney.Text})
        Assert.Equal(0, Sql("Select * From OperatorJieZhang Where OperatorCode='AC1'").Rows.Count)
        Assert.True(f.cmdJZ.Enabled)
        Answering(Sub() Fire(f, "cmdJZ_Click"), DialogResult.Yes)
        Assert.Equal("结帐完毕！", Tip.Tip)
        ' Single() also checks that settling writes exactly one slip row for the operator.
        Dim r As DataRow = Sql("Select * From OperatorJieZhang Where OperatorCode='AC1'").Rows.Cast(Of DataRow).Single()
        ' The slip number must be the current year followed by four digits.
        Assert.Matches("^" & Format(Now, "yyyy") & "\d{4}$", r!ReceiptNo)
        Assert.Equal({"收银AC1", "520.00", "30.00", "200.00", "80.00", "610.00", "3", "1", "2", "1"},
                     {r!Operator, r!YuChunJinE, r!TuiKuanJinE, r!XianJinJinE, r!TuiFeiJinE, r!ShiShouJinE, r!FeiYongYouXiaoShu, r!FeiYongZhuoFeiShu, r!ZhiJinYuChunShu, r!ZhiJinTuiFeiShu})
        ' Every AC1 account line is marked settled, -4 (IsJiaoKuan 0) included, while AC1-6, taken
        ' by AC9, stays unsettled.
        Assert.Equal("AC1-1 AC1-2 AC1-3 AC1-4 AC1-5", String.Join(" ", Sql("Select ID From Owner_Account Where ID Like 'AC1-%' And IsJieZhang='1' Order By ID").Rows.Cast(Of DataRow).Select(Function(x) x(0))))
        ' R5 is AC9's receipt, so only R1 to R4 are checked out.
        Assert.Equal("AC1R1 AC1R2 AC1R3 AC1R4", String.Join(" ", Sql("Select ReceiptNo From FeeSumTable_PRI Where ReceiptNo Like 'AC1R%' And IsCheckOuted='1' Order By ReceiptNo").Rows.Cast(Of DataRow).Select(Function(x) x(0))))
        Assert.Equal("1", Sql("Select IsCheckOuted From FeeSumTable_PRI_Return Where ReceiptNo='AC1T1'").Rows(0)(0))
        Assert.Equal("0", Sql("Select IsJieZhang From Owner_Account Where ID='AC1-6'").Rows(0)(0))
        Dim slip As String = Previewed("cptJieZhang", Sub() Fire(f, "cmdPrint_Click"))
        ' The slip must show the operator as name(code), here 收银AC1(AC1).
        For Each s In {r!ReceiptNo, "收银AC1(AC1)", "总预存金额：520.00", "净收金额：610.00", "作废费用收据张数：1"}
            Assert.Contains(s, slip)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub SlipIsReprintedByOperatorDayAndNumber()
        Estate()
        ' XianJinJinE and ShiShouJinE are stored without decimals ('50', '150'), yet the form must
        ' show 50.00 and 150.00.
        Run("Insert Into OperatorJieZhang (ReceiptNo,Operator,OperatorCode,DayTime,YuChunJinE,TuiFeiJinE,XianJinJinE,ShiShouJinE,FeiYongYouXiaoShu,FeiYongZhuoFeiShu,ZhiJinYuChunShu,ZhiJinTuiFeiShu,TuiKuanJinE) Values ('AC3S1','收银AC3','AC3','" & Format(Now, "yyyy-MM-dd") & "','100.00','0.00','50','150','1','0','1','0','0.00')",
            "Insert Into Operator (UID,UNM,Pope) Values ('AC3','收银AC3',2)")
        Dim f As New frmJieZhangPrint
        FCL.Show(f, False)
        f.cboOperator.DataToItem("AC3")
        ' 换了收银员，收据列表随之重新加载
        Assert.Equal(1, CInt(f.cboReceipt.ItemCounts))
        Fire(f, "cmdRefresh_Click")
        f.cboReceipt.Text = "AC3S1"
        Assert.Equal({"100.00", "50.00", "150.00", "1"}, {f.lblYuCun.Text, f.lblXianJin.Text, f.lblShiShou.Text, f.lblYouXiaoFee.Text})
        Dim slip As String = Printed("cptJieZhang", Sub() Fire(f, "cmdPrint_KeyDown", New KeyEventArgs(Keys.Enter)))
        For Each s In {"AC3S1", "收银AC3(AC3)", "结帐日期：" & Format(Now, "yyyy-MM-dd"), "净收金额：150.00"}
            Assert.Contains(s, slip)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub ArchiveMovesExactlyTheSettledLines()
        Takings("AC2")
        ' AC2 is settled by answering Yes before archiving, so its R1 and R2 lines count as
        ' settled.
        Checkout("AC2", DialogResult.Yes).Close()
        Dim f As New frmZhangMuZhuanChun
        FCL.Show(f, False)
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        ' Only lines of settled receipts move to FeeSumTable_Last, namely R1 and R2; R5 belongs to
        ' AC9, which is unsettled, so it stays.
        Assert.Equal("AC2R1 AC2R2", String.Join(" ", Sql("Select ReceiptNo From FeeSumTable_Last Where Code='AC2' Order By ReceiptNo").Rows.Cast(Of DataRow).Select(Function(x) x(0))))
        ' The uncharged 9 line has a Null ReceiptNo, which SQLite sorts ahead of any text, so 9
        ' comes before the 5 line of R5.
        Assert.Equal("9 5", String.Join(" ", Sql("Select Fee From FeeSumTable Where Code='AC2' Order By ReceiptNo").Rows.Cast(Of DataRow).Select(Function(x) x(0))))
        f.Close()
        ' 转存后的收据在项目收费收据里没有明细
        Dim p As New frmItemChargePrint
        FCL.Show(p, False)
        ' Typing AC2R1 looks the receipt up, but its lines now live only in FeeSumTable_Last, so
        ' the tip reports no items and printing stays disabled.
        p.cboBill.Text = "AC2R1"
        Assert.Equal("系统没有查询到该收据的相应收费项目！", Tip.Tip)
        Assert.False(p.cmdPrint.Enabled)
        p.Close()
    End Sub
End Class
