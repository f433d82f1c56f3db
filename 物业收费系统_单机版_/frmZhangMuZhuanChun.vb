''' <summary>
''' Moves fee detail rows that are charged and whose receipt is checked out from FeeSumTable into
''' FeeSumTable_Last. Loading the form shows how many rows qualify. The OK button recounts, asks for
''' confirmation, copies and deletes those rows, then refreshes the count.
''' </summary>
Public Class frmZhangMuZhuanChun

    ''' <summary>
    ''' 已缴费（IsCharged='1'）且其收据已由操作员结帐（IsCheckOuted='1'）的收费明细。
    ''' </summary>
    Private Const JieZhangWhere As String = "IsCharged='1' And ReceiptNo In (Select ReceiptNo From FeeSumTable_PRI Where IsCheckOuted='1')"

    ''' <summary>
    ''' 统计待转存的收费明细条数并显示，返回条数。
    ''' </summary>
    Private Function ShowCount() As Integer
        ShowCount = AdoNet.DataTableTo("Select Count(*) From FeeSumTable Where " & JieZhangWhere).Rows(0)(0)
        lblCount.Text = "已结帐待转存的收费明细：" & ShowCount & " 条"
        ' With zero qualifying rows the OK button is disabled.
        cmdOK.Enabled = ShowCount > 0
    End Function

    Private Sub frmZhangMuZhuanChun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ShowCount()
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载数据时发生错误！"
            Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Recounting here picks up receipts checked out since the form loaded, and this same
            ' count is reported when the move finishes.
            Dim Counts As Integer = ShowCount()
            If Counts = 0 Then Tip.Tip(0, 5) = "没有需要转存的帐目！" : Exit Sub
            If MsgBox("共有 " & Counts & " 条已结帐的收费明细，您确定要转存吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Tip.Tip(0, 0) = "转存进行中..."
            ' 复制到 FeeSumTable_Last 与从 FeeSumTable 删除同在一个事务中，不会只做一半
            AdoNet.BeginTrans()
            ' Insert without a column list needs FeeSumTable_Last to match FeeSumTable's columns
            ' in order. The copy runs before the delete, using the same condition.
            AdoNet.ExecuteTrans("Insert Into FeeSumTable_Last Select * From FeeSumTable Where " & JieZhangWhere)
            AdoNet.ExecuteTrans("Delete From FeeSumTable Where " & JieZhangWhere)
            AdoNet.CommitTrans()
            ' Refreshes the label, which disables OK once nothing is left.
            ShowCount()
            Tip.Tip(0, 5) = "转存完毕！共转存 " & Counts & " 条收费明细。"
        Catch ex As Exception
            AdoNet.RollbackTrans()
            Tip.Tip(1, 5) = "系统进行转存操作时发生错误！"
            Err.Disposal(ex)
        End Try
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmZhangMuZhuanChun_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
End Class
