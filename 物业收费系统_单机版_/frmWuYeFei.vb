' Calculates monthly property-management fees for the owners of one community and saves them per
' owner, fee item, year and month. Picking a community loads its buildings and rate choices,
' picking a building loads its units, and picking a unit (or pressing refresh) fills the owner
' grid. Start computes each row's fee, and OK writes the rows inside a single transaction. Any
' change to the community, building, unit, year, month or rate disables OK, so a save always
' follows a fresh calculation.
Imports ZalvaNor.ActiveX_Property

Public Class frmWuYeFei
    Private adoXiaoQu As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
    Private adoWuYe As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
    Private adoFeeRate As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

    ''' <summary>
    ''' Doubles every single quote so the value can be placed inside a quoted SQL literal;
    ''' concatenating with "" turns Nothing into an empty string first.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(CStr(value & ""), "'", "''")
    End Function

#Region "窗体加载，关闭"
    Private Sub frmWuYeFei_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '-----------初始化
            grd.Rows = 1
            ' The whole property_feerate table is read once here; the community and fee-item
            ' handlers later filter this cached table in memory rather than querying again.
            adoFeeRate.DataTableTo("select * from property_feerate")
            ' Years run from 2000 to 2100 and months from 1 to 12 with two-digit codes; the
            ' current year and month are then selected by default.
            For index As Integer = 2000 To 2100
                cboYear.NewItem(CStr(index), CStr(index), "", "", True)
            Next
            For index As Integer = 1 To 12
                cboMonth.NewItem(Fun.Format(index, "00"), CStr(index), "", "", True)
            Next

            cboYear.Text = Format(Now, "yyyy")
            cboMonth.Text = Format(Now, "MM")

            '---------设置小区，显示当前所在小区
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = adoXiaoQu.DataTableTo("Select * From xiaoqu_infotable Order By code")
            cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            ' Users whose PPD is below 3 cannot change the community, so they stay on the current
            ' one.
            If UserInfo.PPD < 3 Then
                Tip.Tip(1, 0) = "由于您的权限不足，系统已经锁定设置小区栏！"
                cboXiaoQu.Enabled = False
            End If
            '-----------费用项目
            cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * From FeeItem where type='01' order by code")
            ' Restores the last fee item chosen on this form, which cboFeeItem_SelectedChanged
            ' stores under the form caption.
            cboFeeItem.DataToItem(ApCls.Parameter(Me.Text & "-费用项目编码"), Nothing, True)
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载页面时发生错误！描述：" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Closes the three form-level connections before the form is released through FCL.UnLoad.
    ''' </summary>
    Private Sub frmWuYeFei_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        adoWuYe.Closed()
        adoXiaoQu.Closed()
        adoFeeRate.Closed()
        FCL.UnLoad(Me)
    End Sub
#End Region
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

