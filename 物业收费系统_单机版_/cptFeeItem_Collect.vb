' 费用汇总报表：每户每月的收费明细。
Public Class cptFeeItem_Collect
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' This section holds the caption object Text13 and Text21, which is paired with 收费项目.
    ''' </summary>
    Public ReadOnly Property Section1 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("Text13", "Text21=收费项目")
    Public ReadOnly Property Section4 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("Text12")

    ''' <summary>
    ''' Each row covers one household, year and month, with meter readings, amount, rate, fee,
    ''' charged state and receipt number.
    ''' </summary>
    Public Sub New()
        MyBase.New("Building", "cell", "roomcode", "name", "year", "month", "caption", "lastreading", "thisreading", "amount", "feerate", "fee", "Charged", "receiptno")
    End Sub
End Class
