' The form spreads one shared charge evenly over the owners ticked in a grid and writes each
' owner's share to FeeSumTable for a chosen fee item, estate, year and month. The estate, building
' and unit combos cascade: each selection reloads the next list and re-queries the owner grid
' through cmdRefresh_Click. The user ticks rows and runs cmdAccount_Click to fill in the per-owner
' amounts. cmdSave_Click then validates again and writes the amounts inside one transaction.
' Editing the amount or a filter disables Save and re-enables Account, so a save always follows a
' fresh calculation; apGT remembers the last fee item per user and form.
Imports App_Class_Library
Imports ZalvaNor
Imports ZalvaNor.ActiveX_Property

Public Class frmFeeGongTan
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Created in Load before cboFeeItem is filled, keyed by user ID plus form name. Any selection
    ''' event raised while the list fills therefore already has an instance to write the fee-item
    ''' code into.
    ''' </summary>
    Private apGT As AppConfig
#End Region

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' literal, e.g. O'Neil becomes
    ''' O''Neil; concatenating with "" turns Nothing into an empty string first.
    ''' </summary>
    Private Function SqlStr(ByVal Value As Object) As String
        Return Replace(Value & "", "'", "''")
    End Function

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmFeeGongTan_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Call FCL.UnLoad(Me)
    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        Call grd.SignCharSet(-1, 0, XP_Style_Control_Library.EditGrid.SelectedEnum.Selected)
    End Sub

    Private Sub cmdSelectNot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectNot.Click
        Call grd.SignCharSet(-1, 0, XP_Style_Control_Library.EditGrid.SelectedEnum.UnSelected)
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Row 0 is the header, which every loop in this form skips by starting at 1. A count of 1
        ' therefore means no owners, and the action buttons stay off.
        Call Enableds((RowCounts > 1), cmdAccount, cmdSelectAll, cmdSelectNot, cmdAccount)
    End Sub

    ''' <summary>
    ''' Works in two passes over the data rows. The first pass counts the ticked rows into ii and
    ''' sets their quantity cell to 1. The second pass writes the amount divided by ii into each
    ''' ticked row and blanks both cells on unticked rows. Example: 90 spread over 3 ticked rows
    ''' gives 30 per row, shown through Fun.Money.
    ''' </summary>
    Overridable Sub cmdAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccount.Click
        Try
            grd.FootNote = ""
            ' VerifyData may rewrite txtFee, which raises TextChangeds and turns Save off. Save is
            ' switched back on further down only after the calculation succeeds.
            If Not VerifyData() Then Exit Sub
            Tip.Tip(0, 0) = "系统正设置计算量 ..."
            Dim Currows As Integer
            Dim ii As Double = 0
            Dim FeeAmount As Double = 0
            For Currows = 1 To grd.Rows - 1
                If grd.SignSelectedState(Currows, -1) = XP_Style_Control_Library.EditGrid.SelectedEnum.Selected Then
                    grd.CellText(Currows, grd.ToCol("计算量")) = 1
                    ii += 1
                End If
            Next
            Tip.Tip(0, 0) = "系统正设置公摊费用 ..."
            ' With nothing ticked, ii is 0 and this Double division raises no exception. No row
            ' then receives the value, and the check after the loop reports the empty selection.
            FeeAmount = Val(txtFee.Text) / ii
            For Currows = 1 To grd.Rows - 1
                If grd.SignSelectedState(Currows, -1) = XP_Style_Control_Library.EditGrid.SelectedEnum.Selected Then
                    grd.CellText(Currows, grd.ToCol("费用")) = Fun.Money(FeeAmount, Functions.MoneyDisposeEnum.格式化为财务分)
                Else
                    grd.CellText(Currows, grd.ToCol("计算量")) = ""
                    grd.CellText(Currows, grd.ToCol("费用")) = ""
                End If
            Next
            If ii <= 0 Then
                Tip.Tip(0, 5) = "你没有选择需要进行公摊的业主！"
                Exit Sub
            End If
            Tip.Tip(0, 5) = "计算完毕！共有" & ii & "个物业参与了计算。"
            ' Enableds takes Boolean markers, each applying to the controls after it. Here Save is
            ' enabled and Account and the selection buttons are disabled, so the ticked set cannot
            ' change between calculating and saving.
            Enableds(True, cmdSave, False, cmdAccount, cmdSelectAll, cmdSelectNot)
            grd.FootNote = "公摊户数=" & ii & "(户)" & " 每户费用=" & Fun.Money(FeeAmount, Functions.MoneyDisposeEnum.格式化为财务分) & "(元)"
            Focusing(cmdSave, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("执行计算时发生错误！", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: fee item, estate, year, month, then amount. The first failure
    ''' shows a message, moves focus to the offending control and returns False, so later fields are
    ''' not checked until it is fixed.
    ''' </summary>
    Public Function VerifyData() As Boolean
        Try
            If cboFeeItem.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "费用项目不正确！"
                MsgBox(Tip.Tip(0, 0) & vbCrLf & vbCrLf & "您一定要选定相应的公摊费用项目！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Nothing)
                Focusing(cboFeeItem, 0)
                Return False
            ElseIf cboXiaoQu.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "小区设置不正确！"
                ' Users below AdvancedUser cannot pick an estate (it is locked at load). Without
                ' one, the page is locked instead of asking for a choice.
                If UserInfo.PPD < UserInformation.UserPopedomEnum.AdvancedUser Then
                    MsgBox(Tip.Tip(0, 0) & vbCrLf & vbCrLf & "您的权限不足,系统已经锁定当前页面！" & vbCrLf & "您需要在[小区信息设置]页面设置相应的当前小区！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Nothing)
                    Enableds(False, cmdRefresh, cmdSelectAll, cmdSelectNot, cmdSave, cmdAccount)
                    Focusing(cmdReturn, 0)
                Else
                    MsgBox(Tip.Tip(0, 0) & vbCrLf & vbCrLf & "您一定要选定相应的小区信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Nothing)
                    Focusing(cboXiaoQu, 0)
                End If
                Return False
            ElseIf cboYear.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "年度设置不正确！"
                MsgBox("您必须设置年度！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Nothing)
                Focusing(cboYear, 0)
                Return False
            ElseIf cboMonth.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "月份设置不正确！"
                MsgBox("您必须设置月份！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Nothing)
                Focusing(cboMonth, 0)
                Return False
            ElseIf Val(txtFee.Text) = 0 Then
                Tip.Tip(0, 5) = "公摊费用不正确！"
                MsgBox(Tip.Tip(0, 0) & vbCrLf & vbCrLf & "您必须输入正确公摊费用！", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, Nothing)
                Focusing(txtFee, 0)
                Return False
            Else
                ' A negative amount is accepted only after the user confirms it; it is then spread
                ' the same way as a positive one.
                If Val(txtFee.Text) < 0 Then
                    Tip.Tip(0, 5) = "公摊费用为负数！"
                    If MsgBox(Tip.Tip(0, 0) & vbCrLf & vbCrLf & "您确定要公摊负的公摊费用吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                        Focusing(txtFee, 0)
                        Return False
                    Else
                        ' Writing the Val result back normalizes the text. If the text actually
                        ' changes, TextChanged fires and disables Save.
                        txtFee.Text = Val(txtFee.Text)
                    End If
                Else
                    txtFee.Text = Val(txtFee.Text)
                End If
                Return True '如果没有问题返回True
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Any change to the amount or to a filter makes the grid's calculated shares stale. Save is
    ''' therefore switched off and Account on until the shares are recalculated.
    ''' </summary>
    Private Sub TextChangeds(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFee.TextChanged, _
                                                                                           cboXiaoQu.TextChanged, _
                                                                                           cboZhuang.TextChanged, _
                                                                                           cboDanYuan.TextChanged, _
                                                                                           cboFeeItem.TextChanged
        Call Enableds(False, cmdSave, True, cmdAccount)
    End Sub

    Private Sub frmFeeGongTan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If DesignMode Then Exit Sub
            ' Replace mode is the default; accumulate mode adds the new share to the amount
            ' already stored.
            rboTiHuan.Checked = True
            rboLeiJi.Checked = False

            ' Leaves only the header row until the first refresh fills the grid.
            grd.Rows = 1
            Texts("", txtFee)
            apGT = New AppConfig(UserInfo.UID & "费用公摊费用项目(" & Me.Name & ")")
            cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * From FeeItem where type='04' order by code") '初始化收费项目
            ' Restores the fee item saved in apGT by cboFeeItem_SelectedChanged on an earlier
            ' visit.
            cboFeeItem.DataToItem(apGT.Parameter(""), Nothing, True)
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("Select * From xiaoqu_infotable Order By code") '初始化小区信息
            cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            Dim i As Integer
            ' Year items run from 2000 to 2100 inclusive, so setting Text from the current year
            ' finds a matching item.
            For i = 2000 To 2100
                cboYear.NewItem(i, i, "", "", True)
            Next
            For i = 1 To 12
                ' Month items show two digits, e.g. "03" for 3, so the "MM" format below matches
                ' them by text.
                cboMonth.NewItem(Fun.Format(i, "00"), i, "", "", True)
            Next
            cboYear.Text = Format(Now, "yyyy")
            cboMonth.Text = Format(Now, "MM")
            ' Users below AdvancedUser keep the current estate set at load.
            If UserInfo.PPD < UserInformation.UserPopedomEnum.AdvancedUser Then
                Tip.Tip(1, 0) = "由于您的权限不足，系统已经锁定设置(小区)、(公摊方式)栏！"
                Enableds(False, cboXiaoQu)
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = "页面启动发生错误！" & ex.Message
            Err.Disposal(ex, False, "")
        End Try
    End Sub

    Private Sub cboFeeItem_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        ' ItemData(-1) is used throughout this form to read the code of the currently selected
        ' item.
        apGT.Parameter("") = cboFeeItem.ItemData(-1)
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        If cboXiaoQu.SelectedIndex < 0 Then
            cboZhuang.Clear()
        Else '设置楼幢
            ' Buildings are filtered by the selected estate code, so this list is valid only for
            ' the current estate.
            cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & SqlStr(cboXiaoQu.ItemData(-1)) & "' order by code")
        End If
        ' Each filter change re-queries the grid, which also discards any calculated shares and
        ' disables Save.
        cmdRefresh_Click(Me, New System.EventArgs)
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        If cboZhuang.SelectedIndex < 0 Then
            cboDanYuan.Clear()
        Else '设置单元
            cboDanYuan.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & SqlStr(cboXiaoQu.ItemData(-1)) & "' and zhuang='" & SqlStr(cboZhuang.ItemData(-1)) & "' order by code")
        End If
        cmdRefresh_Click(Me, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' The WHERE clause always includes the estate, even when none is selected; building and unit
    ''' are added through WhereLink as exact matches. The three tables are joined by equalities in
    ''' the WHERE clause, and each owner's rate is the state rate times the usage rate, e.g. 1.0 ×
    ''' 0.5 = 0.5.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            Dim Strings As String = "yz.xiaoqucode=" & "'" & SqlStr(cboXiaoQu.ItemData(-1)) & "'"
            Strings = AdoNet.WhereLink(Strings, "yz.zuanghao", cboZhuang.ItemData(-1), ADO_Dot_Net.QueryTypeEnum.Exactness)
            Strings = AdoNet.WhereLink(Strings, "yz.danyuanhao", cboDanYuan.ItemData(-1), ADO_Dot_Net.QueryTypeEnum.Exactness)
            Strings &= " and yz.typecode=yt.code and yz.statcode=os.code "
            grd.DataSource(False, True, False, False) = AdoNet.DataTableTo("select ID,yz.code,name," & _
                                                "os.feerate * yt.feerate as feerate " & _
                                                "from xiaoqu_yezhuinfo as yz,ownerstate as os,wuyeyongtu as yt" & _
                                                " where " & Strings & " order by xiaoqucode,zuanghao,danyuanhao,yz.code")
            ' Save is turned off after every reload so that shares computed for a previous owner
            ' list cannot be written.
            Call Enableds(grd.Rows > 1, cmdAccount, cmdSelectAll, cmdSelectNot, False, cmdSave)
        Catch ex As Exception
            Tip.Tip(1, 5) = "刷新时发生错误！"
            Call Err.Disposal(ex, True, "")
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' Buttons are told apart by their caption text, so renaming a button breaks this match.
        Select Case e.Button.Text
            Case "返回"
                Me.Close()
        End Select
    End Sub

    Private Sub cboDanYuan_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDanYuan.SelectedChanged
        cmdRefresh_Click(Me, New System.EventArgs)
    End Sub

    Private Sub grd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Enter
        Tip.Tip(0, 5) = "空格键、回车、或者单击转换选定状态！"
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal E As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        Select Case E.KeyCode
            Case Windows.Forms.Keys.Space, Windows.Forms.Keys.Enter
                Dim Row As Integer = grd.Row
                Dim RowSel As Integer = grd.RowSel
                Dim i As Integer
                ' The step follows the direction of the selection, so ranges selected upward or
                ' downward are both walked from Row to RowSel. The UnAware value is what this form
                ' passes to flip each row's tick, matching the hint shown on entering the grid.
                For i = Row To RowSel Step IIf(grd.RowSel >= grd.Row, 1, -1)
                    grd.SignCharSet(i, 0, XP_Style_Control_Library.EditGrid.SelectedEnum.UnAware)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' The save prefetches any existing records for the same item, estate, year and month from both
    ''' tables into hidden oldFee and IsCharged columns. Then, in one transaction, it deletes and
    ''' reinserts each ticked row with a non-zero share. Rows already marked as charged are skipped
    ''' and listed for the user afterwards.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Declared outside Try so the Catch block can roll back on the same connection.
        Dim Conn As New ADO_Dot_Net(ApCls.ConnectString)
        Try
            If Not VerifyData() Then Exit Sub

            Me.Enabled = False
            FCL.MousePointer = True
            Tip.Tip(0, 0) = "正在前期处理数据 ..."
            Dim AllCondition, oSql As String
            AllCondition = "Code='" & SqlStr(cboFeeItem.ItemData(-1)) & "' And XiaoQuCode='" & SqlStr(cboXiaoQu.ItemData(-1)) & "' And [Year]='" & SqlStr(cboYear.Text) & "' And [Month]='" & SqlStr(cboMonth.Text) & "'"
            ' The UNION merges the current and _Last tables into one view that is searched per
            ' owner below.
            oSql = "Select Ownercode,Fee,isCharged From FeeSumTable Where " & AllCondition & " Union Select Ownercode,Fee,isCharged From FeeSumTable_Last Where " & AllCondition
            Dim Adt As New ADO_Dot_Net(ApCls.ConnectString)
            Adt.DataTableTo(oSql)
            Dim Adv As DataView = Adt.DataTable.DefaultView
            Dim Currows As Integer
            For Currows = 1 To grd.Rows - 1
                If grd.SignSelectedState(Currows, -1) = XP_Style_Control_Library.EditGrid.SelectedEnum.Selected Then
                    ' DataView filter expressions also escape a quote by doubling it, so SqlStr
                    ' works here as well.
                    Adv.RowFilter = "Ownercode='" & SqlStr(grd.CellText(Currows, grd.ToCol("OwnerCode"))) & "'"
                    If Adv.Count > 0 Then
                        ' Only the first matching record supplies the old fee and charged flag.
                        grd.CellText(Currows, grd.ToCol("oldFee")) = Adv.Item(0).Item("fee") & ""
                        grd.CellText(Currows, grd.ToCol("IsCharged")) = Adv.Item(0).Item("ischarged") & ""
                    Else
                        grd.CellText(Currows, grd.ToCol("oldFee")) = ""
                        grd.CellText(Currows, grd.ToCol("IsCharged")) = ""
                    End If
                End If
            Next
            Dim Dysm As String = ""
            Conn.BeginTrans()
            For Currows = 1 To grd.Rows - 1
                Tip.Tip(0, 0) = "正在处理数据(" & grd.CellText(Currows, grd.ToCol("姓名")) & ") ..."
                If grd.SignSelectedState(Currows, -1) = XP_Style_Control_Library.EditGrid.SelectedEnum.Selected Then
                    ' Rows whose share is 0 are left untouched: nothing is deleted or inserted for
                    ' them.
                    If Val(grd.CellText(Currows, grd.ToCol("费用"))) <> 0 Then
                        ' A flag of 1 means the owner has already paid this item, so the stored
                        ' record is kept and the owner's name is collected for the warning.
                        If Val(grd.CellText(Currows, grd.ToCol("IsCharged"))) = 1 Then
                            Dysm = Dysm & "[" & grd.CellText(Currows, grd.ToCol("ownercode")) & grd.CellText(Currows, grd.ToCol("姓名")) & "]"
                        Else
                            ' Only uncharged records in FeeSumTable are deleted; FeeSumTable_Last
                            ' is read above but never changed here.
                            Conn.ExecuteTrans("Delete From FeeSumTable Where ownercode='" & SqlStr(grd.CellText(Currows, grd.ToCol("ownercode"))) & "' And " & AllCondition & " And (ischarged<>'1' or ischarged is null)")
                            If rboTiHuan.Checked AndAlso Not rboLeiJi.Checked Then
                                Conn.ExecuteTrans("insert into feesumtable (ownercode,code,caption,fee,xiaoqucode,[year],[month]) " & _
                                                      "Values ('" & SqlStr(grd.CellText(Currows, grd.ToCol("ownercode"))) & "'," & _
                                                                "'" & SqlStr(cboFeeItem.ItemData(-1)) & "'," & _
                                                                "'" & SqlStr(cboFeeItem.Caption) & "'," & _
                                                                "'" & SqlStr(grd.CellText(Currows, grd.ToCol("费用"))) & "'," & _
                                                                "'" & SqlStr(cboXiaoQu.ItemData(-1)) & "'," & _
                                                                "'" & SqlStr(cboYear.Text) & "'," & _
                                                                "'" & SqlStr(cboMonth.Text) & "')")
                            ElseIf Not rboTiHuan.Checked AndAlso rboLeiJi.Checked Then
                                ' Accumulate mode stores the new share plus the prefetched old
                                ' fee, e.g. 30 + 20 is written as 50.
                                Conn.ExecuteTrans("insert into feesumtable (ownercode,code,caption,fee,xiaoqucode,[year],[month]) " & _
                                                  "Values ('" & SqlStr(grd.CellText(Currows, grd.ToCol("ownercode"))) & "'," & _
                                                  "'" & SqlStr(cboFeeItem.ItemData(-1)) & "'," & _
                                                  "'" & SqlStr(cboFeeItem.Caption) & "'," & _
                                                  "'" & Fun.Money(Val(grd.CellText(Currows, grd.ToCol("费用"))) + Val(grd.CellText(Currows, grd.ToCol("oldFee"))), Functions.MoneyDisposeEnum.格式化为财务分) & "'," & _
                                                  "'" & SqlStr(cboXiaoQu.ItemData(-1)) & "'," & _
                                                  "'" & SqlStr(cboYear.Text) & "'," & _
                                                  "'" & SqlStr(cboMonth.Text) & "')")
                            End If
                            ' Marks the row as written in this transaction so the Catch block can
                            ' clear exactly these marks if the commit fails.
                            grd.CellText(Currows, grd.ToCol("IsCharged")) = "2"
                        End If
                    End If
                End If
            Next
            Conn.CommitTrans()
            Tip.Tip(0, 5) = "保存数据完毕！"
            If Trim(Dysm) <> "" Then
                MsgBox("以下业主的" & cboFeeItem.Text & "已经收过费，所以系统没有保存！" & vbCrLf & Dysm, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Nothing)
            End If
            Me.Enabled = True
            ' After a save only Return stays active; changing an input re-enables Account through
            ' TextChangeds.
            Enableds(False, cmdSelectAll, cmdSave, cmdSelectNot, cmdAccount, True, cmdReturn, cmdReturn)
            Focusing(cmdReturn, 0)
        Catch ex As Exception
            ' Nothing written in this save persists after rollback; the loop below then clears the
            ' "2" marks so the grid matches the database again.
            Conn.RollbackTrans()
            Tip.Tip(1, 5) = "保存数据时发生错误！"
            Dim i As Integer
            For i = 1 To grd.Rows - 1
                If grd.CellText(i, grd.ToCol("ischarged")) = "2" Then
                    grd.CellText(i, grd.ToCol("ischarged")) = ""
                End If
            Next
            Err.Disposal(ex, True, UserInfo.UID & UserInfo.UNM)
        Finally
            ' Runs on every path, including the early exit when validation fails, so the form is
            ' never left disabled.
            Me.Enabled = True
            FCL.MousePointer = False
        End Try
    End Sub

    Private Sub grd_SelChanged(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer) Handles grd.SelChanged
        Try
            ' The toggle button appears only while a range of more than one row is selected.
            cmdChangeSelected.Visible = (Row <> RowSel)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cmdChangeSelected_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSelected.Click
        Try
            Dim Row As Integer = grd.Row
            Dim RowSel As Integer = grd.RowSel
            Dim i As Integer
            For i = Row To RowSel Step IIf(grd.RowSel >= grd.Row, 1, -1)
                grd.SignCharSet(i, 0, XP_Style_Control_Library.EditGrid.SelectedEnum.UnAware)
            Next
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub grd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Leave
        ' Hiding is deferred to the timer so that focus can move first. Clicking cmdChangeSelected
        ' takes focus from the grid, and hiding it at once would lose the click.
        tmrGrdLeave.Enabled = True
    End Sub

    Private Sub tmrGrdLeave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrGrdLeave.Tick
        tmrGrdLeave.Enabled = False
        ' The button stays visible only if it now holds focus.
        cmdChangeSelected.Visible = (Me.ActiveControl Is cmdChangeSelected)
    End Sub

    Private Sub cmdChangeSelected_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdChangeSelected.Leave
        ' Leaving the button starts the same deferred check, so it hides once focus settles
        ' elsewhere.
        tmrGrdLeave.Enabled = True
    End Sub
End Class
