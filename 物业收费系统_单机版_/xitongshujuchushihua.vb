''' <summary>
''' A form whose button wipes the system's business data by deleting every row from a fixed list of
''' tables. The list covers both statistic result tables, FeeSumTable and its variants, owner
''' accounts and readings, stock, personnel and administrative records.
''' </summary>
Public Class xitongshujuchushihua

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    ''' <summary>
    ''' Makes one ExecuteTrans call per table in the order written, and the confirmation box appears
    ''' only after the last delete returns.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AdoNet.ExecuteTrans("Delete From def_FeeItem_Statistc_Result")
        AdoNet.ExecuteTrans("Delete From def_LowFee_Statistc_Result")
        AdoNet.ExecuteTrans("Delete From FeeSumTable")
        AdoNet.ExecuteTrans("Delete From FeeSumTable_Last")
        AdoNet.ExecuteTrans("Delete From FeeSumTable_PRI")
        AdoNet.ExecuteTrans("Delete From FeeSumTable_PRI_Return")
        AdoNet.ExecuteTrans("Delete From FeeSumTable_Return")
        AdoNet.ExecuteTrans("Delete From GongPai")
        AdoNet.ExecuteTrans("Delete From InDepot")
        AdoNet.ExecuteTrans("Delete From InDepotMX")
        AdoNet.ExecuteTrans("Delete From KaoQin_Info")
        AdoNet.ExecuteTrans("Delete From OperatorJieZhang")
        AdoNet.ExecuteTrans("Delete From Owner_Account")
        AdoNet.ExecuteTrans("Delete From Owner_LastReading")
        AdoNet.ExecuteTrans("Delete From PersonnelManage")
        AdoNet.ExecuteTrans("Delete From RenShi_Change")
        AdoNet.ExecuteTrans("Delete From SeedTable")
        AdoNet.ExecuteTrans("Delete From XingZheng_FaKuanDan")
        AdoNet.ExecuteTrans("Delete From XingZheng_PaiGongDan")
        AdoNet.ExecuteTrans("Delete From XingZheng_ShouFei")
        MsgBox(" 系统数据初始化清零完毕！", MsgBoxStyle.Exclamation)
    End Sub
End Class
