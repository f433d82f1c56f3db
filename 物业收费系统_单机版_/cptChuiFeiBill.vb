' 缴费通知单：每户一行欠费金额。
Public Class cptChuiFeiBill
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' This is the only section declared, holding three text objects.
    ''' </summary>
    Public ReadOnly Property Section3 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("Text1", "Text4", "Text5")

    Public Sub New()
        ' The field list is the same as cptLowFeeHuiZhong's, so both reports take rows of one
        ' shape.
        MyBase.New("ownercode", "zhuang", "cell", "floor", "roomcode", "name", "lowfeejine", "lostjine", "QianFeiJinE")
    End Sub
End Class
