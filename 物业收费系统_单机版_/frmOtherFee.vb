' Records a one-off fee against a single owner of an estate for a chosen year and month, writing
' it as an uncharged row of feesumtable. Load fills the estate, year, month and fee-item lists and
' restores the last fee item used. Picking an estate loads its buildings and its owners into
' adXiaoQu. That owner table is shared by the refresh, the grid and the Enter lookups on the room
' and owner-ID boxes, and building or unit changes re-run the refresh to filter it. Add switches
' the form into entry mode, Cancel or a successful OK switch it back, and OK validates and then
' inserts inside a transaction.
Imports ZalvaNor.ActiveX_Property
Imports ZalvaNor
Imports App_Class_Library
Imports XP_Style_Control_Library


Public Class frmOtherFee
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created in Load under a key made of the user ID, the form name and "费用项目". It keeps the fee
    ''' item text, which is written on every fee-item change and read back on the next load.
    ''' </summary>
    Dim apFeeItem As AppConfig
    ' 小区的数据对象，里面包含小区的所有业主信息
    Dim adXiaoQu As New ADO_Dot_Net(ApCls.ConnectString)
#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Only a button whose text is exactly " 返回", leading space included, does anything here.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Dim Caption As String = e.Button.Text
        Select Case Caption
            Case " 返回"
                Me.Close()
        End Select
    End Sub

    Private Sub frmOtherFee_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmOtherFee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A grid with 1 row holds only its header, and grd_RowsChanged treats a count of 1 or
            ' less as empty.
            grd.Rows = 1

            ' 清空所有条件文本框信息

            Texts("", cboXiaoQu, cboZhuang, cboDanYuan, _
                 cboYear, cboMonth, txtDangHao, txtFang, _
                 txtName, cboFeeItem, txtJinE)

            apFeeItem = New AppConfig(UserInfo.UID & Me.Name & "费用项目")
            '加载小区信息
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = _
                       AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")

            ' 设置当前小区ID
            cboXiaoQu.DataToItem(CurrentXiaoQuCode)

            ' Users with PPD below 3 are kept on the current estate.
            If UserInfo.PPD < 3 Then
                Tip.Tip(1) = "由于您的权限不足，系统已经锁定设置小区栏！"
                cboXiaoQu.Enabled = False
            End If

            Dim iCounts As Integer
            ' 2000 to 2100 inclusive gives 101 year items.
            For iCounts = 2000 To 2100
                cboYear.NewItem(CStr(iCounts), CStr(iCounts), , , True)
            Next

            For iCounts = 1 To 12
                cboMonth.NewItem(Fun.Format(iCounts, "00"), CStr(iCounts), , , True)
            Next

            cboYear.Text = Format(Now(), "yyyy")
            cboMonth.Text = Format(Now(), "MM")

            ' Only fee items of type '05' or '03' are offered.
            cboFeeItem.DataSource("caption", "code", " ", "", True) = _
                  AdoNet.DataTableTo("select * From FeeItem where type='05'" _
                                     & " or  type='03' order by code")

            cboFeeItem.Text = apFeeItem.Parameter()

        Catch ex As Exception
            Tip.Tip(1, 5) = "页面启动时发生错误！"
            Err.Disposal(ex, True, UserInfo.UID & " " & UserInfo.UNM)
        End Try
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' A cleared building lets cboZhuang_SelectedChanged clear the unit, since it sees an index
        ' below 0.
        If cboXiaoQu.SelectedIndex < 0 Then
            '当小区没有选择的时候同时清空所有的户，幢，单元信息
            cboZhuang.SelectedIndex = -1
            ' 清空幢号信息
        Else
            ' 选择了小区代码以后加载户，幢，单元信息
            cboZhuang.DataSource("caption", "code", " ", "", True) = _
                                 AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "' order by code")
        End If
        ' Lets pending UI messages run before the owner query.
        Application.DoEvents()
        ' Runs in both branches and reloads the owner set that every later filter starts from,
        ' ordered by ID with quotes doubled in the estate code.
        adXiaoQu.DataTableTo("select ID,code,name,* from xiaoqu_yezhuinfo where xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "' order by ID")
        ' Applies the current building and unit choices to the freshly loaded owners and rebinds
        ' the grid.
        cmdRefresh_Click(cmdRefresh, New EventArgs)
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        If cboZhuang.SelectedIndex < 0 Then
            cboDanYuan.SelectedIndex = -1
        Else
            ' 选择了幢号代码以后加载单元
            cboDanYuan.DataSource("caption", "code", " ", "", True) = _
                                  AdoNet.DataTableTo("select * from Property_DanYuanInfo" _
                                                     & " where xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "'" _
                                                     & " and zhuang='" & Replace(cboZhuang.ItemData, "'", "''") & "'" _
                                                     & " order by code")
        End If
        ' 生成数据源

        cmdRefresh_Click(cmdRefresh, New EventArgs)
    End Sub

    Private Sub cboFeeItem_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        apFeeItem.Parameter = cboFeeItem.Text
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            ' The filters below add to the query's conditions, so start again from the estate's owners.
            adXiaoQu.ReLoad()
            ' With no building chosen the pattern '%' is used in place of a code, so no building
            ' is singled out.
            If cboZhuang.SelectedIndex >= 0 Then
                adXiaoQu.Filter = "zuanghao='" & cboZhuang.ItemData & "'"
            Else
                adXiaoQu.Filter = "zuanghao like '%'"
            End If

            If cboDanYuan.SelectedIndex >= 0 Then
                adXiaoQu.Filter = "danyuanhao='" & cboDanYuan.ItemData & "'"
            Else
                adXiaoQu.Filter = "danyuanhao like '%'"
            End If

            ' After binding, the form goes back to browse mode, with the entry group disabled and
            ' the filter group enabled.
            grd.DataSource(False, True, False, False) = adXiaoQu.DataTable

            Enableds(False, cmdOK, cmdCancel, True, cmdReturn, cmdRefresh)
            Enableds(False, GroupBox2, True, GroupBox1)
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' RowCounts includes the header, so Add is enabled only when at least one owner row
        ' exists, and an empty grid clears the entry boxes.
        Enableds(RowCounts > 1, cmdAdd)
        If RowCounts <= 1 Then
            Texts("", txtJinE, txtDangHao, txtFang, txtName)
        End If
    End Sub

    Private Sub cboDanYuan_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDanYuan.SelectedChanged
        cmdRefresh_Click(cmdRefresh, New System.EventArgs)
    End Sub

    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        ' 自动加载收费信息到对话框
        Try
            With grd
                If .Rows > 1 Then
                    ' Columns are found by their header text, so the three boxes follow the row
                    ' the user moves to.
                    txtDangHao.Text = .CellText(-1, .ToCol("档号"))
                    txtFang.Text = .CellText(-1, .ToCol("房号"))
                    txtName.Text = .CellText(-1, .ToCol("姓名"))
                End If
            End With
        Catch ex As Exception
            Tip.Tip() = ex.Message
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Enters entry mode: the grid, filters, Add, Refresh and Return are locked until OK or
            ' Cancel runs.
            Enableds(False, grd, GroupBox1, cmdAdd, cmdRefresh, cmdReturn)
            Enableds(True, cmdOK, cmdCancel, GroupBox2)
            Focusing(txtFang)
        Catch ex As Exception
            Tip.Tip() = ex.Message
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Enableds(True, grd, GroupBox1, cmdAdd, cmdRefresh, cmdReturn)
            Enableds(False, cmdOK, cmdCancel, GroupBox2)
            Focusing(grd)
        Catch ex As Exception
            Tip.Tip() = ex.Message
        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' A separate data object, so the transaction and its query do not replace the owner set
        ' held in adXiaoQu.
        Dim adExcute As New ADO_Dot_Net(ApCls.ConnectString)
        Try
            Dim sWhere As String
            Dim sSQL As String
            ' This fails when nothing is selected or the text is empty.
            If cboFeeItem.SelectedIndex < 0 OrElse Trim(cboFeeItem.Text) = "" Then
                Tip.Tip(1, 5) = "没有设置费用项目！"
                MsgBox(Tip.Tip & vbNewLine & vbNewLine _
                       & "你一定要设置【费用项目】栏！", 48)
                Focusing(cboFeeItem)
                Exit Sub
            ElseIf Val(txtJinE.Text) = 0 Then
                Tip.Tip(1, 5) = "没有设置发生的金额！"
                MsgBox(Tip.Tip & vbNewLine & vbNewLine _
                        & "你一定要设置【发生金额】栏！", 48)
                Focusing(txtJinE)
                Exit Sub
            ElseIf Trim(txtDangHao.Text) = "" OrElse AdoNet.DataTableTo("select ID from xiaoqu_yezhuinfo where ID='" & Replace(txtDangHao.Text, "'", "''") & "'").Rows.Count <= 0 Then
                Tip.Tip(1, 5) = "设置的档号不正确！"
                MsgBox(Tip.Tip & vbNewLine & vbNewLine _
                        & "一定要正确设置【档号】或者【房号】，并且按回车！", 48)
                Focusing(txtDangHao)
                Exit Sub
            ElseIf MsgBox("您确定要保存【" & txtName.Text & "】的" & txtJinE.Text & "元的(" & cboFeeItem.Text & ")吗？", vbYesNo Or vbQuestion) = vbNo Then
                Exit Sub
            End If
            ' The Finally block re-enables the form on every way out, including the Cancel return
            ' inside the transaction.
            Me.Enabled = False
            ' Matches this estate, owner, year, month and fee code among rows not yet charged, and
            ' is reused by the delete on the No branch.
            sWhere = "xiaoqucode='" & Replace(cboXiaoQu.ItemData, "'", "''") & "'" _
                    & " and ownercode='" & Replace(txtDangHao.Text, "'", "''") & "'" _
                    & " and [year]='" & Replace(cboYear.Text, "'", "''") & "'" _
                    & " and [month]='" & Replace(cboMonth.Text, "'", "''") & "'" _
                    & " and code='" & Replace(cboFeeItem.ItemData, "'", "''") & "'" _
                    & " and (ischarged<>'1' or ischarged is null)"
            adExcute.DataTableTo("select * from feesumtable where " & sWhere)
            adExcute.BeginTrans()
            ' Yes keeps the old rows and adds another, No deletes the matching uncharged rows
            ' inside the transaction first, and Cancel (the default button) rolls back and leaves.
            If adExcute.Counts > 0 Then
                Select Case MsgBox("您添加的费用项目已经存在，是否重复收费？" & vbNewLine & vbNewLine _
                                   & "是-重复收费，否-覆盖原来的，取消-不收取当前费用。", vbYesNoCancel Or vbQuestion Or vbDefaultButton3)
                    Case MsgBoxResult.Yes
                        '按默认处理
                    Case MsgBoxResult.No
                        adExcute.ExecuteTrans("Delete From feesumtable where " & sWhere)
                    Case MsgBoxResult.Cancel
                        adExcute.RollbackTrans()
                        Exit Sub
                End Select
            End If
            ' amount is the literal '1', while feerate and fee both take the entered amount text.
            ' ischarged '0' makes the new row match sWhere on a later save of the same keys.
            sSQL = "insert into feesumtable (ownercode,code,caption,amount,feerate," _
                   & "fee,                         xiaoqucode,[year],[month],ischarged" _
                   & ") Values ('" & Val(txtDangHao.Text) & "','" _
                   & Replace(cboFeeItem.ItemData, "'", "''") & "','" _
                   & Replace(cboFeeItem.Text, "'", "''") & "','1','" _
                   & Replace(txtJinE.Text, "'", "''") & "','" _
                   & Replace(txtJinE.Text, "'", "''") & "','" _
                   & Replace(cboXiaoQu.ItemData, "'", "''") & "','" _
                   & Replace(cboYear.Text, "'", "''") & "','" _
                   & Replace(cboMonth.Text, "'", "''") & "','" _
                   & "0')"
            adExcute.ExecuteTrans(sSQL)
            adExcute.CommitTrans()
            Me.Enabled = True
            Enableds(True, grd, GroupBox1, cmdAdd, cmdRefresh, cmdReturn)
            Enableds(False, cmdOK, cmdCancel, GroupBox2)
            Tip.Tip() = "保持数据成功..."
            Focusing(cmdAdd)
        Catch ex As Exception
            ' Any failure rolls back the whole transaction, including a delete done on the No
            ' branch.
            adExcute.RollbackTrans()
            Tip.Tip(1, 5) = "保存(" & txtName.Text & ")数据时发生错误！"
            Err.Disposal(ex, True, UserInfo.UID)
        Finally
            Me.Enabled = True
        End Try
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As System.Object, ByVal E As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        Try
            Select Case E.KeyCode
                ' Space or Enter on the grid acts as Add, using the owner that grd_RowChanged
                ' already copied into the boxes.
                Case Keys.Space, Keys.Enter
                    E.Handled = True
                    cmdAdd_Click(cmdAdd, New System.EventArgs)
            End Select
        Catch ex As Exception
            Tip.Tip() = ex.Message
            Err.Disposal(ex)
        End Try
    End Sub

    Private Sub txtFang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFang.KeyDown
        ' 输入户号以后查找姓名
        Try
            If e.KeyCode = Keys.Enter Then
                txtFang.Text = Trim(txtFang.Text)
                ' Starts from the whole estate again, so a filter left by an earlier lookup does
                ' not hide owners.
                adXiaoQu.ReLoad()
                If txtFang.Text = "" Then
                    e.Handled = True
                    Exit Sub
                ElseIf adXiaoQu.FilterDataTable("code='" & txtFang.Text & "'").Rows.Count <= 0 Then
                    e.Handled = True
                    Tip.Tip(1, 5) = "输入得房号不正确！"
                    Focusing(txtFang)
                ElseIf adXiaoQu.Counts = 1 Then
                    txtDangHao.Text = adXiaoQu.RowItem("ID")
                    txtName.Text = adXiaoQu.RowItem("name")
                Else
                    ' Several owners share this room number, so the grid is rebound to just them
                    ' and re-enabled (Add had disabled it), and choosing a row fills the boxes
                    ' through grd_RowChanged.
                    e.Handled = True
                    Tip.Tip(, 5) = "输入得房号有多个结果，请选择..."
                    grd.DataSource(False, True, False, False) = adXiaoQu.DataTable
                    grd.Enabled = True
                    Focusing(grd)
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub txtDangHao_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDangHao.KeyDown
        ' 根据档号查找城建id
        Try
            If e.KeyCode = Keys.Enter Then
                txtDangHao.Text = Trim(txtDangHao.Text)
                ' Resets the owner set before filtering by ID, as in the room lookup.
                adXiaoQu.ReLoad()
                If txtDangHao.Text = "" Then
                    e.Handled = True
                    Exit Sub
                ElseIf adXiaoQu.FilterDataTable("ID=" & txtDangHao.Text).Rows.Count <= 0 Then
                    Tip.Tip(, 5) = "在(" & cboXiaoQu.Text & ")小区没有档号为" & txtDangHao.Text & "的业主！"
                    e.Handled = True
                    Focusing(txtDangHao)
                Else
                    ' Room and name come from the row found by the ID filter.
                    txtFang.Text = adXiaoQu.RowItem("code")
                    txtName.Text = adXiaoQu.RowItem("name")
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub txtJinE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtJinE.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                txtJinE.Text = Trim(txtJinE.Text)
                ' Focus moves to OK only for a non-zero amount: "12.5" moves on, while "0" or
                ' "abc" stays in the box.
                If Val(txtJinE.Text) <> 0 Then
                    Focusing(cmdOK)
                End If
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub
End Class
