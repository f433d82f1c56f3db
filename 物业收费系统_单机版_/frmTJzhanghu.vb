' Sums owner account balances per community, building, cell or floor and shows them in a grid with
' a grand total. The load handler picks a default level radio button, and because setting Checked
' raises CheckedChanged, rdb_Checked then runs the refresh. The refresh builds the grouped query
' and binds its table to grd. Binding raises RowsChanged, where the balance column is reformatted
' and summed into the footnote. Every query yields five columns, padding unused levels with null,
' so the grid keeps the same layout at each level.
Imports ZalvaNor.Functions

Public Class frmTJzhanghu

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    '=============================
    '过程: 返回功能，退出窗体
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    '=============================
    '事件: 窗口关闭时，卸载窗体
    Private Sub frmTJzhanghu_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    '=============================
    '过程: 刷新（统计资金帐户余额）
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim StrSql As String
        Try
            ' Each branch joins account rows to community info on qci.id = oa.code and groups by
            ' code columns as well as names, so units sharing a name but having different codes
            ' stay separate rows, ordered by code rather than by name.
            If Me.rdbXiaoQu.Checked Then
                StrSql = StrSql & "SELECT qci.community,null,null,null,sum(oa.Balance) as fee FROM query_communityinfo as qci,Owner_Account as oa Where qci.id=oa.code " & _
                            "Group By qci.communitycode,qci.community ORDER BY qci.communitycode"
            ElseIf Me.rdbZhuang.Checked Then
                StrSql = StrSql & "SELECT qci.community,qci.building,null,null,sum(OA.Balance) as fee" & _
                        " FROM query_communityinfo as qci,Owner_Account as oa Where qci.id=oa.code" & _
                        " Group By qci.communitycode,qci.buildingcode,qci.community,qci.building " & _
                        "ORDER BY qci.communitycode,qci.buildingcode"
            ElseIf Me.rdbCell.Checked Then
                StrSql = StrSql & "SELECT qci.community,qci.building,qci.cell,null,sum(OA.Balance) as fee" & _
                        " FROM query_communityinfo as qci,Owner_Account as oa Where qci.id=oa.code" & _
                        " Group By qci.communitycode,qci.buildingcode,qci.cellcode,qci.community,qci.building,qci.cell " & _
                        "ORDER BY qci.communitycode,qci.buildingcode,qci.cellcode"
            ElseIf Me.rdbFloor.Checked Then
                StrSql = StrSql & "SELECT qci.community,qci.building,qci.cell,qci.floor,sum(OA.Balance) as fee" & _
                        " FROM query_communityinfo as qci,Owner_Account as oa Where qci.id=oa.code" & _
                        " Group By qci.communitycode,qci.buildingcode,qci.cellcode,qci.floorcode,qci.community,qci.building,qci.cell,qci.floor " & _
                        "ORDER BY qci.communitycode,qci.buildingcode,qci.cellcode,qci.floorcode"
            End If
            ' A failure while building or running the query lands in the catch, which shows a
            ' message and passes the exception to Err.Disposal; the grid then keeps its previous
            ' contents.
            Me.grd.DataSource(False, True, False, False) = AdoNet.DataTableTo(StrSql)
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载数据时发生错误！"
            Err.Disposal(ex, False, "")
        End Try
    End Sub

    '=============================
    '事件: 加载窗体时，初始化默认设置
    Private Sub frmTJzhanghu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Users with PPD above 3 get the community-wide option and start there; for others it is
        ' hidden and the form starts at building level.
        If UserInfo.PPD > 3 Then
            Me.rdbXiaoQu.Visible = True
            Me.rdbXiaoQu.Checked = True
        Else
            Me.rdbXiaoQu.Visible = False
            Me.rdbZhuang.Checked = True
        End If
    End Sub

    '=============================
    '事件: Radio选择改变时，刷新数据
    Private Sub rdb_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbZhuang.CheckedChanged, rdbCell.CheckedChanged, rdbXiaoQu.CheckedChanged, rdbFloor.CheckedChanged
        ' All four level buttons share this handler, so switching level reloads the grid at once,
        ' without pressing refresh.
        Me.cmdRefresh_Click(sender, e)
    End Sub

    '=============================
    '过程: 打印帐户统计单...
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Tip.Tip(0, 5) = "不提供本功能..."
        ' The button is disabled after the first click, so the notice shows only once.
        Me.cmdPrint.Enabled = False
    End Sub

    '=============================
    '事件: 统计表合计帐户金额
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Dim I As Integer
        Dim SumValue As Double
        Dim ColumnValue As String
        Try
            ' The loop starts at row 1, leaving row 0 out of the sum. Val reads the leading number
            ' of the text and gives 0 for non-numeric text. For example, rows of 100 and 250.5 sum
            ' to 350.5 for the footnote.
            For I = 1 To Me.grd.Rows - 1
                ColumnValue = Me.grd.CellText(I, Me.grd.ToCol("帐户余额"))
                SumValue += Val(ColumnValue)

                ' The raw text is read before this overwrite, so the sum uses the unformatted
                ' value.
                Me.grd.CellText(I, Me.grd.ToCol("帐户余额")) = Fun.Money(ColumnValue)
            Next I
            Me.grd.FootNote = "帐户余额合计：" & Fun.Money(SumValue) & "(元)"
        Catch ex As Exception
            Tip.Tip(0, 5) = ex.Message
        End Try
    End Sub
End Class
