' Takes advance deposits into an owner's fund account and prints a receipt for each one. Start
' draws a receipt number from the day-based seed `sn`. Pressing Enter in the owner-ID or room-code
' box filters `adoOwner`, the owner rows loaded for the chosen community. This fills the owner
' fields and the deposit history grid and enables OK. OK inserts one `Owner_Account` row, appends
' it to the grid and enables printing. Cancel, or closing the form before OK, gives the receipt
' number back to the seed.
Imports ZalvaNor
Imports App_Class_Library
Public Class frmZhangHuYuChun

    '--交款模式配置信息--
    Private appJK As New AppConfig(UserInfo.UID & "-帐户资金预存-交款方式")


    '--序号种子--
    Private sn As New SeedNumber("资金帐户序号", ApCls.ConnectString, SeedNumber.SeedTypeEnum.Days, "0000")

    '--业主信息--
    Private adoOwner As New ADO_Dot_Net(ApCls.ConnectString)

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Try
            ' Shows the grid's row count in the ID box.
            txtID.Text = grd.Rows
            '--计算帐户余额--
            Dim jkje As Integer = grd.ToCol("交款金额")
            Dim YuE As Double = 0
            ' Row 0 is the header, so only rows 1 to RowCounts-1 are summed; with RowCounts = 3
            ' and amounts 100 and 50.5 the balance is 150.5. Non-numeric cells count as 0 through
            ' Val.
            For c As Integer = 1 To RowCounts - 1
                YuE += Val(grd.CellText(c, jkje))
            Next
            lblYuE.Text = "帐户余额：" & Fun.Money(YuE, Functions.MoneyDisposeEnum.格式化为财务分) & "(元)"
        Catch Err As Exception
            Tip.Tip(1, 5) = "系统计算帐户余额时发生错误！" & Err.Message
        End Try
    End Sub
    '-----------------------------------------------------*
    '函数名：cmdStart_Click                              * 
    '功  能：开始动作，进入交费操作状态                  *
    '参  数：形参说明                                    *
    '           sender  由系统传递的控件的实例指针       *
    '           e       由系统传递的事件所包含的参数     *
    '创建日期:     1     - 8  -2004                      *
    '最后修改:                                           *
    '           4     - 9  -2004                         *
    '-----------------------------------------------------*
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' Resetting the grid to 1 row leaves only the header, so the balance label recomputes to
        ' zero.
        Texts("", txtFang, txtName, txtCode, txtJiaoKuanJinE)
        grd.Rows = 1
        Texts(sn.GetSeed(""), txtReceiptNo)
        ' Locks the grid and unlocks the entry group; OK stays disabled until an owner lookup
        ' succeeds.
        Enableds(False, grd, True, GroupBox1)
        Enableds(True, cmdCancel, False, cmdOK, cmdStart, cmdReturn)
        Focusing(txtFangCode, 0)
    End Sub
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Close()
    End Sub
    Private Sub frmZhangHuYuChun_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        '没有主动取消的情况下，则让收据号序号复原。
        If txtReceiptNo.Text <> "" Then
            If cmdCancel.Enabled = True Then
                sn.ResetSeed()
            End If
        End If
        FCL.UnLoad(Me)
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '复原收据号，复原种子序号
        sn.ResetSeed()
        Texts("", txtReceiptNo, txtID, txtFang, txtName)
        Enableds(True, grd, False, GroupBox1)
        Enableds(False, cmdPrint, cmdOK, cmdCancel, True, cmdStart, cmdReturn)
        Focusing(cmdReturn, 0)
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If txtCode.Text = "" Then
                Tip.Tip(1, 5) = "输入档号并且回车已示确定！"
                Focusing(txtCode, 0)
                Exit Sub
            End If

            If cboJiaoKuanMode.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "选择正确的交款方式！"
                Focusing(cboJiaoKuanMode, 0)
                Exit Sub
            End If
            ' Val gives 0 for empty, zero or non-numeric input, so all three are rejected; a
            ' negative amount is not 0 and passes.
            If Val(txtJiaoKuanJinE.Text) = 0 Then
                Tip.Tip(1, 5) = "输入正确的交款金额！"
                Focusing(txtJiaoKuanJinE, 0)
                Exit Sub
            End If
            If MsgBox("您确定本次交款吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The amount is inserted unquoted as a number, with its uppercase money form
            ' alongside; the row is flagged as paid ('1') and not yet settled ('0').
            AdoNet.CommandTo("Insert Into Owner_Account (id,code,balance,ucase,daytime,jiaokuanren,shoukuanren,jiaokuanfangshi,description,IsJiaoKuan,IsJieZhang) Values " & _
                        "('" & SqlText(txtReceiptNo.Text) & "','" & _
                        SqlText(txtCode.Text) & "'," & _
                        Val(txtJiaoKuanJinE.Text) & "," & _
                        "'" & Fun.UCaseMoney(txtJiaoKuanJinE.Text) & "'," & _
                        "'" & Fun.DayTime(Now, Functions.DayTimeEnum.ShortFormat) & "'," & _
                        "'" & SqlText(txtName.Text) & "'," & _
                        "'" & SqlText(UserInfo.UID) & "'," & _
                        "'" & SqlText(cboJiaoKuanMode.Text) & "'," & _
                        "'帐户资金予交页面输入','1','0')")
            '把本次交款显示到表格上：
            grd.AddRow("|" & _
                       Fun.Money(txtJiaoKuanJinE.Text, Functions.MoneyDisposeEnum.格式化为财务分) & "|" & _
                       Fun.DayTime(Now, Functions.DayTimeEnum.ShortFormat) & "|" & _
                       UserInfo.UID & "|" & _
                       cboJiaoKuanMode.Text, -1, "|", False)
            ' Selecting the new last row lets the grid show the deposit just saved.
            grd.Row = grd.Rows - 1
            Enableds(False, GroupBox1, True, grd)
            ' Cancel is disabled here on purpose: `frmZhangHuYuChun_Closed` reads that state to
            ' keep the receipt number once the deposit is stored.
            Enableds(True, cmdStart, cmdReturn, cmdPrint, False, cmdCancel, cmdOK)
            Focusing(cmdPrint, 0)
        Catch Err As Exception
            Tip.Tip(1, 5) = "系统确认交款时发生错误！" & Err.Message
            MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Private Sub txtCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                txtCode.Text = Trim(txtCode.Text)
                ' Val must be non-zero, so "0" or text that starts with a letter clears the box
                ' and moves focus to the room code field instead.
                If txtCode.Text <> "" AndAlso Val(txtCode.Text) <> 0 Then
                    adoOwner.Filter(True) = "ID='" & SqlText(txtCode.Text) & "'"
                    If adoOwner.Counts("") > 0 Then
                        ' An enabled OK means this owner was already looked up, because any edit
                        ' of either code box disables OK; a second Enter just moves on to the
                        ' payment mode.
                        If cmdOK.Enabled = True Then
                            Focusing(cboJiaoKuanMode, 0)
                        Else
                            ' Setting these text boxes raises `txtCode_TextChanged`, which
                            ' disables OK, so OK must be re-enabled only after they are filled.
                            txtFangCode.Text = adoOwner.RowItem("code")
                            txtFang.Text = adoOwner.RowItem("code")
                            txtName.Text = adoOwner.RowItem("name")
                            cboZhuang.DataToItem(adoOwner.RowItem("zuanghao"), Nothing, True)
                            ' The history is matched on the owner ID stored in
                            ' `owner_account.code`, ordered by receipt number.
                            grd.DataSource(False, True, False, False) = AdoNet.DataTableTo("select balance,daytime,shoukuanren,jiaokuanfangshi from owner_account where code='" & SqlText(txtCode.Text) & "' order by id")
                            Enableds(True, cmdOK)
                            Focusing(txtCode, 0)
                        End If
                    Else
                        cboZhuang.SelectedIndex = -1
                        Texts("", txtName, txtFang)
                        Tip.Tip(0, 5) = "档号[" & txtCode.Text & "]没有对应的业主信息！"
                        Focusing(txtCode, 0)
                    End If
                Else
                    txtCode.Text = ""
                    Focusing(txtFangCode, 0)
                End If
            End If
        Catch Err As Exception
            Tip.Tip(1, 5) = Err.Message
        End Try
    End Sub
    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged, txtFangCode.TextChanged
        ' Any edit to either code box invalidates the last lookup, forcing a fresh Enter before OK
        ' or Print can be used.
        Enableds(False, cmdOK, cmdPrint)
    End Sub
    Private Sub frmZhangHuYuChun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Showing the form and pumping messages first lets the window draw before the database
            ' loads below.
            Me.Show()
            Application.DoEvents()
            ' Users with a permission level below 3 cannot change the community and stay on
            ' `CurrentXiaoQuCode`.
            If UserInfo.PPD < 3 Then
                cboXiaoQu.Enabled = False
                Tip.Tip(0, 0) = "您的权限不足，系统锁定小区栏目！"
            End If
            '如果强制操作小区 有小区权限的人一定只有一个小区。
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            With cboJiaoKuanMode
                .NewItem("现金", 0, " ", "", True)
                .NewItem("收据", 1, " ", "", True)
                .NewItem("支票", 2, " ", "", True)
                .NewItem("汇款", 3, " ", "", True)
            End With
            Texts("", txtFang, txtName, txtReceiptNo, txtID, txtCode, txtJiaoKuanJinE)
            ' Restores the mode the user last chose, saved in `cboJiaoKuanMode_SelectedChanged`.
            cboJiaoKuanMode.Text = appJK.Parameter("")
            ' Leaves only the header row until a lookup loads history.
            grd.Rows = 1
            Focusing(cmdStart, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = "初始化页面时发生错误！"
            Err.Disposal(ex, True, UserInfo.UID & " " & UserInfo.UNM)
        End Try
    End Sub
    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        ' Reloads both the building list and the owner table for the new community, so earlier
        ' lookups no longer apply.
        cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & cboXiaoQu.ItemData(-1) & "' order by code")
        adoOwner.DataTableTo("select * from xiaoqu_yezhuinfo where xiaoqucode='" & cboXiaoQu.ItemData(-1) & "' order by ID")
    End Sub
    Private Sub cboJiaoKuanMode_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJiaoKuanMode.SelectedChanged
        appJK.Parameter("") = cboJiaoKuanMode.Text
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' A mouse click opens a preview; Enter or Space (`cmdPrint_KeyDown`) prints directly.
        ' Either way, success disables Print so a receipt is issued only once per deposit.
        If PrintYuFuKuan(txtReceiptNo.Text, True) = True Then
            Enableds(False, cmdPrint)
            Focusing(cmdStart, 0)
        End If
    End Sub
    Private Function PrintYuFuKuan(ByVal ReceiptNo As String, ByVal PrintView As Boolean) As Boolean
        Try
            ' No receipt number counts as success, which simply disables Print.
            If ReceiptNo = "" Then
                Return True
            End If
            ' The form is disabled while the report is built and re-enabled in Finally, even if an
            ' error occurs.
            Me.Enabled = False
            Dim tmpAdo As New ADO_Dot_Net(ApCls.ConnectString)
            ' Joins on owner ID = `owner_account.code` to pick up the owner's room code for the
            ' receipt.
            tmpAdo.DataTableTo("select yz.code as fangcode,ow.* from owner_account as ow,xiaoqu_yezhuinfo as yz where yz.ID=ow.code and ow.id='" & SqlText(ReceiptNo) & "'")
            If tmpAdo.Counts("") <= 0 Then
                Tip.Tip(0, 5) = "没有可以打印的数据！"
                MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Exclamation)
                ' Returns True even with no data, so the caller still disables Print.
                Return True
            End If
            Dim cptYuFuKuanBill As New cptYuFuKuanBill
            Dim tmpTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
            ' Fills the report's title and client text objects before binding the data.
            tmpTextObject = cptYuFuKuanBill.Section3.ReportObjects("text1")
            tmpTextObject.Text = ApCls.ClienteleAlias & " 帐户预存收据"
            tmpTextObject = cptYuFuKuanBill.Section3.ReportObjects("text14")
            tmpTextObject.Text = ApCls.Clientele
            Dim RPT As New frmPrintView(cptYuFuKuanBill, tmpAdo.DataTable)
            ' The preview window is shown non-modal and left open, so only the direct-print path
            ' disposes the report here.
            If PrintView = True Then
                RPT.Text = "帐户预存收据"
                FCL.Show(RPT, False)
            Else
                RPT.Print()
                RPT.Dispose()
                cptYuFuKuanBill.Dispose()
            End If
            Return True
        Catch Err As Exception
            Tip.Tip(1, 5) = Err.Message
            MsgBox("打印收据号为" & ReceiptNo & "的交款收据时发生错误！" & vbCrLf & Err.Message, MsgBoxStyle.Critical)
            ' False keeps Print enabled so the user can retry.
            Return False
        Finally
            Me.Enabled = True
        End Try
    End Function
    Private Sub cmdPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        Select Case e.KeyCode
            Case Keys.Space, Keys.Enter
                If PrintYuFuKuan(txtReceiptNo.Text, False) = True Then
                    Enableds(False, cmdPrint)
                    Focusing(cmdStart, 0)
                End If
        End Select
    End Sub
    Private Sub cmdPrint_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Enter
        ' Shown when Print gets focus, to explain the Enter/click difference.
        Tip.Tip(0, 0) = "回车直接打印，鼠标单击预览！"
    End Sub
    Private Sub txtFangCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFangCode.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                txtFangCode.Text = Trim(txtFangCode.Text)
                ' Mirrors `txtCode_KeyDown` but filters on room code; non-numeric or zero input
                ' clears the box and sends focus to the owner-ID box.
                If txtFangCode.Text <> "" AndAlso Val(txtFangCode.Text) <> 0 Then
                    adoOwner.Filter(True) = "code='" & SqlText(txtFangCode.Text) & "'"
                    If adoOwner.Counts("") > 0 Then
                        If cmdOK.Enabled = True Then
                            Focusing(cboJiaoKuanMode, 0)
                        Else
                            ' Filling `txtCode` raises TextChanged and disables OK, which is why
                            ' OK is re-enabled after these assignments.
                            txtCode.Text = adoOwner.RowItem("ID")
                            txtFang.Text = adoOwner.RowItem("code")
                            txtName.Text = adoOwner.RowItem("name")
                            cboZhuang.DataToItem(adoOwner.RowItem("zuanghao"), Nothing, True)
                            ' Unlike the owner-ID lookup, this history query also returns the
                            ' description column.
                            grd.DataSource(False, True, False, False) = AdoNet.DataTableTo("select balance,daytime,shoukuanren,jiaokuanfangshi,description from owner_account where code='" & SqlText(txtCode.Text) & "' order by id")
                            Enableds(True, cmdOK)
                            Focusing(txtFangCode, 0)
                        End If
                    Else
                        cboZhuang.SelectedIndex = -1
                        Texts("", txtName, txtFang)
                        Tip.Tip(0, 5) = "房号[" & txtFangCode.Text & "]没有对应的业主信息！"
                        Focusing(txtFangCode, 0)
                    End If
                Else
                    txtFangCode.Text = ""
                    Focusing(txtCode, 0)
                End If
            End If
        Catch Err As Exception
            Tip.Tip(1, 5) = Err.Message
        End Try
    End Sub

End Class
