Imports CrystalDecisions.CrystalReports.Engine

Public Class ReportsTests
    <Fact>
    Public Sub PrintViewPrintsReportTextsAndRows()
        ' As frmYuJiaoKuanPrint prints a deposit receipt: texts set by name, the owner_account row through frmPrintView.
        Dim dt As New DataTable
        dt.Columns.Add("fangcode") : dt.Columns.Add("ID") : dt.Columns.Add("Balance")
        dt.Rows.Add("1-2-301", "YC000123", "500")
        Dim rpt As New 物业收费系统_单机版_.cptYuFuKuanBill
        CType(rpt.Section3.ReportObjects("text1"), TextObject).Text = "阳光 帐户预存收据"
        CType(rpt.Section3.ReportObjects("Text14"), TextObject).Text = "阳光物业公司"
        ' Printed waits for the new "_cptYuFuKuanBill.txt" file. The texts set on Section3 and
        ' every value of the single data row must appear in what frmPrintView.Print wrote.
        Dim report As String = Printed("cptYuFuKuanBill", Sub() Call New App_Class_Library.frmPrintView(rpt, dt).Print())
        For Each s In {"阳光 帐户预存收据", "阳光物业公司", "1-2-301", "YC000123", "500"}
            Assert.Contains(s, report)
        Next
    End Sub
End Class
