' 物业缴费收据：收据头（feesumtable_pri）和按 no 排列的收费明细（feesumtable）。
Public Class cptShouFeiShouJu
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Section6 and Section7 hold text2 and text14, the same names as in cptTuiFeiBill.
    ''' </summary>
    Public ReadOnly Property Section6 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("text2")
    Public ReadOnly Property Section7 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("text14")

    Public Sub New()
        ' Only the first field names its table, feesumtable_pri. The whole list is identical to
        ' cptTuiFeiBill's, so both receipts take data of the same shape.
        MyBase.New("feesumtable_pri.ReceiptNo", "Fang", "OwnerName", "DayTime", "JiaoFeiFangShi", "SumFee", "UCase", "ZhangHuYuE", "Operator",
                   "No", "Year", "Month", "Caption", "LastReading", "ThisReading", "Amount", "FeeRate", "Fee")
    End Sub
End Class