#Region "设置小区"
    ''' <summary>
    ''' A new community invalidates any calculation, so OK is disabled before the building list and
    ''' rate choices are reloaded.
    ''' </summary>
    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        Try
            cmdOK.Enabled = False
            '----------设置幢号
            cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & SqlText(cboXiaoQu.ItemData) & "' order by code")
            '----------费率问题查询，因为要默认加载。以前是从帐套财务参数中获取，现在时代改变了。
            cboFeeRate.DataSource("feerate", "", "", "", True) = adoFeeRate.FilterDataTable("xiaoqucode='" & SqlText(cboXiaoQu.ItemData) & "'", False)
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新数据时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        Try
            ' Changing the building disables OK and reloads only the units of that building within
            ' the selected community.
            cmdOK.Enabled = False
            '----------设置单元号
            cboDanyuan.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & SqlText(cboXiaoQu.ItemData) & "' And zhuang='" & SqlText(cboZhuang.ItemData) & "' order by code")
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新单元号时发生错误！" & ex.Message
        End Try
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            ' A community is required; building and unit narrow the owner list further through
            ' WhereLink.
            If cboXiaoQu.SelectedIndex < 0 Then MsgBox("您必须选择要计算物业费的小区！", MsgBoxStyle.Exclamation) : Focusing(cboXiaoQu, 0) : Exit Sub
            Dim vWhere As String = AdoNet.WhereLink("xiaoqucode='" & SqlText(cboXiaoQu.ItemData) & "'", "zuanghao", cboZhuang.ItemData, 1)
            vWhere = AdoNet.WhereLink(vWhere, "danyuanhao", cboDanyuan.ItemData, 1)
            ' Later steps locate grid columns by header text through ToCol, so the headers this
            ' query produces must match the names used in the calculation and save code.
            grd.DataSource(False, True, False, False) = adoWuYe.DataTableTo("select code,ID,statcode,name,mianji from xiaoqu_yezhuinfo where " & vWhere & " order by code")
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新数据时发生错误！" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' A unit change refreshes the owner list at once, so no separate refresh click is needed.
    ''' </summary>
    Private Sub cboDanyuan_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDanyuan.SelectedChanged
        cmdOK.Enabled = False
        cmdRefresh_Click(cmdRefresh, New EventArgs)
    End Sub
#End Region

#Region "计算"
    ''' <summary>
    ''' For each data row, fee equals area times the entered rate times the feerate of the owner's
    ''' state in ownerstate, rounded by Fun.Money. For example, area 100, rate 1.5 and state feerate
    ''' 1 give 150.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Dim irow As Integer, totalFee As Double = 0
        Try
            '----------先判断是否有些必要的值存在
            If Val(cboFeeRate.Text) = 0 Then MsgBox("您必须选择或者输入计算费率！", MsgBoxStyle.Exclamation) : Focusing(cboFeeRate, 0) : Exit Sub
            ' The form stays disabled while the loop runs, and the Finally block enables it again
            ' even after an error.
            Me.Enabled = False
            With grd
                Dim Stat As Integer = .ToCol("stat")
                Dim sumFeeCol As Integer = .ToCol("费用")
                Dim mianjiCol As Integer = .ToCol("面积")
                Dim YezhuNameCol As Integer = .ToCol("名称")
                ' Row 0 is the header, so data rows run from 1 to Rows - 1.
                For irow = 1 To .Rows - 1
                    Tip.Tip(0, 0) = "处理[" & .CellText(irow, YezhuNameCol) & "]数据..."
                    .CellText(irow, sumFeeCol) = Fun.Money(Val(.CellText(irow, mianjiCol)) * cboFeeRate.Text * Val(AdoNet.DataRowTo("Select feerate from ownerstate where code='" & SqlText(.CellText(irow, Stat)) & "'", 0)("feerate") & ""), MoneyDispose)
                    ' The total adds the rounded cell values rather than the raw products, so it
                    ' matches the sum of the displayed fees.
                    totalFee += Val(.CellText(irow, sumFeeCol))
                Next
            End With
            txtFeeTotal.Text = Fun.Money(totalFee, MoneyDispose)
            Tip.Tip(0, 5) = "处理数据完毕！合计" & txtFeeTotal.Text & "(元)"
            ' OK becomes available only after a run with no errors; a failure leaves it disabled.
            cmdOK.Enabled = True
        Catch ex As Exception
            Tip.Tip(1, 5) = "处理数据发生错误！" & ex.Message
            cmdOK.Enabled = False
        Finally
            Me.Enabled = True
        End Try
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Start is enabled only when the grid holds at least one data row beyond the header.
        Enableds(RowCounts > 1, cmdStart)
    End Sub
    '------计算月份时，为了防止，因为年份改变，费率改变，月份没有改变，或者相反，月份改变，年份没有改变，都没有引起支出的事件，就没有得到费率的改变。
    Private Sub cboYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.TextChanged
        cmdOK.Enabled = False
    End Sub
    Private Sub cboMonth_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.TextChanged
        cmdOK.Enabled = False
    End Sub
    Private Sub cboFeeRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeRate.TextChanged
        cmdOK.Enabled = False
    End Sub
#End Region

#Region "保存"
    ''' <summary>
    ''' Validates the selections, asks for confirmation, marks each row with its IsCharged state,
    ''' then deletes and reinserts the fee rows in one transaction.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim irow As Integer, wAdo As ZalvaNor.ADO_Dot_Net, AdoOwnerState As ZalvaNor.ADO_Dot_Net
        '---------判断
        If Val(cboFeeRate.Text) = 0 Then MsgBox("您必须选择或者输入计算费率！", MsgBoxStyle.Exclamation) : Focusing(cboFeeRate, 0) : Exit Sub
        If cboXiaoQu.SelectedIndex < 0 Then MsgBox("您必须设置小区！", MsgBoxStyle.Exclamation) : Enableds(False, cmdOK) : Focusing(cboXiaoQu, 0) : Exit Sub
        If cboYear.SelectedIndex < 0 Then MsgBox("您必须设置年度！", MsgBoxStyle.Exclamation) : Enableds(False, cmdOK) : Focusing(cboYear, 0) : Exit Sub
        If cboMonth.SelectedIndex < 0 Then MsgBox("您必须设置月份！", MsgBoxStyle.Exclamation) : Enableds(False, cmdOK) : Focusing(cboMonth, 0) : Exit Sub
        If cboFeeItem.SelectedIndex < 0 Then MsgBox("您必须把费用项目设置为物业管理费！", MsgBoxStyle.Exclamation) : Enableds(False, cmdOK) : Focusing(cboFeeItem, 0) : Exit Sub
        '----------保存
        wAdo = New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
        Try
            Tip.Tip(0, 0) = "一定审核完毕再保存！"
            ' Choosing No exits inside the Try, so the Finally block runs before AdoOwnerState has
            ' been created.
            If MsgBox("您确定要保存当前物业的管理费吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Me.Enabled = False
            With grd
                Dim vOwnerCodeCol As Integer = grd.ToCol("入档号"), YezhuNameCol As Integer = grd.ToCol("名称"), mianjiCol As Integer = grd.ToCol("面积")
                Dim sumFeeCol As Integer = .ToCol("费用"), roomCol As Integer = .ToCol("房号"), SqlKey As String = ""
                Dim fromFeeSumTable As String
                Dim Ischarged As Integer = .ToCol("IsCharged")
                Dim Where As String
                Where = "Code='" & SqlText(cboFeeItem.ItemData) & "' And XiaoQuCode='" & SqlText(cboXiaoQu.ItemData) & "' And [Year]='" & SqlText(cboYear.Text) & "' And [Month]='" & SqlText(cboMonth.Text) & "'"
                ' The Union checks both FeeSumTable and FeeSumTable_Last, so a charge recorded in
                ' either table counts for this item, community, year and month.
                fromFeeSumTable = "Select isCharged,Ownercode From FeeSumTable Where " & Where & " Union Select isCharged,Ownercode From FeeSumTable_Last Where " & Where
                AdoOwnerState = New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
                Dim adoItems As DataView = AdoOwnerState.DataTableTo(fromFeeSumTable).DefaultView
                For irow = 1 To .Rows - 1
                    ' Filters the in-memory view by owner code and copies the first match's
                    ' ischarged value; when there is no match the cell is set blank, which counts
                    ' as not charged.
                    adoItems.RowFilter = "Ownercode='" & SqlText(.CellText(irow, vOwnerCodeCol)) & "'"
                    If adoItems.Count > 0 Then
                        .CellText(irow, Ischarged) = adoItems.Item(0)("ischarged") & ""
                    Else
                        .CellText(irow, Ischarged) = ""
                    End If
                Next
                Dim strCharged As String = ""
                '----------先保存到费用汇总表中！
                wAdo.BeginTrans()
                For irow = 1 To .Rows - 1
                    ' A row with ischarged 1 and fee 150 is skipped and listed as room plus name.
                    ' A row with ischarged 1 and fee 0 continues, but the delete below keeps
                    ' charged records and nothing is inserted.
                    If Val(.CellText(irow, Ischarged)) = 1 AndAlso Val(.CellText(irow, sumFeeCol)) <> 0 Then
                        strCharged = strCharged & "[" & .CellText(irow, roomCol) & .CellText(irow, YezhuNameCol) & "]"
                        GoTo NextRow
                    End If
                    Tip.Tip(0, 0) = "保存[" & .CellText(irow, YezhuNameCol) & "]数据..."
                    SqlKey = AdoNet.WhereLink("", "ownercode", .CellText(irow, vOwnerCodeCol), 1)
                    SqlKey = AdoNet.WhereLink(SqlKey, "code", cboFeeItem.ItemData, 1)
                    SqlKey = AdoNet.WhereLink(SqlKey, "year", cboYear.Text, 1)
                    SqlKey = AdoNet.WhereLink(SqlKey, "month", cboMonth.Text, 1)
                    ' Only uncharged records are deleted, so saving the same month again replaces
                    ' earlier uncharged amounts instead of duplicating them.
                    wAdo.ExecuteTrans("Delete From FeeSumTable Where " & SqlKey & " And (IsCharged<>'1' or ischarged is null)")
                    ' A zero fee removes any earlier uncharged record and inserts nothing.
                    If Val(.CellText(irow, sumFeeCol)) <> 0 Then
                        wAdo.ExecuteTrans("INSERT INTO FeeSumTable (ownercode,code,caption,amount,feerate,fee,xiaoqucode,[year],[month]) VALUES ('" & SqlText(.CellText(irow, vOwnerCodeCol)) & "','" & SqlText(cboFeeItem.ItemData) & "','" & SqlText(cboFeeItem.Caption) & "','" & Val(.CellText(irow, mianjiCol)) & "','" & Val(cboFeeRate.Text) & "','" & Val(.CellText(irow, sumFeeCol)) & "','" & SqlText(cboXiaoQu.ItemData) & "','" & SqlText(cboYear.Text) & "','" & SqlText(cboMonth.Text) & "')")
                    End If
NextRow:
                Next
                ' The commit happens only after every row succeeds; any exception rolls back all
                ' rows, and irow reports the row that was reached.
                wAdo.CommitTrans()
                If Trim(strCharged) <> "" Then
                    MsgBox("以下业主的" & cboFeeItem.Text & "已经收过费，所以系统没有保存！" & vbCrLf & strCharged, MsgBoxStyle.Exclamation)
                End If
            End With
            Tip.Tip(0, 5) = "保存数据完毕！"
            Enableds(False, cmdOK, cmdStart)
        Catch ex As Exception
            wAdo.RollbackTrans()
            Tip.Tip(1, 5) = "保存数据时发生错误！错误发生在第" & irow & "行！描述：" & ex.Message
            Err.Disposal(ex, True, "")
        Finally
            Me.Enabled = True
            ' The Nothing check is needed because AdoOwnerState may not exist yet when the Finally
            ' block runs.
            If AdoOwnerState IsNot Nothing Then AdoOwnerState.Closed()
            wAdo.Closed()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Stores the chosen fee item under the form caption for the next load, then refills the rate
    ''' choices from the cached table filtered by fee code.
    ''' </summary>
    Private Sub cboFeeItem_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        ApCls.Parameter(Me.Text & "-费用项目编码") = cboFeeItem.ItemData
        cboFeeRate.DataSource("feerate", "", "", "", True) = adoFeeRate.FilterDataTable("feecode='" & SqlText(cboFeeItem.ItemData) & "'", False)
    End Sub
End Class
