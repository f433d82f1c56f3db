' Lets the user browse and print property fee records for one residential community. Loading fills
' the filter combo boxes. Choosing a community loads every nonzero fee row, joined to its room,
' into the shared adGrd table. The refresh button turns the combo selections into a filter on that
' table and binds it to the grid. The other combo handlers clear the grid and narrow adGrd, so new
' data shows only after a refresh. Preview and print pass the same table to a report form, while
' grid row and selection events keep the household count and money totals current.
Imports ZalvaNor
Imports XP_Style_Control_Library
Imports App_Class_Library
Imports CrystalDecisions.Shared
Public Class frmFee_Collect
    ''' <summary>
    ''' Holds the joined fee rows used by refresh, the combo filters and both report buttons. It
    ''' stays empty until a community is chosen.
    ''' </summary>
    Private adGrd As New ADO_Dot_Net(Variable.ApCls.ConnectString)
    Private Sub frmFee_Collect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Integer
            ' Null charge flags become '0' first, so the unpaid choice (item code 0) and the
            ' paid/unpaid text rewrite in refresh both treat them as unpaid.
            Variable.AdoNet.CommandTo("update feesumtable set ischarged='0' where ischarged is null")
            With cboXiaoQu
                .DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
                .DataToItem(Variable.CurrentXiaoQuCode, Nothing, True)
                ' Users whose PPD is below 3 cannot change community, because the box is disabled
                ' after being set to the current community.
                If Variable.UserInfo.PPD < 3 Then
                    Variable.Tip.Tip(1, 5) = "由于您的权限不足，系统已经锁定小区栏！" : .Enabled = False
                End If
            End With
            With cboFeeType
                .DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from feeitem order by code")
            End With
            With cboGather
                .Clear()
                ' Item codes 0 and 1 are compared directly with f.ischarged in refresh and in
                ' cboGather's handler, so they must equal the stored flag values.
                .NewItem("未缴费用", 0, " ", "", True)
                .NewItem("已缴费用", 1, " ", "", True)
            End With
            With cboYear
                .Clear()
                ' Only years 2000 to 2100 are listed. A year typed outside this list makes refresh
                ' stop with a tip.
                For i = 2000 To 2100 Step 1
                    .NewItem(i, i, , , True)
                Next
                .Caption(0) = Format(Now, "yyyy")
            End With
            With cboMonth
                .Clear()
                For i = 1 To 12 Step 1
                    ' Months are two-digit text (01 to 12) because cboMonth.Text is matched as
                    ' text against f.[month].
                    .NewItem(Variable.Fun.Format(i, "00"), Variable.Fun.Format(i, "00"), , , True)
                Next
            End With
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "加载页面时发生错误！"
            Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub
    Private Sub frmFee_Collect_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Variable.FCL.UnLoad(Me)
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        Try
            ' Rows = 1 keeps only the header row, so the previous community's rows disappear at
            ' once.
            cboZhuang.Clear() : cboDanYuan.Clear() : grd.Rows = 1
            If cboXiaoQu.SelectedIndex >= 0 Then
                With cboZhuang
                    .DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData & "", "'", "''") & "' order by code")
                End With
                System.Windows.Forms.Application.DoEvents()
                ' The query is not limited to the chosen community. It pulls every fee row with a
                ' nonzero amount, sorted by building, cell, floor, room, year, month, code and
                ' charge flag. The community limit comes from the filter built in
                ' cmdRefresh_Click, and this room ordering is what lets grd_RowsChanged count
                ' households.
                adGrd.DataTableTo("select f.[year],f.[month],QC.roomcode,QC.name,f.caption,f.fee," & _
                        "       f.ischarged as Charged," & _
                        "       f.receiptno,f.ownercode,f.code,f.xiaoqucode,QC.Building," & _
                        "       QC.BuildingCode,QC.cell,QC.cellcode,QC.floorcode,f.ischarged," & _
                        "       f.lastreading,f.thisreading,f.amount,f.feerate from feesumtable as f,Query_CommunityInfo as QC where f.ownercode=QC.id and ccur(f.fee)<>0 order by QC.buildingcode,QC.cellcode,QC.floorcode,QC.roomcode,f.[year],f.[month],f.code,f.ischarged")
                ' With norrefreshgrd false, cmdRefresh_Click only applies the filter to adGrd and
                ' skips binding the grid. The flag goes back to true so a real click binds again.
                norrefreshgrd = False : Call cmdRefresh_Click(cmdRefresh, New System.EventArgs) : norrefreshgrd = True
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        Try
            grd.Rows = 1
            If cboZhuang.SelectedIndex >= 0 Then
                With cboDanYuan
                    .DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData & "", "'", "''") & "' and zhuang='" & Replace(cboZhuang.ItemData & "", "'", "''") & "' order by code")
                End With
                ' Narrows adGrd to the chosen building while the grid stays cleared until the next
                ' refresh.
                adGrd.FilterDataTable("QC.buildingcode='" & cboZhuang.ItemData & "'", False)
            ElseIf cboZhuang.Text <> "" Then
                cboDanYuan.Clear()
            Else
                cboDanYuan.Clear()
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' When false, cmdRefresh_Click sets the filter but leaves the grid untouched. Only
    ''' cboXiaoQu_SelectedChanged turns it off, and only for the length of one call.
    ''' </summary>
    Private norrefreshgrd As Boolean = True
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            Dim sWhere As String
            Application.DoEvents()
            ' The join condition is always the first term, so each later WhereLink call appends to
            ' a clause that already links fee rows to rooms.
            sWhere = "f.ownercode=QC.id"
            ' Without a community the refresh stops and the building and unit boxes are blanked,
            ' since their values depend on the community.
            If cboXiaoQu.SelectedIndex < 0 Then
                Variable.Tip.Tip(1, 5) = "小区选择不正确！"
                ActiveX_Property.Texts("", cboZhuang, cboDanYuan)
                Focusing(cboXiaoQu)
                Exit Sub
            Else
                sWhere = Variable.AdoNet.WhereLink(sWhere, "f.xiaoqucode", cboXiaoQu.ItemData, 1)
            End If
            ' Each optional filter follows the same rule. A selected item adds a condition, an
            ' empty box adds none, and text matching no item stops the refresh with a tip and
            ' focus on that box. For example, a selected year, a blank month and a hand-typed fee
            ' type give only the fee item tip.
            If cboYear.SelectedIndex >= 0 Then
                sWhere = Variable.AdoNet.WhereLink(sWhere, "[year]", cboYear.Text, ADO_Dot_Net.QueryTypeEnum.Exactness)
            ElseIf cboYear.Text <> "" Then
                Variable.Tip.Tip(1, 5) = "您必须正确设置年度！" : Focusing(cboYear) : Exit Sub
            End If
            If cboMonth.SelectedIndex >= 0 Then
                sWhere = Variable.AdoNet.WhereLink(sWhere, "[month]", cboMonth.Text, ADO_Dot_Net.QueryTypeEnum.Exactness)
            ElseIf cboMonth.Text <> "" Then
                Variable.Tip.Tip(1, 5) = "您必须正确设置月份！" : Focusing(cboMonth) : Exit Sub
            End If
            If cboZhuang.SelectedIndex >= 0 Then
                sWhere = Variable.AdoNet.WhereLink(sWhere, "QC.buildingcode", cboZhuang.ItemData, 1)
            ElseIf cboZhuang.Text <> "" Then
                Variable.Tip.Tip(1, 5) = "幢号设置不正确！" : grd.Rows = 1 : Focusing(cboZhuang) : Exit Sub
            End If
            If cboDanYuan.SelectedIndex >= 0 Then
                sWhere = Variable.AdoNet.WhereLink(sWhere, "QC.cellcode", cboDanYuan.ItemData, 1)
            ElseIf cboDanYuan.Text <> "" Then
                Variable.Tip.Tip(1, 5) = "单元号设置不正确！" : grd.Rows = 1 : Focusing(cboDanYuan) : Exit Sub
            End If
            If cboFeeType.SelectedIndex >= 0 Then
                sWhere = Variable.AdoNet.WhereLink(sWhere, "f.code", cboFeeType.ItemData, 1)
            ElseIf Trim(cboFeeType.Text) <> "" Then
                Variable.Tip.Tip(1, 5) = "费用项目设置不正确！" : grd.Rows = 1 : Focusing(cboFeeType) : Exit Sub
            End If
            If cboGather.SelectedIndex >= 0 Then
                sWhere = Variable.AdoNet.WhereLink(sWhere, "f.ischarged", cboGather.ItemData, 1)
            ElseIf cboGather.Text <> "" Then
                Variable.Tip.Tip(1, 5) = "缴费状况设置不正确！" : grd.Rows = 1 : Focusing(cboGather) : Exit Sub
            End If
            ' The filter is applied to adGrd even when the grid is not rebound afterwards.
            adGrd.Filter(True) = sWhere
            If norrefreshgrd Then
                With grd
                    .DataSource(False, True, False, False) = adGrd.DataTable
                    Try
                        .ReDraw = False
                        ' Row 0 is the header, so data rows start at 1. Redraw is off during the
                        ' loop and is turned back on in Finally even if a cell update fails. Such
                        ' failures are swallowed, so the refresh still counts as done.
                        For i As Integer = 1 To .Rows - 1 Step 1
                            Application.DoEvents()
                            ' Val turns the stored flag into a number. "1" shows 已缴费, while "0",
                            ' empty text or any other value shows 未缴费.
                            If Val(.CellText(i, .ToCol("缴费状况"))) = 1 Then
                                .CellText(i, .ToCol("缴费状况")) = "已缴费"
                            Else
                                .CellText(i, .ToCol("缴费状况")) = "未缴费"
                            End If
                        Next
                    Catch ex As Exception
                    Finally
                        .ReDraw = True
                    End Try
                End With
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "刷新数据时发生错误！" : Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub
    Private Sub cboDanYuan_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDanYuan.SelectedChanged
        Try
            grd.Rows = 1
            If cboDanYuan.SelectedIndex >= 0 Then
                ' Narrows adGrd to the chosen unit. An unmatched unit text only gives a tip and
                ' leaves adGrd as it was.
                adGrd.FilterDataTable("QC.cellcode='" & cboDanYuan.ItemData & "'", False)
            ElseIf cboDanYuan.Text <> "" Then
                Variable.Tip.Tip(0, 5) = "设置的单元栏不正确！" : Focusing(cboDanYuan)
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
    Private Sub cboYear_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedChanged
        Try
            grd.Rows = 1
            If cboYear.SelectedIndex < 0 Then
                Variable.Tip.Tip(0, 5) = "年度错误！"
                ' An unknown year is replaced by the current year rather than left as typed, so
                ' the box is back on a listed value after the tip.
                cboYear.Text = Format(Now, "yyyy")
                Focusing(cboYear) : Exit Sub
            Else
                adGrd.FilterDataTable("[year]='" & cboYear.Text & "'", False)
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = ex.Message : Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cboMonth_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedChanged
        Try
            grd.Rows = 1
            If cboMonth.Text = "" Then
                ' A blank month matches every month through like '%', which undoes an earlier
                ' month filter.
                adGrd.FilterDataTable("[month] like '%'", False)
            ElseIf cboMonth.SelectedIndex < 0 Then
                Variable.Tip.Tip(0, 5) = "设置的月份错误！" : Focusing(cboMonth)
            Else
                adGrd.FilterDataTable("[month]='" & cboMonth.Text & "'", False)
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = ex.Message : Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cboFeeType_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeType.SelectedChanged
        Try
            grd.Rows = 1
            ' A blank fee type likewise matches every fee code through like '%'.
            If cboFeeType.Text = "" Then
                adGrd.FilterDataTable("f.code like '%'", False)
            ElseIf cboFeeType.SelectedIndex < 0 Then
                Variable.Tip.Tip(1, 5) = "设置的费用项目错误！请您正确设置..."
                Focusing(cboFeeType)
            Else
                adGrd.FilterDataTable("f.code='" & cboFeeType.ItemData & "'", False)
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "设置的费用类型错误！" : Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub
    Private Sub cboGather_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGather.SelectedChanged
        Try
            grd.Rows = 1
            ' A selected status filters on its item code, a blank box matches all flags, and any
            ' other text stops with a tip.
            If cboGather.SelectedIndex >= 0 Then
                adGrd.FilterDataTable("f.ischarged='" & cboGather.ItemData & "'", False)
            ElseIf cboGather.Text = "" Then
                adGrd.FilterDataTable("f.ischarged like '%'", False)
            Else
                Variable.Tip.Tip(0, 5) = "设置的缴费状况错误!" : Focusing(cboGather) : Exit Sub
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = ex.Message : Variable.Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Print and preview are enabled only when at least one data row exists besides the header.
        ActiveX_Property.Enableds(RowCounts > 1, cmdPrint, cmdPRV)
        Dim sTmp As String = "", jishu As Integer
        ' Households are counted by how often the 房号 text changes from one row to the next, which
        ' relies on the query's room ordering. For rooms 101, 101, 102, 101 the count is 3. With
        ' no data rows the loop does not run and the count stays 0.
        For i As Integer = 1 To RowCounts - 1
            If sTmp <> grd.CellText(i, grd.ToCol("房号")) Then
                sTmp = grd.CellText(i, grd.ToCol("房号"))
                jishu = jishu + 1
            End If
        Next
        ' The footnote combines that household count with the 金额 column sum, formatted by
        ' Variable.Fun.Money to cents.
        grd.FootNote = ("户数：" & jishu & "(户)   金额合计：" & _
            Variable.Fun.Money(grd.SumValue(grd.ToCol("金额"), 1, 1), Functions.MoneyDisposeEnum.格式化为财务分) & "(元)")
    End Sub

    Private Sub cmdPRV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPRV.Click
        Try
            Dim rpt As cptFeeItem_Collect, fmd As frmPrintView
            Try
                ' The form is disabled while the report is prepared. The outer Finally re-enables
                ' it whether or not the inner block failed.
                Me.Enabled = False
                rpt = New cptFeeItem_Collect
                ' With no month selected, the title is the community text plus a monthly summary
                ' heading. Otherwise it names the month, e.g. the community text followed by
                ' "03月份费用汇总报表".
                If cboMonth.SelectedIndex < 0 Then
                    DirectCast(rpt.Section1.ReportObjects("Text13"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboXiaoQu.Text & " " & "费用汇总月报表"
                Else
                    DirectCast(rpt.Section1.ReportObjects("Text13"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboXiaoQu.Text & " " & cboMonth.Text & "月份费用汇总报表"
                End If
                DirectCast(rpt.Section4.ReportObjects("Text12"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Variable.ApCls.Clientele
                ' The fee type label reads 全部 when no fee item is selected, matching refresh,
                ' which then adds no fee code condition.
                If cboFeeType.SelectedIndex < 0 Then
                    DirectCast(rpt.Section1.ReportObjects("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "全部"
                Else
                    DirectCast(rpt.Section1.ReportObjects("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboFeeType.Text
                End If
                ' The report form receives adGrd.DataTable, the same table the grid is bound to,
                ' so report rows follow the last refresh filter.
                fmd = New frmPrintView(CType(rpt, Object), adGrd.DataTable)
                fmd.Caption = Me.Text : Variable.FCL.Show(fmd, False)
                Me.Enabled = True
            Catch ex As Exception
                Variable.Tip.Tip(1, 5) = ex.Message : Variable.Err.Disposal(ex, False, "")
            End Try
        Finally
            Me.Enabled = True
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim rpt As cptFeeItem_Collect, fmd As frmPrintView
            Try
                Me.Enabled = False
                rpt = New cptFeeItem_Collect
                If cboMonth.SelectedIndex < 0 Then
                    DirectCast(rpt.Section1.ReportObjects("Text13"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboXiaoQu.Text & " " & "费用汇总月报表"
                Else
                    DirectCast(rpt.Section1.ReportObjects("Text13"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboXiaoQu.Text & " " & cboMonth.Text & "月份费用汇总报表"
                End If
                DirectCast(rpt.Section4.ReportObjects("Text12"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Variable.ApCls.Clientele
                If cboFeeType.SelectedIndex < 0 Then
                    DirectCast(rpt.Section1.ReportObjects("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "全部"
                Else
                    DirectCast(rpt.Section1.ReportObjects("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboFeeType.Text
                End If
                ' Paper is fixed to A4 before printing; the preview path does not set it.
                rpt.PrintOptions.PaperSize = PaperSize.PaperA4
                fmd = New frmPrintView(CType(rpt, Object), adGrd.DataTable) : fmd.Print()
                ' Both the print form and the report are disposed right after printing, since
                ' neither is shown.
                fmd.Dispose()
                rpt.Dispose()
                ' After printing, both report buttons stay disabled until grd_RowsChanged enables
                ' them again.
                Me.Enabled = True : ActiveX_Property.Enableds(False, cmdPrint, cmdPRV)
            Catch ex As Exception
                Variable.Tip.Tip(1, 6) = ex.Message : Variable.Err.Disposal(ex, False, "")
            End Try
        Finally
            Me.Enabled = True
        End Try
    End Sub
    Private Sub grd_SelChanged(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer) Handles grd.SelChanged
        ' A selection within one row is ignored, so the subtotal tip updates only when the
        ' selection spans more than one row.
        If Row = RowSel Then Exit Sub
        Variable.Tip.Tip(0, 0) = "金额小计：" & Variable.Fun.Money(grd.SumValue(grd.ToCol("金额"), 1, 2), Functions.MoneyDisposeEnum.格式化为财务分) & "(元)"
    End Sub
End Class
