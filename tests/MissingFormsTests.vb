Imports 物业收费系统_单机版_

' The five screens the main menu opens that the first commit lacked, each through its own handlers.
Public Class MissingFormsTests
    ''' <summary>
    ''' Returns the first column of the first row as text, or Nothing when there is no row, so tests
    ''' can assert that a row is gone.
    ''' </summary>
    Private Function Cell(ByVal Sql As String) As String
        Dim dt As DataTable = New ADO_Dot_Net(ApCls.ConnectString).DataTableTo(Sql)
        Return If(dt.Rows.Count = 0, Nothing, CStr(dt.Rows(0)(0)))
    End Function

    <Fact>
    Public Sub PropertySetChoosesTheCurrentEstate()
        ProgramHarness.Start()
        AdoNet.CommandTo("Insert Into XiaoQu_InfoTable (Code,Caption,Manager) Values ('0001','东区','张')")
        ' Each triple is code, name and manager. The second switches back to the default estate,
        ' so the current estate is restored afterwards.
        For Each c In {({"0001", "东区", "张"}), ({"0000", "默认小区", ""})}
            Dim f As New frmPropertySet
            f.Show()
            ' Choosing the estate fills the manager box.
            f.cboCurrentXiaoQu.DataToItem(c(0), Nothing, True)
            Assert.Equal(c(2), f.txtManager.Text)
            Fire(f, "cmdOK_Click")
            ' Confirming stores the code and name as parameters and makes the code the current
            ' estate.
            Assert.Equal({c(0), c(1), c(0)}, {ApCls.Parameter("小区编码"), ApCls.Parameter("小区名称"), CurrentXiaoQuCode})
            Assert.StartsWith("[" & c(1) & "]", MDIMainForm.Text)
        Next
        AdoNet.CommandTo("Delete From XiaoQu_InfoTable Where Code='0001'")
    End Sub

    <Fact>
    Public Sub OwnerStatWritesAndReadsBackStates()
        ProgramHarness.Start()
        Dim f As New frmOwnerStat
        f.Show()
        Assert.Equal("【物业状态】 编码表页面", f.Text)
        Fire(f, "cmdAdd_Click")
        f.txtCode.Text = "99" : f.txtCaption.Text = "空置" : f.txtDescription.Text = "未入住"
        Fire(f, "cmdOK_Click")
        Assert.Equal("空置", Cell("Select Caption From OwnerState Where Code='99'"))
        ' The new state gets fee rate 1 although the form never typed one.
        Assert.Equal("1", Cell("Select FeeRate From OwnerState Where Code='99'"))
        Dim g As New frmOwnerStat
        g.Show()
        ' A fresh form reloads from the database. Row 0 is the title, so data rows run from 1 to
        ' Rows − 1.
        Assert.Contains("空置", Enumerable.Range(1, g.grd.Rows - 1).Select(Function(r) g.grd.CellText(r, g.grd.ToCol("名称"))))
        f.Close() : g.Close()
        AdoNet.CommandTo("Delete From OwnerState Where Code='99'")
    End Sub

    <Fact>
    Public Sub HuXingSetKeepsTheEstatesHouseTypes()
        ProgramHarness.Start()
        CurrentXiaoQuCode = "MF"
        Dim f As New frmHuXingSet
        f.Show()
        ' Add stores 89.5, then Edit on the same code changes it to 90.
        For Each c In {({"cmdAdd_Click", "89.5"}), ({"cmdEdit_Click", "90"})}
            Fire(f, c(0))
            f.txtCode.Text = "A1" : f.txtCaption.Text = "两室一厅" : f.txtMianJi.Text = c(1)
            Fire(f, "cmdOK_Click")
            Assert.Equal(c(1), Cell("Select MianJi From XiaoQu_JianZhuMianJi Where XiaoQuCode='MF' And Code='A1' And Caption='两室一厅'"))
        Next
        Fire(f, "cmdAdd_Click")
        f.txtCode.Text = "A1"
        ' A second add with the same code is refused with one message.
        Answering(Sub() Fire(f, "cmdOK_Click"))
        Assert.Equal({"编码重复！"}, Said.ToArray())
        Fire(f, "cmdCancel_Click")
        Dim g As New frmHuXingSet
        g.Show()
        ' The reopened list shows the edited area 90 in its last row, and Delete removes that
        ' house type after Yes.
        Assert.Equal("90", g.grd.CellText(g.grd.Rows - 1, g.grd.ToCol("面积")))
        Answering(Sub() Fire(g, "cmdDelete_Click"), DialogResult.Yes)
        Assert.Null(Cell("Select Code From XiaoQu_JianZhuMianJi Where Code='A1'"))
        f.Close() : g.Close()
    End Sub

    <Fact>
    Public Sub ZhangMuZhuanChunArchivesOnlyPaidCheckedOutLines()
        ProgramHarness.Start()
        AdoNet.CommandTo("Insert Into FeeSumTable_PRI (ReceiptNo,IsCheckOuted) Values ('MF1','1')")
        AdoNet.CommandTo("Insert Into FeeSumTable_PRI (ReceiptNo,IsCheckOuted) Values ('MF2','0')")
        For Each v In {"'1','MF1'", "'1','MF2'", "'0',Null"}
            AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Fee,IsCharged,ReceiptNo) Values ('MF','01','10'," & v & ")")
        Next
        Dim f As New frmZhangMuZhuanChun
        f.Show()
        ' The expected count is taken with the rule under test: charged lines whose receipt is
        ' checked out.
        Dim n As String = Cell("Select Count(*) From FeeSumTable Where IsCharged='1' And ReceiptNo In (Select ReceiptNo From FeeSumTable_PRI Where IsCheckOuted='1')")
        Assert.Equal("已结帐待转存的收费明细：" & n & " 条", f.lblCount.Text)
        ' Answering No leaves all three test lines in place.
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.No)
        Assert.Equal("3", Cell("Select Count(*) From FeeSumTable Where OwnerCode='MF'"))
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        Assert.Equal({"共有 " & n & " 条已结帐的收费明细，您确定要转存吗？"}, Said.ToArray())
        ' Only the charged line with a checked-out receipt moves to the archive table.
        Assert.Equal("MF1", Cell("Select Group_Concat(ReceiptNo) From FeeSumTable_Last Where OwnerCode='MF'"))
        ' The charged line whose receipt is not checked out stays, and so does the uncharged line.
        Assert.Equal("2", Cell("Select Count(*) From FeeSumTable Where OwnerCode='MF' And (ReceiptNo Is Null Or ReceiptNo='MF2')"))
        ' After archiving, the count label reads zero.
        Assert.Equal("已结帐待转存的收费明细：0 条", f.lblCount.Text)
        f.Close()
        ' The test rows are deleted afterwards.
        For Each t In {"FeeSumTable Where OwnerCode='MF'", "FeeSumTable_Last Where OwnerCode='MF'", "FeeSumTable_PRI Where ReceiptNo Like 'MF%'"}
            AdoNet.CommandTo("Delete From " & t)
        Next
    End Sub

    <Fact>
    Public Sub AccountCollectTotalsEachOwnersBalanceAndPrints()
        ProgramHarness.Start()
        AdoNet.CommandTo("Insert Into XiaoQu_InfoTable (Code,Caption) Values ('MF','测试区')")
        For Each v In {"'MF1','MF','101','张三'", "'MF2','MF','102','李四'", "'MF3','0000','103','王五'"}
            AdoNet.CommandTo("Insert Into XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name) Values (" & v & ")")
        Next
        ' Two entries for one owner test the summing; the third owner belongs to another estate.
        For Each v In {"'MFa','MF1',100", "'MFb','MF1',-30.5", "'MFc','MF2',50", "'MFd','MF3',7"}
            AdoNet.CommandTo("Insert Into Owner_Account (ID,Code,Balance) Values (" & v & ")")
        Next
        Dim f As New frmAccount_Collect
        f.Show()
        f.cboXiaoQu.DataToItem("MF", Nothing, True)
        ' Worked: 100 + (−30.5) = 69.50 for the first owner, and 50.00 for the second.
        Assert.Equal({"69.50", "50.00"}, {f.grd.CellText(1, f.grd.ToCol("帐户余额")), f.grd.CellText(2, f.grd.ToCol("帐户余额"))})
        ' Two owners, and 69.50 + 50.00 = 119.50.
        Assert.Equal("总户数：2(户)   帐户余额合计：119.50(元)", f.grd.FootNote)
        Dim report As String = Printed("cptAccount_Collect", Sub() Fire(f, "cmdPrint_Click"))
        For Each s In {"测试区 业主帐户余额汇总报表", "总户数：2(户)", "张三", "李四"}
            Assert.Contains(s, report)
        Next
        ' The owner from the other estate appears neither in the grid count nor in the report.
        Assert.DoesNotContain("王五", report)
        f.Close()
        For Each t In {"Owner_Account Where ID Like 'MF%'", "XiaoQu_YeZhuInfo Where ID Like 'MF%'", "XiaoQu_InfoTable Where Code='MF'"}
            AdoNet.CommandTo("Delete From " & t)
        Next
    End Sub
End Class
