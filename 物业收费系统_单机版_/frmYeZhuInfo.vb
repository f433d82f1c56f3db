''' <summary>
''' Lets the user pick a residential area, then optionally a building and a unit, and shows the
''' matching owner records in a grid that can be previewed or printed as a summary report. Choosing
''' an area loads its buildings and clears the units and grid. Choosing a building loads its units
''' and refreshes the grid, and choosing a unit also refreshes it. The refresh builds a filter from
''' the chosen values, runs one multi-table join, and stores the result in adYZ. That shared result
''' then fills the grid and is the data source for both the preview and the direct print.
''' </summary>
Public Class frmYeZhuInfo
    ''' <summary>
    ''' Holds the last query result, so the preview and print handlers report exactly the rows shown
    ''' in the grid.
    ''' </summary>
    Dim adYZ As New ZalvaNor.ADO_Dot_Net(Variable.ApCls.ConnectString)

    Private Sub frmYeZhuInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Shows the form and pumps pending messages before the area query runs, so the window
            ' paints before the load finishes.
            Me.Show()
            System.Windows.Forms.Application.DoEvents()

            cboXiaoQu.DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            ' Preselects the area whose code is stored in Variable.CurrentXiaoQuCode.
            cboXiaoQu.DataToItem(Variable.CurrentXiaoQuCode, Nothing, True)

            ' When PPD is below 3, the area combo is disabled so the user stays on the preselected
            ' area, and a tip explains the lock.
            If Variable.UserInfo.PPD < 3 Then
                cboXiaoQu.Enabled = False
                Variable.Tip.Tip(1, 5) = "由于您的权限不足，系统已经锁定小区栏！"
            End If
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "加载小区数据时发生错误！"
            Variable.Err.Disposal(ex, True, "")
        End Try
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' Doubles any single quote in the area code before embedding it in the SQL literal, so a
        ' code like A'1 becomes 'A''1'.
        cboZhuang.DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "' order by code")
        cboDanYuan.Clear()
        ' Setting Rows to 1 leaves only the header row, which empties the grid until the next
        ' refresh.
        grd.Rows = 1
        cmdRefresh.Enabled = True
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmYeZhuInfo_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Variable.FCL.UnLoad(Me)
    End Sub

    ''' <summary>
    ''' Filters by area, then building, then unit, narrowing the result at each level that has a
    ''' selection.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim Where As String
        Try
            cmdRefresh.Enabled = True
            Where = Where & " Property_ZhuangDongInfo.xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "'"
            Where = Where & " and Property_DanYuanInfo.xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "'"
            Where = Where & " And XiaoQu_JianZhuMianJi.xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "'"

            ' With no area selected, clears the dependent combos and the grid and disables
            ' refresh, because the query needs an area.
            If cboXiaoQu.SelectedIndex < 0 Then
                cboZhuang.Clear()
                cboDanYuan.Clear()
                grd.Rows = 1
                cmdRefresh.Enabled = False
                Exit Sub
            End If
            Where = Variable.AdoNet.WhereLink(Where, "XiaoQu_YeZhuInfo.xiaoqucode", cboXiaoQu.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            ' If text was typed into the building combo without matching any item, no building
            ' code exists to filter on, so the grid is emptied instead of showing the whole area.
            If cboZhuang.SelectedIndex >= 0 Then
                Where = Variable.AdoNet.WhereLink(Where, "XiaoQu_YeZhuInfo.zuanghao", cboZhuang.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            ElseIf cboZhuang.Text <> "" Then
                cboDanYuan.Clear()
                grd.Rows = 1
                cmdRefresh.Enabled = False
                Exit Sub
            End If
            ' Applies the same rule to the unit combo: filter on a matched unit, stop on unmatched
            ' typed text, and skip the filter when nothing is entered.
            If cboDanYuan.SelectedIndex >= 0 Then
                Where = Variable.AdoNet.WhereLink(Where, "XiaoQu_YeZhuInfo.danyuanhao", cboDanYuan.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            ElseIf cboDanYuan.Text <> "" Then
                grd.Rows = 1
                cmdRefresh.Enabled = False
                Exit Sub
            End If
            Dim s As String
            ' Uses inner joins, so an owner row appears only if its building, unit, floor, house
            ' type, usage type and state all match lookup rows. Building, unit, floor and house
            ' type must also match on the area code.
            s = "Select XiaoQu_YeZhuInfo.ID, XiaoQu_YeZhuInfo.Code, Property_Floor.Caption as Floor," _
             & "       XiaoQu_YeZhuInfo.Name,XiaoQu_JianZhuMianJi.Caption as huxing," _
             & "       XiaoQu_YeZhuInfo.MianJi, WuYeYongTu.Caption as type," _
             & "       OwnerState.Caption as stat, XiaoQu_YeZhuInfo.RuZhuDay," _
             & "       XiaoQu_YeZhuInfo.Tel,XiaoQu_YeZhuInfo.WorkUnit," _
             & "       Property_ZhuangDongInfo.Caption as zuang," _
             & "       Property_DanYuanInfo.Caption as danyuan,XiaoQu_YeZhuInfo.ZuangHao," _
             & "       XiaoQu_YeZhuInfo.DanYuanHao FROM  OwnerState INNER JOIN " _
             & "      (WuYeYongTu INNER JOIN (XiaoQu_JianZhuMianJi INNER JOIN " _
             & "      (Property_Floor INNER JOIN (Property_DanYuanInfo INNER JOIN " _
             & "      (Property_ZhuangDongInfo INNER JOIN XiaoQu_YeZhuInfo ON " _
             & "      (Property_ZhuangDongInfo.Code = XiaoQu_YeZhuInfo.ZuangHao) AND " _
             & "      (Property_ZhuangDongInfo.XiaoQuCode = XiaoQu_YeZhuInfo.XiaoQuCode)) ON " _
             & "      (Property_DanYuanInfo.Code = XiaoQu_YeZhuInfo.DanYuanHao) AND " _
             & "      (Property_DanYuanInfo.Zhuang = XiaoQu_YeZhuInfo.ZuangHao) AND " _
             & "      (Property_DanYuanInfo.XiaoQuCode = XiaoQu_YeZhuInfo.XiaoQuCode)) ON " _
             & "      (Property_Floor.Code = XiaoQu_YeZhuInfo.Floor) AND " _
             & "      (Property_Floor.Zhuang = XiaoQu_YeZhuInfo.ZuangHao) AND " _
             & "      (Property_Floor.XiaoQuCode = XiaoQu_YeZhuInfo.XiaoQuCode)) ON " _
             & "      (XiaoQu_JianZhuMianJi.Code = XiaoQu_YeZhuInfo.HuXing) AND " _
             & "      (XiaoQu_JianZhuMianJi.XiaoQuCode = XiaoQu_YeZhuInfo.XiaoQuCode)) ON " _
             & "      WuYeYongTu.Code = XiaoQu_YeZhuInfo.TypeCode) ON " _
             & "      OwnerState.Code = XiaoQu_YeZhuInfo.StatCode Where " & Where _
             & " ORDER BY  XiaoQu_YeZhuInfo.Code, XiaoQu_YeZhuInfo.ZuangHao,  " _
             & "        XiaoQu_YeZhuInfo.DanYuanHao, XiaoQu_YeZhuInfo.Floor"
            adYZ.DataTableTo(s)
            ' The grid's row count changes here, which triggers grd_RowsChanged to update the
            ' footnote and the print buttons.
            grd.DataSource(False, True, False, False) = adYZ.DataTable
        Catch ex As Exception
            Variable.Tip.Tip(1, 5) = "刷新数据时发生错误！"
            Variable.Err.Disposal(ex, True, "")
        End Try

    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        cboDanYuan.DataSource("caption", "code", " ", "", True) = Variable.AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & Replace(CStr(cboXiaoQu.ItemData(-1)), "'", "''") & "' and zhuang='" & Replace(CStr(cboZhuang.ItemData(-1)), "'", "''") & "' order by code")
        ' Loading a building's units also refreshes the grid, so it shows every owner in that
        ' building before any unit is chosen.
        cmdRefresh_Click(cmdRefresh, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Sets the report title from the area text and the footnote from Clientele, then opens a
    ''' preview over the grid's current DataTable.
    ''' </summary>
    Private Sub cmdPrintView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintView.Click
        Try
            Dim cpt As New cptYeZhu_Collect
            Dim to1 As CrystalDecisions.CrystalReports.Engine.TextObject
            to1 = cpt.Section1.ReportObjects.Item("txtCaption")
            to1.Text = cboXiaoQu.Text & " 业主信息档案汇总报表"
            to1 = cpt.Section4.ReportObjects.Item("txtFootNote")
            to1.Text = Variable.ApCls.Clientele
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            Variable.FCL.Show(New App_Class_Library.frmPrintView(cpt, adYZ.DataTable), False)
        Catch ex As Exception
            Variable.Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try

            Dim cpt As New cptYeZhu_Collect
            Dim to1 As CrystalDecisions.CrystalReports.Engine.TextObject
            to1 = cpt.Section1.ReportObjects.Item("txtCaption")
            to1.Text = cboXiaoQu.Text & " 业主信息档案汇总报表"

            to1 = cpt.Section4.ReportObjects.Item("txtFootNote")
            to1.Text = Variable.ApCls.Clientele
            cpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            ' Uses the preview form only as a print host. It and the report are disposed after
            ' printing, but only if printing throws no exception.
            Dim frm As New App_Class_Library.frmPrintView(cpt, adYZ.DataTable)
            frm.Print()
            frm.Dispose()
            cpt.Dispose()
        Catch ex As Exception
            Variable.Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cboDanYuan_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDanYuan.SelectedChanged
        cmdRefresh_Click(cboDanYuan, New EventArgs)
    End Sub

    ''' <summary>
    ''' RowCounts includes the header row. For example, 5 rows means 4 owners, so the buttons are
    ''' enabled and the footnote shows 4.
    ''' </summary>
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Preview and print are enabled only when at least one data row exists.
        ZalvaNor.ActiveX_Property.Enableds(RowCounts > 1, cmdPrintView, cmdPrint)
        If RowCounts > 1 Then
            grd.FootNote = "共有（" & RowCounts - 1 & "）户业主！"
        Else
            grd.FootNote = ""
        End If
    End Sub
End Class
