''' <summary>
''' Form that charts, month by month for one year, the sums of yingjiao, shijiao and weijiao plus a
''' percentage of shijiao over yingjiao, filtered by cboXiaoQu, cboZhuang and cboFeeItem. Load fills
''' the year list and the filter lists, and each filter list gets a leading "全部" entry with an empty
''' code. Changing cboXiaoQu reloads cboZhuang, starts a def_FeeItem_Statistic recount for that
''' code, and redraws. Query builds a WHERE clause from the non-empty codes and binds the grouped
''' rows to grp. thdQuery_ThreadEvent redraws when the recount reports back.
''' </summary>
Public Class frmYearGraph

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub
    Private Sub frmYearGraph_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
    Private Sub frmYearGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Integer
            ' Fills years 2000 to 2050 in order, then selects the current year by its caption.
            For i = 2000 To 2050
                Me.cboYear.Item(-1) = i
            Next i
            Me.cboYear.Caption(False) = Now.Year
            With Me.cboXiaoQu
                Me.cboXiaoQu.DataSource("caption", "code", "|", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
                ' Inserts "全部" at index 0 with an empty code, and Query skips empty codes, so this
                ' entry applies no filter on that column.
                Me.cboXiaoQu.InsertItem("全部", "", 0, "", "", True)
                Me.cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, False)
                ' Users with PPD below 4 cannot switch away from the preselected current code.
                .Enabled = CBool(UserInfo.PPD >= 4)
            End With

            With Me.cboFeeItem
                Me.cboFeeItem.DataSource("caption", "code", "|", "", True) = AdoNet.DataTableTo("select * from feeitem order by code")
                Me.cboFeeItem.InsertItem("全部", "", 0, "", "", True)
                Me.cboFeeItem.SelectedIndex(False) = 0
            End With
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    '====================================================================================================
    '统计基数汇总结果
    '====================================================================================================
    Private WithEvents thdQuery As def_FeeItem_Statistic
    Private Sub thdQuery_ThreadEvent(ByVal m_Return As Boolean) Handles thdQuery.ThreadEvent
        ' The job raises this on its own thread: the screen is updated on the UI thread.
        If InvokeRequired Then BeginInvoke(New Action(Of Boolean)(AddressOf thdQuery_ThreadEvent), m_Return) : Exit Sub
        ' Redraws only on success; on failure the chart keeps whatever the earlier Query showed.
        If m_Return = True Then
            Query()
            Tip.Tip(0, 5) = "另线程统计的基本数据完毕..."
        Else
            Tip.Tip(0, 0) = "另线程统计的基本数据时发生错误！"
        End If
    End Sub


    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' With nothing selected, the building list is emptied and neither the recount nor Query
        ' runs.
        If Me.cboXiaoQu.SelectedIndex < 0 Then
            Me.cboZhuang.Clear()
            Exit Sub
        Else
            With Me.cboZhuang
                ' Single quotes are doubled so the code sits safely inside the SQL string literal.
                Me.cboZhuang.DataSource("caption", "code", "|", "", True) = AdoNet.DataTableTo("select * from property_zhuangdonginfo where xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "' order by code")
                Me.cboZhuang.InsertItem("全部", "", 0, "", "", True)
                Me.cboZhuang.SelectedIndex(False) = 0
            End With
        End If
        If Me.cboXiaoQu.SelectedIndex >= 0 Then
            Try
                Application.DoEvents()
                Tip.Tip(0, 0) = "统计基本数据进行中..."
                ' Assigning the WithEvents field detaches the handler from any earlier job, so
                ' only the newest recount can trigger a redraw.
                thdQuery = New def_FeeItem_Statistic(cboXiaoQu.ItemData(-1))
                thdQuery.Start()
                Tip.Tip(0, 0) = "另线程统计的基本数据中..."
                ' Exit Try still passes through Finally, so the connection is closed on both
                ' paths.
                Exit Try
            Catch ex As Exception
                Tip.Tip(1, 0) = "统计基本数据时发生错误!" & ex.Message
            Finally
                AdoNet.Closed()
            End Try
        End If
        ' Query runs without waiting for ThreadEvent, so the chart shows the result table as it
        ' stands before the recount ends; ThreadEvent draws it again after the recount.
        Query()
    End Sub
    Private Sub Query()
        Try
            ' If no year is selected, it falls back to the current year, so the year filter is
            ' always present in the clause.
            If Me.cboYear.SelectedIndex < 0 Then Me.cboYear.Caption(False) = Now.Year


            Dim m_Where As String = AdoNet.WhereLink("", "year", Me.cboYear.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            If Me.cboXiaoQu.SelectedIndex < 0 Then Me.cboXiaoQu.Caption(False) = Variable.CurrentXiaoQuName
            If Me.cboXiaoQu.ItemData(-1) <> "" Then
                m_Where = AdoNet.WhereLink(m_Where, "xiaoqucode", Me.cboXiaoQu.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            ' Index 0 is "全部", so an empty selection means all buildings.
            If Me.cboZhuang.SelectedIndex < 0 Then Me.cboZhuang.SelectedIndex(False) = 0
            If Me.cboZhuang.ItemData(-1) <> "" Then
                m_Where = AdoNet.WhereLink(m_Where, "zhuangcode", Me.cboZhuang.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If
            If Me.cboFeeItem.SelectedIndex < 0 Then Me.cboFeeItem.SelectedIndex(False) = 0
            If Me.cboFeeItem.ItemData(-1) <> "" Then
                m_Where = AdoNet.WhereLink(m_Where, "feeitemcode", Me.cboFeeItem.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            End If


            Dim mColor() As Color = New Color() {Color.Black, Nothing, Color.Red, Color.Blue}
            Dim i As Integer
            ' JFL starts as a copy of sum(yingjiao) only to reserve the column, and the loop below
            ' overwrites every row.
            AdoNet.DataTableTo("select sum(yingjiao) as yj,sum(shijiao) as sj,sum(weijiao) as wj,sum(yingjiao) as JFL,month from def_feeitem_statistc_result where " & m_Where & " Group By Month Order By Month")
            For i = 0 To AdoNet.Counts("") - 1
                AdoNet.EditRow()
                ' A zero yingjiao total gives 0 and avoids a division by zero; otherwise, for
                ' example, yj 200 and sj 150 give 100*150/200 = 75.
                If Val(AdoNet.RowItem(i, "jfl")) = 0 Then
                    AdoNet.DataRow()("jfl") = 0
                Else
                    AdoNet.DataRow()("jfl") = 100 * Val(AdoNet.RowItem("sj")) / Val(AdoNet.RowItem("yj"))
                End If
                ' Commits each row's edit before moving on to the next row.
                AdoNet.AcceptChanges(False)
            Next
            ' The colour array goes to grp along with the table.
            Me.grp.DataSource(mColor) = AdoNet.DataTable
            ' An empty result still binds, so the chart is cleared, and the tip explains why.
            If AdoNet.Counts("") = 0 Then
                Tip.Tip(0, 0) = "没有统计数据可以显示！"
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = "查询时发生错误：" & ex.Message
            Err.Disposal(ex, False, "")
        End Try
    End Sub
    ''' <summary>
    ''' Changing the year, fee item or building only requeries and starts no recount; only a
    ''' cboXiaoQu change recounts.
    ''' </summary>
    Private Sub Cbo_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedChanged, cboFeeItem.SelectedChanged, cboZhuang.SelectedChanged
        Call Query()
    End Sub

    Private Sub HScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScrollBar1.ValueChanged
        Try
            ' The scroll position sets grp's ColumnMaxValues directly.
            Me.grp.ColumnMaxValues = CType(Me.HScrollBar1.Value, Long)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
End Class
