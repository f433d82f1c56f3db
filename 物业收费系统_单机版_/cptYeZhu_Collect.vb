' 业主信息档案汇总报表。
Public Class cptYeZhu_Collect
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' It uses the same txtCaption and txtFootNote names as cptAccount_Collect, so both can be
    ''' filled alike.
    ''' </summary>
    Public ReadOnly Property Section1 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("txtCaption")
    Public ReadOnly Property Section4 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("txtFootNote")

    Public Sub New()
        ' Each row is one owner's archive: location, room code, name, layout, area, type, status,
        ' move-in day, phone and workplace.
        MyBase.New("ID", "zuang", "danyuan", "Floor", "Code", "Name", "huxing", "MianJi", "type", "stat", "RuZhuDay", "Tel", "WorkUnit")
    End Sub
End Class
