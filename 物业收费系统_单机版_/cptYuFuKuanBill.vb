' 帐户预存收据：一笔业主帐户存款（owner_account，加房号 fangcode）。
Public Class cptYuFuKuanBill
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' This is the only section declared, holding text1 and text14.
    ''' </summary>
    Public ReadOnly Property Section3 As CrystalDecisions.CrystalReports.Engine.Section = AddSection("text1", "text14")

    Public Sub New()
        ' Each row is one deposit: record, room, payer, time, amount, method, description and
        ' receiver.
        MyBase.New("ID", "fangcode", "Code", "JiaoKuanRen", "DayTime", "Balance", "UCase", "JiaoKuanFangShi", "Description", "ShouKuanRen")
    End Sub
End Class
