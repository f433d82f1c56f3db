Imports System.IO

'ADO_Dot_Net and SeedNumber on a database made from the shipped PropertyFee.sql in a temp folder.
Public Class DataAccessTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh GUID per test instance gives every test its own folder and database file.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "DataAccessTests" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Cnn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Folder, "PropertyFee.mdb")
    Private ReadOnly Ado As ADO_Dot_Net

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Ado = New ADO_Dot_Net(Cnn)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The connection is closed before the folder holding the database file is deleted
        ' recursively.
        Ado.Closed()
        Directory.Delete(Folder, True)
    End Sub

    'Rows a second instance (its own connection) finds
    Private Function Rows(ByVal Sql As String) As Integer
        ' A new ADO_Dot_Net on the same connection string stands outside any transaction of Ado,
        ' so uncommitted work is not counted.
        Return New ADO_Dot_Net(Cnn).DataTableTo(Sql).Rows.Count
    End Function

    <Fact>
    Public Sub QueriesReadTheShippedAdministrator()
        Dim Row As DataRow = Ado.DataRowTo("Select * From Operator Where UID='ADMIN'")
        ' The shipped password is stored as Xor_Encrypt's output for "admin".
        Assert.Equal(New Xor_Encrypt().Encrypt("admin"), Row("PWD"))
        Assert.Equal(CInt(UserInformation.UserPopedomEnum.SystemUser), CInt(Ado.RowItem("Pope")))
        ' The default member with an empty string is expected to give 1 after the one-row lookup
        ' above.
        Assert.Equal(1, Ado(""))
        ' A query with no match gives Nothing rather than an empty row.
        Assert.Null(Ado.DataRowTo("Select * From Operator Where UID='nobody'"))
        Ado.DataSetNew("op", "Select UID From Operator")
        Ado.DataSetTo("xq", "Select * From XiaoQu_InfoTable")
        ' Counts with a name gives the row count of that named set, and each set holds one row.
        Assert.Equal(1, Ado.Counts("op"))
        Assert.Equal(1, Ado.Counts("xq"))
    End Sub

    <Fact>
    Public Sub CommandsWriteToTheDatabase()
        Ado.CommandTo("Insert Into XiaoQu_InfoTable (Code,Caption,Manager) Values ('01','东区','张')")
        ' DataTableTo also runs a non-query statement, and the update shows on the next read.
        Ado.DataTableTo("Update XiaoQu_InfoTable Set Manager='李' Where Code='01'")
        Assert.Equal("李", Ado.DataRowTo("Select * From XiaoQu_InfoTable Where Code='01'").Item("Manager"))
        Ado.CommandTo("Delete From XiaoQu_InfoTable")
        ' The default member given a query returns its row count, which is 0 after the delete.
        Assert.Equal(0, Ado("Select * From XiaoQu_InfoTable"))
    End Sub

    <Fact>
    Public Sub JetFunctionsAndDateLiteralsRun()
        Ado.CommandTo("Insert Into FeeSumTable (OwnerCode,Fee) Values ('1','12.50')")
        Ado.CommandTo("Insert Into FeeSumTable (OwnerCode,Fee) Values ('1','-2.5')")
        Ado.CommandTo("Insert Into FeeSumTable (OwnerCode,Fee) Values ('1','')")
        ' 12.50 + (-2.5) = 10, and the empty fee adds nothing to either sum.
        Assert.Equal("10", Ado.DataRowTo("Select SUM(ccur(Fee)) AS SumFee From FeeSumTable").Item("SumFee").ToString)
        Assert.Equal("10", Ado.DataRowTo("Select SUM(Cdbl(Fee)) AS SumFee From FeeSumTable Where ccur(fee)<>0").Item("SumFee").ToString)
        Ado.CommandTo("Insert Into OperatorJieZhang (ReceiptNo,DayTime) Values ('1','" & Format(Now, "yyyy-MM-dd") & "')")
        ' The Jet # literal range, from midnight to 86399 seconds later, covers the whole current
        ' day.
        Assert.Equal(1, Ado("Select * From OperatorJieZhang Where DayTime Between #" & Today & "# And #" & Today.AddSeconds(86399) & "#"))
    End Sub

    <Fact>
    Public Sub TransactionsCommitOrRollBackTogether()
        Dim Sn As New SeedNumber("资金帐户序号", Cnn, SeedNumber.SeedTypeEnum.Days, "0000")
        Ado.CommandTo("Insert Into FeeSumTable (ReceiptNo,Fee) Values ('R1','5')")
        Ado.BeginTrans()
        Sn.GetSeed("") '另一个连接写种子表，事务尚未写入
        ' The seed comes from a separate connection, and the account row uses it inside the
        ' transaction.
        Ado.ExecuteTrans("Insert Into Owner_Account (ID,Code,Balance) Values ('" & Sn.Seed & "','7',50)")
        Ado.ExecuteTrans("Insert Into FeeSumTable_Return Select * From FeeSumTable Where ReceiptNo='R1'")
        ' Before the commit, another connection sees no account row.
        Assert.Equal(0, Rows("Select * From Owner_Account"))
        Assert.True(Ado.CommitTrans())
        Assert.Equal(1, Rows("Select * From Owner_Account"))
        Assert.Equal(1, Rows("Select * From FeeSumTable_Return"))
        Ado.BeginTrans()
        Ado.ExecuteTrans("Delete From Owner_Account")
        ' RollbackTrans reports True and undoes the delete.
        Assert.True(Ado.RollbackTrans())
        Dim Trs = Ado.TransactionBegin()
        Ado.CommandTo("Delete From Owner_Account")
        ' CommandTo runs inside the transaction TransactionBegin returned, so rolling that back
        ' keeps the single row.
        Trs.Rollback()
        Assert.Equal(1, Rows("Select * From Owner_Account"))
    End Sub

    <Fact>
    Public Sub AFailedStatementRefusesTheCommit()
        Ado.BeginTrans()
        Ado.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('x','1')")
        Assert.ThrowsAny(Of Exception)(Sub() Ado.CommandTo("Insert Into NoSuchTable Values (1)"))
        ' After a failure the commit is refused, the transaction is no longer open, and the first
        ' insert is rolled back with it.
        Assert.False(Ado.CommitTrans())
        Assert.False(Ado.Transing)
        Assert.Equal(0, Rows("Select * From SeedTable"))
    End Sub

    <Fact>
    Public Sub ABadQueryRaisesTheCodesMessage()
        Dim Ex = Assert.ThrowsAny(Of Exception)(Function() Ado.DataTableTo("Select * From NoSuchTable"))
        Assert.StartsWith("系统建立数据表时发生错误！", Ex.Message)
        ' The error text starts with the fixed message and quotes the failing command.
        Assert.Contains("错误命令：Select * From NoSuchTable", Ex.Message)
    End Sub

    <Fact>
    Public Sub EditedRowsAreWrittenBack()
        Const Sql As String = "select * from property_feerate where xiaoqucode='0000' order by xiaoqucode,feecode"
        Ado.DataTableTo(Sql)
        With Ado.NewRow()
            .Item("feecode") = "01" : .Item("feerate") = "1.5" : .Item("description") = "物业费" : .Item("xiaoqucode") = "0000"
        End With
        ' AcceptChanges(True) writes the new row back to the database.
        Ado.AcceptChanges(True)
        Assert.Equal("01", Ado.RowItem(0, "feecode"))
        Ado.EditRow().Item("feerate") = "2.25"
        Ado.AcceptChanges(True)
        ' Another instance reads the edited rate back as the number 2.25.
        Assert.Equal(2.25, New ADO_Dot_Net(Cnn).DataRowTo(Sql).Item("feerate"))
        ' Remove deletes the current row, and AcceptChanges again writes the change back.
        Ado.Remove()
        Ado.AcceptChanges(True)
        Assert.Equal(0, Rows(Sql))
    End Sub

    ' 编辑一行时，空值列仍写回空值，而不是空串或0
    <Fact>
    Public Sub EditingARowKeepsItsNullColumnsNull()
        Ado.CommandTo("Insert Into Operator (UID,UNM) Values ('N1','无')")
        Ado.DataRowTo("select * from Operator where UID='N1'")
        Ado.EditRow().Item("UNM") = "有"
        Ado.AcceptChanges(True)
        ' PWD and Pope were never set, so they must still be Null after UNM is written back.
        Assert.Equal(1, Rows("select * from Operator where UID='N1' and UNM='有' and PWD is null and Pope is null"))
    End Sub

    <Fact>
    Public Sub FiltersAndSortsQueryTheDatabaseAgain()
        Ado.CommandTo("Insert Into XiaoQu_YeZhuInfo (ID,Code,Name) Values ('1','101','张三')")
        Ado.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Fee,[Year],[Month]) Values ('1','01','10','2024','01')")
        Ado.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Fee,[Year],[Month]) Values ('1','01','0','2024','02')")
        ' The join keeps the non-zero fees; the zero fee of month 02 is dropped by ccur(f.fee)<>0.
        Ado.DataTableTo("select f.[month],QC.name,f.code from feesumtable as f,Query_CommunityInfo as QC where f.ownercode=QC.id and ccur(f.fee)<>0 order by f.[year],f.[month]")
        Ado.CommandTo("Insert Into FeeSumTable (OwnerCode,Code,Fee,[Year],[Month]) Values ('1','02','20','2024','03')")
        ' ReLoad reruns the stored query and now also finds the month-03 row, giving 2 rows.
        Assert.Equal(2, Ado.ReLoad().Rows.Count)
        Ado.Sort = "f.[month] desc"
        ' A descending month sort puts 03 first.
        Assert.Equal("03", Ado.RowItem(0, "month"))
        ' Filtering on code 01 leaves only the month-01 row.
        Ado.FilterDataTable("f.code='01'", False)
        Assert.Equal("张三", Ado.RowItem("name"))
        Assert.Equal(1, Ado.Counts)
        ' Filter with True applies code 02, leaving the month-03 row.
        Ado.Filter(True) = "f.code='02'"
        Assert.Equal("03", Ado.RowItem(0, "month"))
        Ado.ReLoad()
        ' A plain ReLoad drops the filter and returns both rows again.
        Assert.Equal(2, Ado.Counts)
    End Sub

    <Fact>
    Public Sub RowsAreFoundAndSummedInTheLastQuery()
        For Each V In {"01|10.5", "02|20", "01|0.25"}
            Ado.CommandTo("Insert Into FeeSumTable (Code,Fee) Values ('" & V.Replace("|", "','") & "')")
        Next
        Ado.DataTableTo("Select Code,Fee From FeeSumTable")
        ' Code 01 is in rows 0 and 2 and code 02 in row 1; the fees sum to 10.5 + 20 + 0.25 =
        ' 30.75.
        Assert.Equal({0, 2}, Ado.SelectRows("code", "01"))
        Assert.Equal(1, Ado.SelectRow("code", "02"))
        Assert.Equal(30.75, Ado.SumValue("fee"))
    End Sub

    <Fact>
    Public Sub WhereLinkJoinsConditions()
        Ado.CommandTo("Insert Into XiaoQu_InfoTable (Code,Caption) Values ('0''1','东区')")
        ' The quote in 0'1 is doubled for SQL.
        Dim W As String = Ado.WhereLink("", "code", "0'1")
        ' Matching wraps the value in % signs with Like and parenthesizes the term, and terms are
        ' joined with And.
        W = Ado.WhereLink(W, "caption", "东", ADO_Dot_Net.QueryTypeEnum.Matching)
        Assert.Equal("code='0''1' And (caption Like '%东%')", W)
        ' An empty value adds no condition.
        Assert.Equal(W, Ado.WhereLink(W, "manager", ""))
        ' The built condition matches the row inserted with the doubled quote.
        Assert.Equal(1, Ado("Select * From XiaoQu_InfoTable Where " & W))
    End Sub

    <Theory>
    <InlineData(SeedNumber.SeedTypeEnum.Years, "yyyy")>
    <InlineData(SeedNumber.SeedTypeEnum.Months, "yyyyMM")>
    <InlineData(SeedNumber.SeedTypeEnum.Days, "yyyyMMdd")>
    Public Sub DatedSeedsCountOnAndRestartEachPeriod(ByVal SeedType As SeedNumber.SeedTypeEnum, ByVal Prefix As String)
        Dim Sn As New SeedNumber("物业收费收据号", Cnn, SeedType, "0000")
        ' A seed is the current period prefix followed by a counter in the "0000" pattern,
        ' counting 0001 then 0002.
        Assert.Equal(Format(Now, Prefix) & "0001", Sn.GetSeed(""))
        Assert.Equal(Format(Now, Prefix) & "0002", Sn.GetSeed(""))
        ' A stored seed from a year earlier carries a different prefix, so the next seed restarts
        ' at 0001 instead of continuing from 0005.
        Ado.CommandTo("Update SeedTable Set Slave='" & Format(Now.AddYears(-1), Prefix) & "0005'")
        Assert.Equal(Format(Now, Prefix) & "0001", Sn.GetSeed(""))
    End Sub

    <Fact>
    Public Sub SerialSeedsSkipUsedNumbersAndReissueReturnedOnes()
        Dim Sn As New SeedNumber("业主信息档案号", Cnn, CType(1, SeedNumber.SeedTypeEnum))
        Ado.CommandTo("Insert Into XiaoQu_YeZhuInfo (ID) Values ('2')")
        ' ID 2 is already used, so the seeds skip it: 1, then 3.
        Assert.Equal(1L, Sn.GetSeed("xiaoqu_yezhuinfo", "ID"))
        Assert.Equal(3L, Sn.GetSeed("xiaoqu_yezhuinfo", "ID"))
        Dim Door As New SeedNumber("业主门牌编号", Cnn, CType(1, SeedNumber.SeedTypeEnum))
        Ado.CommandTo("Insert Into SeedTable ([Primary],Slave) Values ('业主门牌编号','10')")
        ' ResetSeed to 9, below the stored 10, is accepted, and the seeds then run 9, 10, 11.
        Assert.True(Door.ResetSeed("9"))
        Assert.Equal({"9", "10", "11"}, {Door.GetSeed(""), Door.GetSeed(""), Door.GetSeed("")})
    End Sub

    ' 带字母前缀的种子号逐个递增
    <Fact>
    Public Sub PrefixSeedsCountOnAfterALetterPrefix()
        Dim Sn As New SeedNumber("前缀编号", Cnn, SeedNumber.SeedTypeEnum.Prefix, "AB000")
        ' The digits after AB count on: AB001, AB002, AB003.
        Assert.Equal({"AB001", "AB002", "AB003"}, {Sn.GetSeed(""), Sn.GetSeed(""), Sn.GetSeed("")})
    End Sub

    ' 读出种子后、更新之前，另一客户端已取走同一号码：不再发出这个号码
    <Fact>
    Public Sub ASeedTakenByAnotherClientMeanwhileIsNotIssuedAgain()
        Dim Sn As New SeedNumber("业主门牌编号", Cnn)
        Assert.Equal("1", Sn.GetSeed(""))
        Dim Other As New ADO_Dot_Net(Cnn)
        Other.BeginTrans()
        ' The other client moves the stored value from 2 to 3 inside an open transaction.
        Other.ExecuteTrans("Update SeedTable Set Slave='3' Where [Primary]='业主门牌编号' And Slave='2'")
        ' GetSeed runs on a worker thread, and the one-second sleep lets it reach the seed row
        ' before the commit.
        Dim Issued = Threading.Tasks.Task.Run(Function() Sn.GetSeed(""))
        Threading.Thread.Sleep(1000)
        Other.CommitTrans()
        ' After the commit it must issue 3, not the 2 already taken.
        Assert.Equal("3", Issued.Result)
    End Sub

End Class
