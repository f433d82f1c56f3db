' Lets the user enter, owner by owner, a manual shared (公摊) fee for one fee item of type '04', for
' a chosen area, year and month. Load fills the combos, and the area, building (cboZhuang) and
' unit (cboDanYuan) lists cascade. Every filter change ends in cmdRefresh_Click, which lists
' matching owners in grd and overlays each owner's saved fee and charged flag from feesumtable.
' Row changes copy the current owner into the edit boxes and lock rows already charged. The Enter
' keys walk through ID, room, fee and Save, and saving replaces the owner's uncharged record
' inside a transaction.
Option Strict Off
Imports ZalvaNor.ActiveX_Property

Public Class frmFeeGongTan_Other
    ''' <summary>
    ''' The key includes UserInfo.UID, so each user keeps their own last fee item; it is read on
    ''' load and written whenever cboFeeItem changes.
    ''' </summary>
    Dim apGT As New App_Class_Library.AppConfig(UserInfo.UID & "手工方式费用公摊费用项目")
    Dim ad As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; appending "" turns Nothing into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(value & "", "'", "''")
    End Function

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmFeeGongTan_Other_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub frmFeeGongTan_Other_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '加载费用项目
            Me.cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * From FeeItem where type='04' order by code")
            ' Preselects the fee item last stored in apGT for this user.
            Me.cboFeeItem.DataToItem(apGT.Parameter(""), Nothing, True)
            Me.cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("Select * From xiaoqu_infotable Order By code")
            Me.cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            '加载年份月份信息
            Dim a As Integer
            For a = 2000 To 2100
                Me.cboYear.NewItem(a, a, "", "", True)
            Next
            For a = 1 To 12
                Me.cboMonth.NewItem(fun.Format(a, "00"), a, "", "", True)
            Next
            Me.cboYear.Text = Format(Now, "yyyy")
            Me.cboMonth.Text = Format(Now, "MM")
            ' Below permission level 3 the area combo is disabled, so only the preselected current
            ' area can be used.
            If (UserInfo.PPD < 3) Then
                Tip.Tip(1, 0) = "由于您的权限不足，系统已经锁定设置(小区)、(公摊方式)栏！"
                Enableds(False, Me.cboXiaoQu)
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = "启动页面时发生错误！" & ex.Message
            Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' Units depend on both area and building, so they are cleared here and reloaded only after
        ' a building is chosen.
        Me.cboDanYuan.Clear()
        If Me.cboXiaoQu.SelectedIndex < 0 Then
            Me.cboZhuang.Clear()
        Else
            Me.cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "' order by code")
        End If
        ' Refreshes after the lists are rebuilt so the grid matches the new area.
        cmdRefresh_Click(Me, New EventArgs)
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            Dim rRow As Integer
            Dim sWhere As String
            Dim sWhere_FeeSumTable As String
            Dim i As Integer
            Dim iRow As Integer
            ' Area and fee item are required; without either the grid is cut back to its header
            ' row (Rows = 1) and nothing is queried, while a missing year or month just falls back
            ' to the current one.
            If Me.cboXiaoQu.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确选择小区!"
                grd.Rows = 1
                Me.cboXiaoQu.Focus()
                Exit Sub
            End If
            If Me.cboFeeItem.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "请正确设置费用项目!"
                grd.Rows = 1
                Exit Sub
            End If
            If Me.cboYear.SelectedIndex < 0 Then
                Me.cboYear.Text = Format(Now, "yyyy")
            End If
            If Me.cboMonth.SelectedIndex < 0 Then
                Me.cboMonth.Text = Format(Now, "MM")
            End If
            ' Two filters are built: sWhere for the owner table (area, building, unit) and
            ' sWhere_FeeSumTable for fee records (area, year, month, fee item).
            sWhere = "xiaoqucode='" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "'"
            sWhere_FeeSumTable = "xiaoqucode='" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "'"
            sWhere = AdoNet.WhereLink(sWhere, "zuanghao", Me.cboZhuang.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            sWhere = AdoNet.WhereLink(sWhere, "danyuanhao", Me.cboDanYuan.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            sWhere_FeeSumTable = AdoNet.WhereLink(sWhere_FeeSumTable, "[year]", Me.cboYear.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            sWhere_FeeSumTable = AdoNet.WhereLink(sWhere_FeeSumTable, "[month]", Me.cboMonth.Text, ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            sWhere_FeeSumTable = AdoNet.WhereLink(sWhere_FeeSumTable, "code", Me.cboFeeItem.ItemData(-1), ZalvaNor.ADO_Dot_Net.QueryTypeEnum.Exactness)
            Me.grd.ReDraw = False
            ' Remembers the selected row so it can be restored after reloading, but only if it
            ' still exists: with rRow = 5 and four owners returned (Rows = 5), 4 >= 5 fails and
            ' the row is left as the grid sets it.
            rRow = Me.grd.Row
            ad.DataTableTo("select id,code,name from xiaoqu_yezhuinfo where " & sWhere & " order by zuanghao,danyuanhao,floor,code")
            Me.grd.DataSource(False, True, False, False) = ad.DataTable
            ' The fee lookup is skipped when no owners match.
            If ad.Counts("") > 0 Then
                AdoNet.DataTableTo("select fee,ischarged,ownercode from feesumtable where " & sWhere_FeeSumTable)
                ' Row 0 is the header, so data rows run from 1 to Rows - 1; owners with no
                ' feesumtable record keep blank fee and charged cells.
                For i = 1 To Me.grd.Rows - 1
                    iRow = AdoNet.SelectRow("ownercode", Me.grd.CellText(i, Me.grd.ToCol("OwnerCode")))
                    If iRow < 0 Then Continue For
                    Me.grd.CellText(i, Me.grd.ToCol("公摊费用")) = AdoNet.RowItem(iRow, "fee")
                    Me.grd.CellText(i, Me.grd.ToCol("IsCharged")) = AdoNet.RowItem(iRow, "ischarged")
                Next
                If Me.grd.Rows - 1 >= rRow Then Me.grd.Row = rRow
                ' Save and the edit boxes are enabled only when at least one owner is listed and
                ' the current row is not yet charged.
                Enableds((Me.grd.Rows > 1 AndAlso Not fun.Bool(Me.grd.CellText(-1, Me.grd.ToCol("ischarged")))), Me.cmdSave, Me.txtID, Me.txtFangCode, Me.txtFee)
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新时发生错误！"
            Err.Disposal(ex, True, "")
        Finally
            ' Runs on every path, including the early Exit Sub branches, so the grid is never left
            ' with drawing switched off.
            Me.grd.ReDraw = True
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Only the 返回 button is handled; it closes the form like cmdReturn.
        Select Case e.Button.Text
            Case "返回"
                Me.Close()
        End Select
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        If Me.cboZhuang.SelectedIndex < 0 Then
            Me.cboDanYuan.Clear()
        Else
            ' Units are filtered by both the selected area and the selected building.
            Me.cboDanYuan.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "' and zhuang='" & SqlText(Me.cboZhuang.ItemData(-1)) & "' order by code")
        End If
        cmdRefresh_Click(Me, New EventArgs)
    End Sub

    Private Sub cboDanYuan_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDanYuan.SelectedChanged
        cmdRefresh_Click(Me, New EventArgs)
    End Sub

    Private Sub cboFeeItem_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        ' Saves the choice so the same fee item is preselected next time this user opens the form.
        apGT.Parameter("") = Me.cboFeeItem.ItemData(-1)
        cmdRefresh_Click(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' RowCounts includes the header row, so 1 means no owners; the edit boxes are then disabled
    ''' and emptied.
    ''' </summary>
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Enableds(RowCounts > 1, Me.cmdSave, Me.txtID, Me.txtFangCode, Me.txtFee)
        If RowCounts <= 1 Then
            Texts("", Me.txtID, Me.txtFangCode, Me.txtFee)
        End If
    End Sub

    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        Try
            With Me.grd
                ' Copies the owner code, room number and current fee of the selected row into the
                ' edit boxes.
                Me.txtID.Text = .CellText(-1, .ToCol("ownercode"))
                Me.txtFangCode.Text = .CellText(-1, .ToCol("房号"))
                Me.txtFee.Text = .CellText(-1, .ToCol("公摊费用"))
            End With
            Enableds(True, Me.cmdSave)
            ' Rows already charged are locked so their fee cannot be changed here; otherwise
            ' editing is unlocked and the tip is cleared.
            If fun.Bool(Me.grd.CellText(-1, Me.grd.ToCol("ischarged"))) Then
                Enableds(False, Me.txtID, Me.txtFangCode, Me.txtFee, Me.cmdSave)
                Tip.Tip(0, 3) = "该业主的公摊费用已经收过费，不能重复公摊收费！"
            Else
                Enableds(True, Me.txtID, Me.txtFangCode, Me.txtFee, Me.cmdSave)
                Tip.Tip(0, 0) = ""
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            ' Any failure reading the row leaves Save disabled.
            Enableds(False, Me.cmdSave)
        End Try
    End Sub

    Private Sub cboMonth_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedChanged
        cmdRefresh_Click(Me, New EventArgs)
    End Sub

    ''' <summary>
    ''' Enter in the ID box: if it is empty, focus moves to the room box. Otherwise the owner code
    ''' is looked up in the grid. If it is not found, the box is cleared and focus moves to the room
    ''' box. If it is on the current row, focus goes to the fee. If it is on another row, that row
    ''' is selected, which refills the boxes through grd_RowChanged, and focus stays, so a second
    ''' Enter reaches the fee.
    ''' </summary>
    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Me.txtID.Text = Trim(Me.txtID.Text)
        If Me.txtID.Text = "" Then
            e.Handled = True
            Focusing(txtFangCode, 0)
            Exit Sub
        End If
        e.Handled = True
        Dim ir As Integer
        ir = Me.grd.SelectRow(Me.grd.ToCol("ownercode"), Me.txtID.Text)
        If ir < 0 Then
            Me.txtID.Text = ""
            Focusing(txtFangCode, 0)
        Else
            If Me.grd.Row = ir Then
                Focusing(txtFee, 0)
            Else
                Me.grd.Row = ir
                Focusing(Me.txtID, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as txtID_KeyDown but matches the 房号 column; on an empty or unknown value, focus
    ''' falls back to the ID box.
    ''' </summary>
    Private Sub txtFangCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFangCode.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Me.txtFangCode.Text = Trim(Me.txtFangCode.Text)
        If Me.txtFangCode.Text = "" Then
            e.Handled = True
            Focusing(txtID, 0)
            Exit Sub
        End If
        e.Handled = True
        Dim ir As Integer
        ir = Me.grd.SelectRow(Me.grd.ToCol("房号"), Me.txtFangCode.Text)
        If ir < 0 Then
            Me.txtFangCode.Text = ""
            Focusing(txtID, 0)
        Else
            If Me.grd.Row = ir Then
                Focusing(txtFee, 0)
            Else
                Me.grd.Row = ir
                Focusing(Me.txtFangCode, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A blank or negative fee needs confirmation, with No as the default button; answering No
    ''' reselects the fee for correction.
    ''' </summary>
    Private Sub txtFee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFee.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.Handled = True
        If Trim(Me.txtFee.Text) = "" Then
            If MsgBox("您确定设置" & Me.grd.CellText(-1, Me.grd.ToCol("姓名")) & "(" & Me.grd.CellText(-1, Me.grd.ToCol("房号")) & ")的公摊费用为0吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Me.txtFee.Focus()
                Me.txtFee.SelectAll()
                Exit Sub
            End If
        ElseIf Val(Me.txtFee.Text) < 0 Then
            If MsgBox("您确定设置" & Me.grd.CellText(-1, Me.grd.ToCol("姓名")) & "(" & Me.grd.CellText(-1, Me.grd.ToCol("房号")) & ")的公摊费用为负数(<0)吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Me.txtFee.Focus()
                Me.txtFee.SelectAll()
                Exit Sub
            End If
        End If
        ' If the text already equals its rounded money form (厘位四舍五入), focus moves to Save;
        ' otherwise the box shows the rounded value, selected, so a second Enter confirms it.
        If Me.txtFee.Text = fun.Money(Me.txtFee.Text, ZalvaNor.Functions.MoneyDisposeEnum.厘位四舍五入) Then
            Focusing(Me.cmdSave, 0)
        Else
            Me.txtFee.Text = fun.Money(Me.txtFee.Text, ZalvaNor.Functions.MoneyDisposeEnum.厘位四舍五入)
            Me.txtFee.SelectAll()
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Declining leaves everything unsaved and focus on Save.
        If MsgBox("您确定要保存" & Me.grd.CellText(-1, Me.grd.ToCol("姓名")) & "(" & Me.grd.CellText(-1, Me.grd.ToCol("房号")) & ")的公摊费用(" & Me.txtFee.Text & ")吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
            Focusing(Me.cmdSave, 0)
            Exit Sub
        End If
        Try
            Tip.Tip(0, 0) = "保存数据中..."
            ' Delete and insert share one transaction, so a failed insert does not lose the old
            ' record.
            AdoNet.BeginTrans()
            ' Removes only records whose ischarged is not '1' or is null, so a charged record is
            ' never deleted from this form.
            AdoNet.ExecuteTrans("Delete From feesumtable where ownercode='" & SqlText(grd.CellText(-1, grd.ToCol("ownercode"))) & "' and code='" & SqlText(Me.cboFeeItem.ItemData(-1)) & "' and xiaoqucode='" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "' and [year]='" & SqlText(Me.cboYear.Text) & "' and [month]='" & SqlText(Me.cboMonth.Text) & "' and (ischarged<>'1' or ischarged is null)")
            ' The fee item's caption is stored with its code, and each new record starts with
            ' ischarged '0'.
            AdoNet.ExecuteTrans("insert into feesumtable (ownercode,code,caption,fee,xiaoqucode,[year],[month],ischarged) values ('" & SqlText(grd.CellText(-1, grd.ToCol("ownercode"))) & "','" & SqlText(Me.cboFeeItem.ItemData(-1)) & "','" & SqlText(Me.cboFeeItem.Text) & "','" & SqlText(Me.txtFee.Text) & "','" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "','" & SqlText(Me.cboYear.Text) & "','" & SqlText(Me.cboMonth.Text) & "','0')")
            AdoNet.CommitTrans()
            ' Updates the grid cell directly rather than refreshing, which keeps the current row
            ' and position.
            grd.CellText(-1, grd.ToCol("公摊费用")) = Me.txtFee.Text

            Tip.Tip(0, 5) = "保存数据成功！"
            ' For quick entry, moves to the next owner and the fee box; on the last row, focus
            ' goes to the room box instead.
            If grd.Row < grd.Rows - 1 Then
                grd.Row += 1
                Focusing(Me.txtFee, 0)
            Else
                Focusing(Me.txtFangCode, 0)
            End If
        Catch ex As Exception
            ' Undoes both the delete and the insert when either one, or the commit, fails.
            AdoNet.RollbackTrans()
            Tip.Tip(1, 5) = "保存" & Me.grd.CellText(-1, Me.grd.ToCol("姓名")) & "(" & Me.grd.CellText(-1, Me.grd.ToCol("房号")) & ")的公摊费用时发生错误！"
            Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal E As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        ' Enter in the grid jumps to the fee box, but only when at least one owner is listed.
        If Me.grd.Rows > 1 AndAlso E.KeyCode = Keys.Enter Then
            Focusing(txtFee, 0)
        End If
    End Sub
End Class
