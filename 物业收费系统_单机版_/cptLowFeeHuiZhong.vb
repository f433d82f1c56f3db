' 欠费汇总报表：每户应收、已收和欠费金额。
Public Class cptLowFeeHuiZhong
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Text16 is paired with 查询类型, beside the caption object Text1.
    ''' </summary>
    Public ReadOnly Property Section2 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("Text1", "Text16=查询类型")
    ''' <summary>
    ''' Text12 is paired with 操作员, in the later section.
    ''' </summary>
    Public ReadOnly Property Section5 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("Text12=操作员")

    Public Sub New()
        ' The field list is identical to cptChuiFeiBill's: owner, location, and the three amounts.
        MyBase.New("ownercode", "zhuang", "cell", "floor", "roomcode", "name", "lowfeejine", "lostjine", "QianFeiJinE")
    End Sub
End Class
