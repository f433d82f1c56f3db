''' <summary>
''' Searches the households of the current community (Variable.CurrentXiaoQuCode) by ID, name, room
''' code, door shape, building and unit, and shows the results in grd. On load, the form runs the
''' input button's handler and then fills the door-shape and building lists for the current
''' community. Choosing a building reloads the unit list with that building's units, so the unit
''' filter depends on the building filter. cmbSearch_Click combines the filters with WhereLink into
''' one WHERE clause and reloads the grid from Query_CommunityInfo.
''' </summary>
Public Class frmYeZuInfo_Search
    Inherits System.Windows.Forms.Form
#Region " Windows 窗体设计器生成的代码 "

#End Region

    Private Sub frmYeZuInfo_Search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs the same call as the input button before the two lists are filled.
        cmdInput_Click(Me, New EventArgs)

        ' Single quotes in the community code are doubled so the value stays inside the quoted SQL
        ' literal, e.g. ab'c becomes ab''c.
        cboHuXing.DataSource("Caption", "Code", " ", "", True) = Variable.AdoNet.DataTableTo("Select Caption,Code From xiaoqu_jianzhumianji Where XiaoQuCode='" & Replace(Variable.CurrentXiaoQuCode, "'", "''") & "' Order By Code")
        cboZuangDong.DataSource("Caption", "Code", " ", "", True) = Variable.AdoNet.DataTableTo("Select * From Property_ZhuangDongInfo Where xiaoqucode='" & Replace(Variable.CurrentXiaoQuCode, "'", "''") & "' Order By code")
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub cmdInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInput.Click
        ZalvaNor.ActiveX_Property.Texts("", txtNo, txtName, txtCode, cboHuXing, cboZuangDong, cboDanYuan)
    End Sub

    Private Sub frmYeZuInfo_Search_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Variable.FCL.UnLoad(Me)
    End Sub

    Private Sub cmbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearch.Click
        Try
            Variable.Tip.Tip(0, 0) = "查询中 ..."

            Dim strWhere As String = ""
            ' Val returns 0 for text that does not start with a number, so an ID of 0 or
            ' non-numeric text adds no id filter.
            If Val(txtNo.Text) > 0 Then strWhere = Variable.AdoNet.WhereLink(strWhere, "id", txtNo.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            If txtName.Text <> "" Then strWhere = Variable.AdoNet.WhereLink(strWhere, "name", txtName.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            If txtCode.Text <> "" Then strWhere = Variable.AdoNet.WhereLink(strWhere, "roomcode", txtCode.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)

            ' With an item selected, the filter uses ItemData(-1); otherwise the typed text is
            ' passed to WhereLink, even when it is empty.
            If cboHuXing.SelectedIndex >= 0 Then
                strWhere = Variable.AdoNet.WhereLink(strWhere, "DoorShapeCode", CStr(cboHuXing.ItemData(-1)), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            Else
                strWhere = Variable.AdoNet.WhereLink(strWhere, "DoorShapeCode", cboHuXing.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            End If

            If cboZuangDong.SelectedIndex >= 0 Then
                strWhere = Variable.AdoNet.WhereLink(strWhere, "BuildingCode", CStr(cboZuangDong.ItemData(-1)), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            Else
                strWhere = Variable.AdoNet.WhereLink(strWhere, "BuildingCode", cboZuangDong.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            End If

            If cboDanYuan.SelectedIndex >= 0 Then
                strWhere = Variable.AdoNet.WhereLink(strWhere, "cellcode", CStr(cboDanYuan.ItemData(-1)), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            Else
                strWhere = Variable.AdoNet.WhereLink(strWhere, "cellcode", cboDanYuan.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Matching)
            End If

            ' The community filter is added last and is the only one that uses Exactness rather
            ' than Matching.
            strWhere = Variable.AdoNet.WhereLink(strWhere, "CommunityCode", Variable.CurrentXiaoQuCode, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)

            ' The prefix is added only when some filter produced text, so an empty result runs the
            ' query without a WHERE clause.
            If strWhere <> "" Then strWhere = "Where " & strWhere

            grd.DataSource(False, True, False, False) = Variable.AdoNet.DataTableTo("Select ID,RoomCode,name,DoorShape,Acreage,Cell,floor, " & _
                                                      "      BeInDay,State,Type,Building From Query_CommunityInfo " & strWhere & _
                                                      " Order By CommunityCode,BuildingCode,cellcode,floorcode,roomcode ")

            ' The count shown is grd.Rows minus one, so a grid with 11 rows reports 10 households.
            Variable.Tip.Tip(0, 5) = "查询完毕（共" & grd.Rows - 1 & "户）！"
        Catch ex As Exception
            ' A failure in any step, including the query, is reported both in the tip and in a
            ' message box.
            Variable.Tip.Tip(1, 5) = "查询错误！" & ex.Message
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboZuangDong_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZuangDong.SelectedChanged
        ' With no building selected, the unit combo is cleared; otherwise it is reloaded with
        ' units whose zhuang equals the building's ItemData(-1), quoted the same way as the load
        ' queries.
        If cboZuangDong.SelectedIndex < 0 Then
            cboDanYuan.Clear()
        Else
            cboDanYuan.DataSource("Caption", "Code", " ", "", True) = Variable.AdoNet.DataTableTo("Select * From Property_DanYuanInfo Where xiaoqucode='" & Replace(Variable.CurrentXiaoQuCode, "'", "''") & "' and zhuang='" & Replace(CStr(cboZuangDong.ItemData(-1)), "'", "''") & "' Order By code")
        End If
    End Sub
End Class
