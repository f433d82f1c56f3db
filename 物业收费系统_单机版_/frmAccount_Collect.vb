''' <summary>
''' Shows each owner's account balance for one community, with a household count and balance total,
''' and previews or prints it as cptAccount_Collect. Changing the community reruns the refresh. The
''' refresh reads every community through the form's own adAC connection, filters its DefaultView by
''' the selected code, and copies the rows into mTable, which the grid shows and the report uses.
''' The grid's RowsChanged handler then formats each balance and writes the footnote. Report copies
''' that footnote, so preview and print show the totals of the last refresh.
''' </summary>
Public Class frmAccount_Collect
    ''' <summary>
    ''' 各业主帐户余额（Owner_Account 按业主合计），取全部小区后在内存中按所选小区过滤。
    ''' </summary>
    Dim adAC As New ZalvaNor.ADO_Dot_Net(Variable.ApCls.ConnectString)
    ''' <summary>
    ''' 最近一次刷新的汇总表，预览和打印都用它。
    ''' </summary>
    Dim mTable As DataTable

    Private Sub frmAccount_Collect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            cboXiaoQu.DataToItem(Variable.CurrentXiaoQuCode, Nothing, True)
            ' A PPD below 3 locks the box, so such users only see balances for the community
            ' picked at load.
            If Variable.UserInfo.PPD < 3 Then
                cboXiaoQu.Enabled = False
                Variable.Tip.Tip(1, 5) = "由于您的权限不足，系统已经锁定小区栏！"
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "加载页面时发生错误！"
            Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        cmdRefresh_Click(cmdRefresh, New System.EventArgs)
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            ' With nothing selected, the grid is cut back to its header row and mTable keeps the
            ' previous refresh's table.
            If cboXiaoQu.SelectedIndex < 0 Then grd.Rows = 1 : Exit Sub
            ' The Where join keeps only owners that have Owner_Account rows, and the sum adds all
            ' of an owner's rows. CommunityCode is selected so the next line can filter on it.
            adAC.DataTableTo("SELECT qci.building,qci.cell,qci.id as OwnerCode,qci.roomcode,qci.name,sum(oa.balance) as balance,qci.communitycode as CommunityCode FROM Query_CommunityInfo as qci,Owner_Account as oa Where qci.id=oa.code Group By qci.communitycode,qci.buildingcode,qci.cellcode,qci.floorcode,qci.roomcode,qci.building,qci.cell,qci.id,qci.name ORDER BY qci.communitycode,qci.buildingcode,qci.cellcode,qci.floorcode,qci.roomcode")
            ' Doubling quotes keeps a code such as A'1 inside the filter literal as 'A''1'.
            adAC.DataTable.DefaultView.RowFilter = "CommunityCode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "'"
            ' ToTable copies only the rows that pass the filter, so mTable holds just this
            ' community.
            mTable = adAC.DataTable.DefaultView.ToTable()
            grd.DataSource(False, True, False, False) = mTable
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "刷新数据时发生错误！"
            Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Dim SumValue As Double
        ' Row 0 is the header, so RowCounts of 1 means no owners, and printing is turned off.
        ZalvaNor.ActiveX_Property.Enableds(RowCounts > 1, cmdPrintView, cmdPrint)
        For I As Integer = 1 To RowCounts - 1
            ' The total adds the raw cell text before Money reformats it. For example, balances
            ' 12.5 and 7.5 with RowCounts 3 give 2 households and Money(20).
            SumValue += Val(grd.CellText(I, grd.ToCol("帐户余额")))
            grd.CellText(I, grd.ToCol("帐户余额")) = Variable.Fun.Money(grd.CellText(I, grd.ToCol("帐户余额")))
        Next
        grd.FootNote = "总户数：" & (RowCounts - 1) & "(户)   帐户余额合计：" & Variable.Fun.Money(SumValue) & "(元)"
    End Sub

    ''' <summary>
    ''' 帐户汇总报表：标题为小区名称，页脚为户数及余额合计。
    ''' </summary>
    Private Function Report() As cptAccount_Collect
        Dim cpt As New cptAccount_Collect
        Dim to1 As CrystalDecisions.CrystalReports.Engine.TextObject
        to1 = cpt.Section1.ReportObjects.Item("txtCaption")
        to1.Text = cboXiaoQu.Text & " 业主帐户余额汇总报表"
        to1 = cpt.Section4.ReportObjects.Item("txtFootNote")
        to1.Text = grd.FootNote
        cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Return cpt
    End Function

    Private Sub cmdPrintView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintView.Click
        Try
            ' The report is built now from the current footnote, while mTable comes from the last
            ' successful refresh.
            Variable.FCL.Show(New App_Class_Library.frmPrintView(Report(), mTable), False)
        Catch ex As Exception
            Variable.Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Call New App_Class_Library.frmPrintView(Report(), mTable).Print()
        Catch ex As Exception
            Variable.Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmAccount_Collect_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Variable.FCL.UnLoad(Me)
    End Sub
End Class
