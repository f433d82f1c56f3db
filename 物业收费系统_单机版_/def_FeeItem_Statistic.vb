' Builds, for one community, a table of amounts billed, paid and unpaid per building, unit, fee
' item, year and month, plus a payment rate, and does the work on a background thread. Start
' launches the thread, stat pumps messages so the timer can fire, and the one Tick hands off to
' Exec. Exec rewrites def_FeeItem_Statistc_Result from FeeSumTable in three query-and-write
' passes, then tidies the rows and computes the rate. ThreadEvent reports the outcome, and every
' query reads the community code set by the constructor.
Imports ZalvaNor
Imports System.Threading
Public Class def_FeeItem_Statistic
    ''' <summary>
    ''' Receives True after the last step of Exec, and False when the community code is empty or a
    ''' step throws.
    ''' </summary>
    Event ThreadEvent(ByVal m_Return As Boolean)
    ''' <summary>
    ''' Runs the writes, kept apart from ad, whose loaded rows the loops read while adPro changes
    ''' the table.
    ''' </summary>
    Private adPro As New ADO_Dot_Net(ApCls.ConnectString)
    Private ad As New ADO_Dot_Net(ApCls.ConnectString)
    Dim thd As Thread
    Dim mm As Int32
    Dim CommunityCode As String
    Public Sub Start()
        ' A background thread does not keep the process alive if the application closes mid-run.
        thd = New Thread(AddressOf Me.stat)
        thd.IsBackground = True
        thd.ApartmentState = ApartmentState.MTA
        thd.Start()
    End Sub

    Private WithEvents tmr As New System.Windows.Forms.Timer
    ''' <summary>
    ''' The timer is enabled on this thread and the DoEvents loop gives the thread a message loop,
    ''' so Tick, Exec and ThreadEvent all run here, not on the UI thread. Handlers that touch
    ''' controls must marshal back. The loop ends once Exec has run.
    ''' </summary>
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
        ' Switching the timer off before calling Exec makes Tick one-shot, so no second Tick can
        ' re-enter Exec while it runs, for example while its MsgBox pumps messages. The stat loop
        ' then sees Enabled False and stops once Exec returns.
        tmr.Enabled = False
        Call Exec()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value stays inside its quoted SQL literal, so A'1 becomes
    ''' A''1.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    Private Sub Exec()
        Try
            ' Nothing also compares equal to "" in VB, so an unset code reports False before any
            ' table is touched.
            If CommunityCode = "" Then
                RaiseEvent ThreadEvent(False)
                Exit Sub
            End If
            ' Clears the whole table, not just this community's rows.
            adPro.CommandTo(FenMingName & "delete from def_FeeItem_Statistc_Result")
            ' Pass one: billed total per group. The WHERE tests the owner's community code, which
            ' drops fee rows that find no owner, so the LEFT OUTER JOIN acts like an inner one.
            ad.DataTableTo(FenMingName & _
                           "SELECT XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_YeZhuInfo.ZuangHao AS ZhuangCode,        " & _
                           "XiaoQu_YeZhuInfo.DanYuanHao AS DanYuanCode, FeeSumTable.Code AS FeeItemCode,       " & _
                           "FeeSumTable.[Year], FeeSumTable.[Month],SUM(ccur(FeeSumTable.Fee)) AS YingJiao FROM" & _
                           "   FeeSumTable LEFT OUTER JOIN XiaoQu_YeZhuInfo        ON FeeSumTable.OwnerCode =" & _
                           " XiaoQu_YeZhuInfo.ID WHERE  XiaoQu_YeZhuInfo.xiaoqucode='" & SqlText(CommunityCode) & "' " & _
                           "GROUP BY XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_YeZhuInfo.ZuangHao,       " & _
                           "XiaoQu_YeZhuInfo.DanYuanHao, FeeSumTable.Code, FeeSumTable.[Year],       FeeSumTable" & _
                           ".[Month] ORDER BY XiaoQu_YeZhuInfo.XiaoQuCode, FeeSumTable.[Year], FeeSumTable.[Mon" & _
                           "th],       XiaoQu_YeZhuInfo.ZuangHao, XiaoQu_YeZhuInfo.DanYuanHao, FeeSumTable.Code")
            ' Inserts one row per group with only YingJiao filled. Val turns the sum's text into a
            ' number that is written unquoted.
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & _
                                "Insert Into def_FeeItem_Statistc_Result (XiaoQuCode, ZhuangCode, DanYuanCode, FeeItemCode,[Year],[Month], YingJiao)" _
                                & " Values ('" & SqlText(ad.RowItem(mm, "xiaoqucode")) & "','" & SqlText(ad.RowItem("zhuangcode")) & "','" & SqlText(ad.RowItem("danyuancode")) _
                                   & "','" & SqlText(ad.RowItem("feeitemcode")) & "','" & SqlText(ad.RowItem("year")) & "','" & SqlText(ad.RowItem("month")) & "'," & Val(ad.RowItem("yingjiao")) _
                                   & ")")
            Next

            ' Pass two counts only rows with IsCharged = '1'. Its WHERE only adds a condition to
            ' pass one's, so every group here already has a row to update.
            ad.DataTableTo(FenMingName & _
                           "SELECT XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_YeZhuInfo.ZuangHao AS ZhuangCode,        " & _
                           "XiaoQu_YeZhuInfo.DanYuanHao AS DanYuanCode, FeeSumTable.Code AS FeeItemCode,       " & _
                           "FeeSumTable.[Year], FeeSumTable.[Month],SUM(ccur(FeeSumTable.Fee)) AS ShiJiao FROM" & _
                           "   FeeSumTable LEFT OUTER JOIN XiaoQu_YeZhuInfo        ON FeeSumTable.OwnerCode =" & _
                           " XiaoQu_YeZhuInfo.ID WHERE  FeeSumTable.IsCharged = '1' And        XiaoQu_YeZhuInfo" & _
                           ".xiaoqucode='" & SqlText(CommunityCode) & "' GROUP BY XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_Ye" & _
                           "ZhuInfo.ZuangHao,       XiaoQu_YeZhuInfo.DanYuanHao, FeeSumTable.Code, FeeSumTabl" & _
                           "e.[Year],       FeeSumTable.[Month] ORDER BY XiaoQu_YeZhuInfo.XiaoQuCode, FeeSumT" & _
                           "able.[Year], FeeSumTable.[Month],       XiaoQu_YeZhuInfo.ZuangHao, XiaoQu_YeZhuI" & _
                           "nfo.DanYuanHao, FeeSumTable.Code")
            ' Matches on all six group columns, and year and month are compared as quoted text,
            ' the same way they were inserted.
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & _
                                "UPDATE def_FeeItem_Statistc_Result SET ShiJiao =" & Val(ad.RowItem(mm, "ShiJiao")) _
                                & " WHERE  xiaoqucode='" & SqlText(ad.RowItem("xiaoqucode")) & "' and        zhuangcode='" _
                                & SqlText(ad.RowItem("zhuangcode")) & "' and        danyuancode='" & SqlText(ad.RowItem("danyuancode")) _
                                & "' and        feeitemcode='" & SqlText(ad.RowItem("feeitemcode")) & "' and        [year]='" _
                                & SqlText(ad.RowItem("year")) & "' and        [month]='" & SqlText(ad.RowItem("month")) & "'")
            Next
            ' Rows billed with IsCharged NULL count as unpaid. Groups with nothing unpaid keep
            ' WeiJiao NULL.
            ad.DataTableTo(FenMingName & _
                           "SELECT XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_YeZhuInfo.ZuangHao AS ZhuangCode,        " & _
                           "XiaoQu_YeZhuInfo.DanYuanHao AS DanYuanCode, FeeSumTable.Code AS FeeItemCode,       " & _
                           "FeeSumTable.[Year], FeeSumTable.[Month],SUM(ccur(FeeSumTable.Fee)) AS WeiJiao FROM" & _
                           "   FeeSumTable LEFT OUTER JOIN XiaoQu_YeZhuInfo        ON FeeSumTable.OwnerCode =" & _
                           " XiaoQu_YeZhuInfo.ID WHERE  (FeeSumTable.IsCharged <> '1' or FeeSumTable.IsCharged is null) And XiaoQu_YeZhuInf" & _
                           "o.xiaoqucode='" & SqlText(CommunityCode) & "' GROUP BY XiaoQu_YeZhuInfo.XiaoQuCode, XiaoQu_Y" & _
                           "eZhuInfo.ZuangHao,       XiaoQu_YeZhuInfo.DanYuanHao, FeeSumTable.Code, FeeSumTable" & _
                           ".[Year],       FeeSumTable.[Month] ORDER BY XiaoQu_YeZhuInfo.XiaoQuCode, FeeSumTabl" & _
                           "e.[Year], FeeSumTable.[Month],       XiaoQu_YeZhuInfo.ZuangHao, XiaoQu_YeZhuInfo.D" & _
                           "anYuanHao, FeeSumTable.Code")
            ' For example, a group billed 200 with 150 charged gets WeiJiao 50 here and ShiJiao
            ' 150 from pass two.
            For mm = 0 To ad.Counts - 1
                adPro.CommandTo(FenMingName & _
                                   "UPDATE def_FeeItem_Statistc_Result SET WeiJiao =" & Val(ad.RowItem(mm, "weijiao")) _
                                   & " WHERE  xiaoqucode='" & SqlText(ad.RowItem("xiaoqucode")) & "' and        zhuangcode='" _
                                   & SqlText(ad.RowItem("zhuangcode")) & "' and        danyuancode='" & SqlText(ad.RowItem("danyuancode")) _
                                   & "' and        feeitemcode='" & SqlText(ad.RowItem("feeitemcode")) & "' and        [year]='" _
                                   & SqlText(ad.RowItem("year")) & "' and        [month]='" & SqlText(ad.RowItem("month")) & "'")
            Next
            ' Dropping zero or NULL YingJiao rows has to happen before the rate step, so the
            ' division never meets a zero denominator.
            adPro.CommandTo(FenMingName & "Delete From def_FeeItem_Statistc_Result Where YingJiao=0 OR YingJiao is null")
            ' A group with nothing charged still has ShiJiao NULL, and setting it to 0 gives it a
            ' rate of 0 instead of NULL.
            adPro.CommandTo(FenMingName & "Update def_FeeItem_Statistc_Result Set ShiJiao=0 Where ShiJiao is null")
            ' For example, ShiJiao 150 over YingJiao 200 gives JiaoFeiLv 0.75.
            adPro.CommandTo(FenMingName & "UPDATE def_FeeItem_Statistc_Result Set JiaoFeiLv = ShiJiao/YingJiao")
            RaiseEvent ThreadEvent(True)
        Catch myException As Exception
            ' Steps already run are not undone, so after a failure the table can hold partial
            ' figures. The box opens from the worker thread.
            MsgBox("执行存储过程是发生错误:" & myException.Message)
            RaiseEvent ThreadEvent(False)
        End Try
    End Sub
    Public Sub New(ByVal m_CommunityCode As String)
        MyBase.New()
        CommunityCode = m_CommunityCode
    End Sub
End Class
