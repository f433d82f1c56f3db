' Lets the user pick a community, then an owner by name or by house code, and lists that owner's
' account rows in a grid, with the total of the amount column shown as the balance. A receipt for
' the grid's current row can then be previewed or printed from a Crystal report. An optional timer
' reloads the grid through adRefresh, the same connection that loaded it. The auto-refresh on/off
' state and its interval in seconds are stored per user under keys built from UserInfo.UID.
Imports XP_Style_Control_Library
Imports ZalvaNor
Imports App_Class_Library
Public Class frmYuJiaoKuanPrint
    Inherits System.Windows.Forms.Form

    '自动刷新部分代码
    Private apCHK As New AppConfig(UserInfo.UID & "预付款打印页面" & "自动刷新")
    Private apChkValue As New AppConfig(UserInfo.UID & "预付款打印页面" & "自动刷新值")
    Private adRefresh As New ADO_Dot_Net(ApCls.ConnectString)

    Private Sub frmYuJiaoKuanPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            chk.Checked = Fun.Bool(apCHK.Parameter(""))
            ' Val gives 0 for an empty or non-numeric stored value, so the interval falls back to
            ' 5 seconds.
            Dim intSB As Integer = Val(apChkValue.Parameter(""))
            If intSB <= 0 Then
                intSB = 5
            End If
            ' Setting the scroll bar here lets scb_ValueChanged derive the timer interval and the
            ' checkbox caption from it.
            scb.Value = intSB
            ' Users whose PPD is below 3 are kept on the current community.
            If UserInfo.PPD < 3 Then
                cboXiaoQu.Enabled = False
                Tip.Tip(1, 5) = "由于您的权限不足，系统锁定小区栏目！"
            End If
            ' Row 0 is the header, so one row means no data rows.
            grd.Rows = 1
        Catch eX As Exception
            Tip.Tip(1, 5) = eX.Message
            Err.Disposal(eX, True, "")
        End Try
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Dim d As Double
        ' Rows are summed from 1 to skip the header; for example, data rows of 100 and 50.5 give
        ' 150.5.
        For Row As Integer = 1 To RowCounts - 1
            d += Val(grd.CellText(Row, grd.ToCol("交款金额")))
        Next Row
        lblYuE.Text = "帐户余额：" & Fun.Money(d, ZalvaNor.Functions.MoneyDisposeEnum.格式化为财务分) & "(元)"
        ' Printing is possible only when at least one data row exists.
        cmdPrint.Enabled = RowCounts > 1
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' Loads the selected community's owners; both combos are keyed by the owner ID, so the
        ' house and name lists stay matched.
        cboFang.DataSource("code", "ID", "", "", True) = AdoNet.DataTableTo("select code,ID,name from xiaoqu_yezhuinfo where xiaoqucode='" & SqlText(cboXiaoQu.ItemData(-1)) & "' order by ID")
        ' Reuses the table just loaded by the previous line, so the two statements must stay in
        ' this order.
        cboName.DataSource("name", "ID", " ", "", True) = AdoNet.DataTable
    End Sub

    Private Sub chk_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk.CheckChanged
        Enableds(chk.Checked, Me.scb, Me.tmr)
        Visibles(chk.Checked, Me.scb)
        ' Only the on/off state is saved here; the interval is saved when the form closes.
        apCHK.Parameter("") = Fun.Bit(chk.Checked)
    End Sub

    Private Sub scb_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scb.ValueChanged
        ' The slider is in seconds and the timer in milliseconds, so a value of 5 gives 5000.
        tmr.Interval = scb.Value * 1000
        chk.Text = "自动刷新(每" & scb.Value & "秒)"
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' The timer does nothing until adRefresh reports a non-empty ReloadString.
        If adRefresh.ReloadString = "" Then
            Exit Sub
        End If
        ' The focused control is saved and restored around the grid rebind, so a refresh does not
        ' take focus away from the user.
        Dim c As Object = Me.ActiveControl
        grd.DataSource(False, True, False, False) = adRefresh.ReLoad("")
        Tip.Tip(0, 4) = Format(Now, "hh:mm:ss") & "刷新完毕！"
        Me.ActiveControl = c
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The manual refresh runs the same code as a timer tick, then recomputes whether printing
        ' is allowed.
        tmr_Tick(Me, New EventArgs)
        cmdPrint.Enabled = grd.Rows > 1
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As Object, ByVal E As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        Select Case E.KeyCode
            Case Keys.Enter, Keys.Space

                Focusing(cmdPrint, 0)
        End Select
    End Sub

    '打印收据
    Private Function PrintYuFuKuan(ByVal ReceiptNo As String, ByVal PrintView As Boolean) As Boolean
        Try
            ' An empty receipt number counts as success, so callers still disable the print
            ' button.
            If ReceiptNo = "" Then
                Return True
            End If
            ' The form stays disabled while the report is built; the Finally block re-enables it
            ' on every path.
            Me.Enabled = False

            Dim adBill As New ADO_Dot_Net(ApCls.ConnectString)
            ' The join adds the owner's house code as fangcode to the account row whose id matches
            ' the receipt number.
            adBill.DataTableTo("select yz.code as fangcode,ow.* from owner_account as ow,xiaoqu_yezhuinfo as yz where yz.ID=ow.code and ow.id='" & SqlText(ReceiptNo) & "'")
            If adBill.Counts("") <= 0 Then
                Tip.Tip(0, 5) = "没有可以打印的数据！"
                MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Exclamation)
                Return True
            End If
            Dim rptBill As New cptYuFuKuanBill
            ' The report's title and client text objects are filled from ApCls before the data is
            ' bound.
            CType(rptBill.Section3.ReportObjects("text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.ClienteleAlias & " 帐户预存收据"
            CType(rptBill.Section3.ReportObjects("text14"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.Clientele
            Dim frmPV As New frmPrintView(rptBill, adBill.DataTable)
            ' A preview is shown as a separate form that keeps the report; a direct print disposes
            ' both the form and the report at once.
            If PrintView Then
                frmPV.Text = "帐户预存收据"
                FCL.Show(frmPV, False)
            Else
                frmPV.Print()
                frmPV.Dispose()
                rptBill.Dispose()
            End If
            Return True
        Catch eX As Exception
            Tip.Tip(1, 5) = eX.Message
            MsgBox("打印收据号为" & ReceiptNo & "的交款收据时发生错误！" & vbCrLf & eX.Message, MsgBoxStyle.Critical)
            ' Returning False leaves the print button enabled so the user can try again.
            Return False
        Finally
            Me.Enabled = True
        End Try
    End Function

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' A click previews the receipt for the grid's current row, then moves focus to the name
        ' box for the next lookup.
        If PrintYuFuKuan(grd.CellText("id"), True) Then
            Enableds(False, Me.cmdPrint)
            Focusing(Me.cboName, 0)
        End If
    End Sub

    Private Sub cmdPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Space
                ' Enter or Space on the button takes the id from the current row (-1) and goes
                ' through the same call as a click.
                If PrintYuFuKuan(grd.CellText(-1, grd.ToCol("id")), True) Then
                    Enableds(False, Me.cmdPrint)
                    Focusing(Me.cboName, 0)
                End If
        End Select
    End Sub

    Private Sub cmdPrint_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Enter
        Tip.Tip(0, 5) = "回车直接打印，鼠标单击预览！"
    End Sub

    Private Sub cboName_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.SelectedChanged
        ' Clearing the name also clears the house selection and empties the grid.
        If cboName.SelectedIndex < 0 Then
            cboFang.SelectedIndex(False) = -1
            grd.Rows = 1
        Else
            ' Selects the house entry with the same owner ID, then loads that owner's account
            ' rows.
            cboFang.DataToItem(cboName.ItemData(-1), Nothing, False)
            grd.DataSource(False, True, False, False) = adRefresh.DataTableTo("select balance,daytime,shoukuanren,jiaokuanfangshi,id from owner_account where code='" & SqlText(cboFang.ItemData(-1)) & "' order by id")
        End If
    End Sub

    Private Sub cboFang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFang.SelectedChanged
        If cboFang.SelectedIndex >= 0 Then
            ' Mirrors the name handler; this query also returns the description column.
            cboName.DataToItem(cboFang.ItemData(-1), Nothing, False)
            grd.DataSource(False, True, False, False) = adRefresh.DataTableTo("select balance,daytime,shoukuanren,jiaokuanfangshi,id,description from owner_account where code='" & SqlText(cboFang.ItemData(-1)) & "' order by id")
        Else
            cboName.SelectedIndex(False) = -1
            grd.Rows = 1
        End If
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmYuJiaoKuanPrint_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        apChkValue.Parameter("") = scb.Value
        FCL.UnLoad(Me)
    End Sub

    Private Sub cboName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboName.Enter
        Tip.Tip(0, 0) = "输入档案号后回车或者姓名检索！"
    End Sub

    Private Sub cboFang_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFang.Enter
        Tip.Tip(0, 0) = "输入门牌号或者档案号后回车检索！"
    End Sub

    'SQL 字符串常量中的单引号转义
    Private Function SqlText(ByVal Value As Object) As String
        ' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
        ' becomes O''Neil; Nothing becomes an empty string.
        Return Replace(Convert.ToString(Value), "'", "''")
    End Function
End Class
