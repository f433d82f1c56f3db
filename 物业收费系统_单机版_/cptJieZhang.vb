' 操作员结帐单收据：只有文本，没有数据源。
Public Class cptJieZhang
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The class declares no constructor, so no field list reaches the base; Section3, with these
    ''' text objects, is its only section.
    ''' </summary>
    Public ReadOnly Property Section3 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("Text1", "text31=收据编号", "Text19=操作员", "Text33",
        "Text5=总预存金额", "text35=退款金额", "Text29=现金支付", "Text6=退费金额", "Text7=净收金额",
        "Text17=费用收据张数", "Text27=作废费用收据张数", "Text22=资金预存(充值)收据张数", "Text21=资金退费收据张数")
End Class
