' Lists, for one community, the owners with unpaid fees, with their building, unit, floor, room,
' name, unpaid total LowFeeJinE and account balance LostJinE, and writes them to
' def_LowFee_Statistc_Result. It runs like the fee-item statistic: Start, the pumping loop in
' stat, one timer Tick, then Exec. Exec fills the table from FeeSumTable and drops rows with
' nothing owed. It then adds balances and finally writes building, unit and floor captions from
' the lookup tables. ThreadEvent reports True when done, and False on an empty code or an
' exception.
Imports ZalvaNor
Imports System.Threading
Public Class def_LowFee_Statistic
    Event ThreadEvent(ByVal m_Return As Boolean)
    Private adPro As New ADO_Dot_Net(ApCls.ConnectString)
    Private ad As New ADO_Dot_Net(ApCls.ConnectString)
    Dim thd As Thread
    Dim mm As Int32
    Dim CommunityCode As String

    Public Sub Start()
        thd = New Thread(AddressOf Me.stat)
        thd.IsBackground = True
        thd.ApartmentState = ApartmentState.MTA
        thd.Start()
    End Sub

    Private WithEvents tmr As New System.Windows.Forms.Timer
    Private Sub stat()
        ' Mono starts a timer only on a thread that already has a message queue: DoEvents makes it.
        Application.DoEvents()
        tmr.Interval = 100
        tmr.Enabled = True
        ' Pumps this thread's messages until the one-shot Tick has run Exec, then the thread ends
        ' (Application.Run would keep it reading the display's events for good).
        Do : Application.DoEvents() : Thread.Sleep(10) : Loop While tmr.Enabled
    End Sub
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' Disabling first keeps Exec from being started twice and lets the stat loop end after it
        ' returns.
        tmr.Enabled = False
        Call Exec()
    End Sub
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    Private Sub Exec()
        Try
            If CommunityCode = "" Then
                RaiseEvent ThreadEvent(False)
                Exit Sub
            End If
            adPro.CommandTo(FenMingName & "delete from def_LowFee_Statistc_Result")
            ' Unpaid means IsCharged is not '1' or is NULL. The community filter uses
            ' FeeSumTable's own XiaoQuCode, and the INNER JOIN drops fee rows with no owner.
            ' Grouping on the owner ID gives one row per owner.
            ad.DataTableTo(FenMingName & _
                           "SELECT  XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_YeZhuInfo.ZuangHao AS ZhuangCode,     " & _
                           "   XiaoQu_YeZhuInfo.DanYuanHao AS CellCode,        XiaoQu_YeZhuInfo.Floor" & _
                           " AS FloorCode, XiaoQu_YeZhuInfo.ID AS OwnerCode,        XiaoQu_YeZhuInfo.Code AS" & _
                           " RoomCode, XiaoQu_YeZhuInfo.Name,        SUM(ccur(FeeSumTable.Fee)) AS LowFeeJinE " & _
                           "FROM    FeeSumTable INNER JOIN XiaoQu_YeZhuInfo ON         FeeSumTable.OwnerCode" & _
                           " = XiaoQu_YeZhuInfo.ID WHERE   (FeeSumTable.IsCharged <> '1' or" & _
                           " FeeSumTable.IsCharged is null) and         FeeSumTable.XiaoQuCode='" & SqlText(CommunityCode) & "' " & _
                           "GROUP BY XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_YeZhuInfo.ZuangHao,        Xi" & _
                           "aoQu_YeZhuInfo.DanYuanHao, XiaoQu_YeZhuInfo.Floor, XiaoQu_YeZhuInfo.ID,        " & _
                           "XiaoQu_YeZhuInfo.Code, XiaoQu_YeZhuInfo.Name ORDER BY XiaoQu_YeZhuInfo.XiaoQuC" & _
                           "ode, XiaoQu_YeZhuInfo.ZuangHao,        XiaoQu_YeZhuInfo.DanYuanHao,XiaoQu_YeZh" & _
                           "uInfo.Floor,        XiaoQu_YeZhuInfo.ID")
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & _
                "Insert Into def_LowFee_Statistc_Result (xiaoqucode,zhuangcode,cellcode,floorcode,ownerco" _
                & "de,roomcode,name,lowfeejine) Values ('" & SqlText(ad.RowItem(mm, "xiaoqucode")) & "','" & SqlText(ad.RowItem("zhuangcode")) _
                   & "','" & SqlText(ad.RowItem("cellcode")) & "','" & SqlText(ad.RowItem("floorcode")) & "','" & SqlText(ad.RowItem("ownercode")) _
                   & "','" & SqlText(ad.RowItem("roomcode")) & "','" & SqlText(ad.RowItem("name")) & "'," & Val(ad.RowItem("lowfeejine")) & ")")
            Next
            ' Owners whose unpaid sum is zero, negative or NULL are removed before the later
            ' updates, so those updates only reach owners who owe.
            adPro.CommandTo(FenMingName & "Delete from def_LowFee_Statistc_Result Where LowFeeJinE<=0 OR " _
                            & "LowFeeJinE is null")
            ' Balances are summed per code over all of Owner_Account, not only this community, and
            ' codes with no matching ownercode update nothing.
            ad.DataTableTo(FenMingName & _
                           "SELECT code,SUM(Balance) as lostjine " & _
                           "FROM Owner_Account group by code order by code")
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & "Update def_LowFee_Statistc_Result Set LostJinE=" & Val(ad.RowItem(mm, "lostjine")) _
                                   & " Where ownercode='" & SqlText(ad.RowItem("code")) & "'")
            Next
            ' Owners with no account row get 0 instead of NULL.
            adPro.CommandTo(FenMingName & "UPDATE def_LowFee_Statistc_Result set LostJinE = 0 WHERE LostJinE Is NULL")
            ad.DataTableTo(FenMingName & "SELECT code,caption FROM property_zhuangdonginfo WHERE xiaoqucode ='" & SqlText(CommunityCode) & "'")
            For mm = 0 To ad.Counts - 1
                ' Building captions are matched on building code within this community.
                adPro.CommandTo(FenMingName & "Update def_LowFee_Statistc_Result Set zhuang='" & SqlText(ad.RowItem(mm, "caption")) & "' Where zhuangcode='" & SqlText(ad.RowItem("code")) & "' " & _
                                 " And xiaoqucode='" & SqlText(CommunityCode) & "'")
            Next
            ' Unit captions match on building and unit code together, so the same unit code under
            ' two buildings gets each building's own caption.
            ad.DataTableTo(FenMingName & "SELECT zhuang,code,caption FROM property_danyuaninfo WHERE xiaoqucode ='" & SqlText(CommunityCode) & "'")
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & "UPDATE def_LowFee_Statistc_Result Set Cell='" & SqlText(ad.RowItem(mm, "caption")) & "' Where Xiaoqucode='" & SqlText(CommunityCode) & "' " & _
                                    " and zhuangcode='" & SqlText(ad.RowItem("zhuang")) & "' " & _
                                   " and cellcode='" & SqlText(ad.RowItem("code")) & "'")
            Next
            ' Floors are handled the same way, keyed by building and floor code.
            ad.DataTableTo(FenMingName & "SELECT zhuang,code,caption FROM property_floor WHERE xiaoqucode='" & SqlText(CommunityCode) & "'")
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & "update def_LowFee_Statistc_Result Set floor='" & SqlText(ad.RowItem(mm, "caption")) & "' Where Xiaoqucode='" & SqlText(CommunityCode) & "' " & _
                                    " and zhuangcode='" & SqlText(ad.RowItem("zhuang")) & "' " & _
                                   " and floorcode='" & SqlText(ad.RowItem("code")) & "'")
            Next
            RaiseEvent ThreadEvent(True)
        Catch myException As Exception
            ' As in the fee-item statistic, steps already done stay in the table after a failure.
            MsgBox("执行存储过程是发生错误:" & myException.Message)
            RaiseEvent ThreadEvent(False)
        End Try
    End Sub
    Public Sub New(ByVal m_CommunityCode As String)
        MyBase.New()
        CommunityCode = m_CommunityCode
    End Sub

End Class
