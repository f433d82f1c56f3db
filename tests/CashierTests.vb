Imports 物业收费系统_单机版_

' 收银：项目收费 frmZongHe、帐户预存 frmZhangHuYuChun、项目退费 frmWithDrawl（小区 C1，业主 911xx）。
Public Class CashierTests

    ' 一个业主和他未缴的费用行 (费用编码, 金额)
    Private Shared Sub Owner(ByVal ID As String, ByVal ParamArray Fees As String())
        ' Each call inserts its owner row unconditionally, so every test uses its own owner ID
        ' (91101 to 91107). The community row is added only when it is missing, so repeated calls
        ' share it.
        ProgramHarness.Start()
        CurrentXiaoQuCode = "C1" : CurrentXiaoQuName = "收银小区"
        If Sql("Select * From XiaoQu_InfoTable Where Code='C1'").Rows.Count = 0 Then AdoNet.CommandTo("Insert Into XiaoQu_InfoTable (Code,Caption) Values ('C1','收银小区')")
        AdoNet.CommandTo("Insert Into XiaoQu_YeZhuInfo (ID,XiaoQuCode,Code,Name) Values ('" & ID & "','C1','R" & ID & "','户" & ID & "')")
        ' Fees come as pairs of code and amount, and pair k lands in month 0k. Only the first line
        ' gets IsCharged '0' and the rest get Null, so both forms of unpaid are covered:
        ' ("C1","120.00","C2","35.50") puts C1 in month 01 and C2 in month 02.
        For i As Integer = 0 To Fees.Length - 1 Step 2
            AdoNet.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Caption,Fee,XiaoQuCode,Year,Month,IsCharged) Values ('" & ID & "','" & Fees(i) & "','费" & Fees(i) & "','" & Fees(i + 1) & "','C1','2024','0" & (i \ 2 + 1) & "'," & If(i = 0, "'0'", "Null") & ")")
        Next
    End Sub

    ' 打开项目收费，开始，键入档号回车，填实收现金
    Private Shared Function Collect(ByVal ID As String, ByVal Mode As Integer, ByVal Cash As String) As frmZongHe
        Dim f As New frmZongHe
        FCL.Show(f, False)
        ' The payment mode is chosen before starting; these tests use index 0 with cash and index
        ' 1 with the account balance.
        f.cboJiaoFeiFangShi.SelectedIndex = Mode
        Fire(f, "cmdStart_Click")
        f.txtID.Text = ID
        ' The tests rely on Enter in the ID box, after the start handler, to load the owner's
        ' unpaid lines before the cash is filled in.
        Fire(f, "txtID_KeyDown", New KeyEventArgs(Keys.Enter))
        f.txtCash.Text = Cash
        Return f
    End Function

    <Fact>
    Public Sub CashPaysTheUnpaidLinesAndTheChangeGoesIntoTheAccount()
        Owner("91101", "C1", "120.00", "C2", "35.50")
        Dim f As frmZongHe = Collect("91101", 0, "200")
        ' 120.00 + 35.50 = 155.50 is due, and 200 paid leaves 44.50 change.
        Assert.Equal("155.50", f.txtFeeTotal.Text)
        Assert.Equal("44.50", f.txtGiveChange.Text)
        Dim receipt As String = f.txtReceipt.Text
        ' With the change turned over, confirming Yes must put the 44.50 into the owner's account
        ' instead of handing it back.
        f.chkTurnTo.Checked = True
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)

        Assert.Equal(2, Sql("Select * From FeeSumTable Where OwnerCode='91101' And IsCharged='1' And ReceiptNo='" & receipt & "'").Rows.Count)
        Assert.Equal("155.50", Sql("Select SumFee From FeeSumTable_PRI Where ReceiptNo='" & receipt & "'").Rows(0)(0))
        Assert.Equal(44.5, Sql("Select Balance From Owner_Account Where Code='91101'").Rows(0)(0))
        Dim deposit As String = ""
        ' One print yields two reports: the inner Printed captures the deposit slip for the
        ' change, and the outer one captures the fee receipt.
        Dim bill As String = Printed("cptShouFeiShouJu", Sub() deposit = Printed("cptYuFuKuanBill", Sub() Fire(f, "cmdPrint_Click")))
        Assert.Contains(receipt, bill)
        Assert.Contains("35.50", bill)
        Assert.Contains("44.5", deposit)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheAccountPaysAndIsDebited()
        Owner("91102", "C1", "30.00")
        ' The balance of 50 against a 30.00 line leaves 20.00, which the change box shows.
        AdoNet.CommandTo("Insert Into Owner_Account (ID,Code,Balance) Values ('91102A','91102',50)")
        Dim f As frmZongHe = Collect("91102", 1, "")
        Assert.Equal("20.00", f.txtGiveChange.Text)
        Fire(f, "cmdOK_Click")
        ' The sum covers every account row with this code, so the check holds whether the debit
        ' edits the row or adds another.
        Assert.Equal(20.0, Sql("Select Sum(Balance) From Owner_Account Where Code='91102'").Rows(0)(0))
        Assert.Equal("20.00", Sql("Select ZhangHuYuE From FeeSumTable_PRI Where OwnerCode='91102'").Rows(0)(0))
        Assert.Equal(0, Sql("Select * From FeeSumTable Where OwnerCode='91102' And IsCharged='0'").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub CollectingRefusesTooLittleMoneyAndNothingToPay()
        Owner("91103", "C1", "50.00")
        Owner("91104")
        ' Mode 0 offers 20 cash against 50.00, and mode 1 has no account row at all. Both must
        ' leave OK disabled and, when its handler is fired anyway, show the shortage tip.
        For Each m As Integer In {0, 1}
            Dim f As frmZongHe = Collect("91103", m, If(m = 0, "20", ""))
            Assert.False(f.cmdOK.Enabled)
            Fire(f, "cmdOK_Click")
            Assert.Equal("缴费金额不足或者帐户余额不足！", Tip.Tip)
            f.Close()
        Next
        ' Owner 91104 has no fee lines, so collecting gives the nothing-to-pay message instead.
        Dim g As frmZongHe = Collect("91104", 0, "20")
        Answering(Sub() Fire(g, "cmdOK_Click"))
        Assert.Equal({"[户91104]没有需要缴费的项目！"}, Said.ToArray())
        g.Close()
        ' Neither refusal may write a receipt summary row.
        Assert.Equal(0, Sql("Select * From FeeSumTable_PRI Where OwnerCode In ('91103','91104')").Rows.Count)
    End Sub

    <Fact>
    Public Sub FilteringKeepsTheOrOfTheQuery()
        Owner("91105", "C1", "1.00", "C2", "2.00")
        Dim Ado As New ADO_Dot_Net(ApCls.ConnectString)
        ' The query's Or sits in parentheses; Single demands that filtering on C2 returns exactly
        ' this owner's second line and nothing else.
        Ado.DataTableTo("Select * From FeeSumTable Where OwnerCode='91105' And (IsCharged='0' or IsCharged is null) Order By Code")
        Assert.Equal("C2", Ado.FilterDataTable("Code='C2'").Rows.Cast(Of DataRow).Single()("Code"))
    End Sub

    <Fact>
    Public Sub DepositGoesIntoTheAccountAndPrints()
        Owner("91106")
        Dim f As New frmZhangHuYuChun
        FCL.Show(f, False)
        Fire(f, "cmdStart_Click")
        f.txtCode.Text = "91106"
        Fire(f, "txtCode_KeyDown", New KeyEventArgs(Keys.Enter))
        f.cboJiaoKuanMode.SelectedIndex = 0
        f.txtJiaoKuanJinE.Text = "100"
        Answering(Sub() Fire(f, "cmdOK_Click"), DialogResult.Yes)
        Dim row As DataRow = Sql("Select * From Owner_Account Where Code='91106'").Rows.Cast(Of DataRow).Single()
        Assert.Equal(f.txtReceiptNo.Text, row("ID"))
        Assert.Equal(100.0, row("Balance"))
        Assert.Contains("R91106", Printed("cptYuFuKuanBill", Sub() Fire(f, "cmdPrint_KeyDown", New KeyEventArgs(Keys.Enter))))
        f.txtJiaoKuanJinE.Text = ""
        Fire(f, "cmdOK_Click")
        Assert.Equal("输入正确的交款金额！", Tip.Tip)
        f.Close()
    End Sub

    <Fact>
    Public Sub VoidingAReceiptRestoresTheLinesAndCreditsTheAccount()
        Owner("91107", "C1", "80.00", "C2", "20.00")
        ' Paying exactly 80.00 + 20.00 = 100 leaves no change, so the account holds nothing from
        ' this payment before the void.
        Dim f As frmZongHe = Collect("91107", 0, "100")
        Dim receipt As String = f.txtReceipt.Text
        Fire(f, "cmdOK_Click")
        f.Close()
        Dim w As New frmWithDrawl
        FCL.Show(w, False)
        ' The third argument handles the find dialog: it picks the owner and confirms, which must
        ' load the receipt just issued.
        Answering(Sub() Fire(w, "cmdFind_Click"), , Sub(d)
                                                     CType(d, frmReceiptFind).cboID.Text = "91107"
                                                     Fire(d, "cmdOK_Click")
                                                 End Sub)
        Assert.Equal(receipt, w.cboBill.Text)
        Assert.Equal("100.00", w.txtTotal.Text)
        ' Answering No must change nothing, so both lines stay charged.
        Answering(Sub() Fire(w, "cmdExec_Click"), DialogResult.No)
        Assert.Equal(2, Sql("Select * From FeeSumTable Where OwnerCode='91107' And IsCharged='1'").Rows.Count)
        Answering(Sub() Fire(w, "cmdExec_Click"), DialogResult.Yes)
        Assert.Equal("退费成功！退费费用已经转入该居民的帐户！", Said.Last())
        Assert.Equal(2, Sql("Select * From FeeSumTable Where OwnerCode='91107' And IsCharged='0'").Rows.Count)
        ' Answering Yes restores both lines as unpaid and credits the full 100.00 to the account.
        Assert.Equal(100.0, Sql("Select Sum(Balance) From Owner_Account Where Code='91107'").Rows(0)(0))
        Dim back As String = Sql("Select ReturnReceipt From FeeSumTable_PRI Where IsReturn='1' And ReceiptNo='" & receipt & "'").Rows(0)(0)
        ' The refund receipt number on the voided summary row leads to a return row whose total is
        ' the negated 100.00.
        Assert.Equal("-100.00", Sql("Select SumFee From FeeSumTable_PRI_Return Where ReceiptNo='" & back & "'").Rows(0)(0))
        Dim deposit As String = ""
        Dim bill As String = Printed("cptTuiFeiBill", Sub() deposit = Printed("cptYuFuKuanBill", Sub() Fire(w, "cmdPrint_KeyDown", New KeyEventArgs(Keys.Enter))))
        ' The refund bill lists the 80.00 line negated, and the deposit slip names the owner.
        Assert.Contains("-80.00", bill)
        Assert.Contains("户91107", deposit)
        ' 鼠标打印打开两张预览；关掉退费收据的预览后，后面的预付款收据预览仍显示报表
        Fire(w, "cmdPrint_Click")
        Application.DoEvents()
        Dim views As frmPrintView() = MDIMainForm.MdiChildren.OfType(Of frmPrintView)().ToArray()
        ' The refund preview is closed first, and the remaining deposit preview is then checked.
        views.Single(Function(v) v.Text <> "业主帐户收据打印").Close()
        Dim view As frmPrintView = views.Single(Function(v) v.Text = "业主帐户收据打印")
        view.Refresh() : Application.DoEvents()
        Dim txt As TextBox = view.CrystalReportViewer1.Controls.OfType(Of TextBox)().Single()
        Using b As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(b)
            ' A pixel 30 in from the text box's bottom-right corner must read white after the
            ' sibling preview has closed.
            g.CopyFromScreen(txt.PointToScreen(New Point(txt.Width - 30, txt.Height - 30)), Point.Empty, New Size(1, 1))
            Assert.Equal(Color.White.ToArgb(), b.GetPixel(0, 0).ToArgb())
        End Using
        view.Close()
        w.Close()
    End Sub
End Class
