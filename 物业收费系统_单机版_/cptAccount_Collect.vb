' 业主帐户余额汇总报表：每户的帐户余额，页脚为户数及余额合计。
Public Class cptAccount_Collect
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' This section holds txtCaption, which Report sets to the community name and title.
    ''' </summary>
    Public ReadOnly Property Section1 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("txtCaption")
    ''' <summary>
    ''' This section holds txtFootNote, which gets the grid's household count and total.
    ''' </summary>
    Public ReadOnly Property Section4 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("txtFootNote")

    Public Sub New()
        ' The fields match the refresh query's columns; CommunityCode is left out.
        MyBase.New("building", "cell", "OwnerCode", "roomcode", "name", "balance")
    End Sub
End Class
