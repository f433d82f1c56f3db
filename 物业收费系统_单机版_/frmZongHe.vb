' Runs the front-desk screen for charging property fees. Owners are picked from an in-memory owner
' table, narrowed by the community, building and unit combos or looked up by 档号 or 房号, and their
' unpaid FeeSumTable rows fill grdFee with a running total. Start draws a receipt number and opens
' the input controls; the cash typed in, the payment mode and the owner's Owner_Account balance
' feed one change formula, and that formula decides whether OK is enabled. OK works in one
' transaction: it writes optional deposit and payment rows to Owner_Account, marks each fee row
' charged under the receipt and inserts the FeeSumTable_PRI header. Print then outputs the deposit
' and fee receipts. cmdCancel.Enabled is read throughout as the flag that a charge is in progress.
Imports ZalvaNor.ActiveX_Property

Public Class frmZongHe
    ''' <summary>
    ''' Holds the xiaoqu_YeZhuInfo rows loaded in Load; the combos and lookups narrow this copy with
    ''' in-memory filters, and ReLoad re-reads it from the database.
    ''' </summary>
    Private AdoOwner As New ZalvaNor.ADO_Dot_Net(apCls.ConnectString)
    ''' <summary>
    ''' Remembers the selected payment-mode index per user; Load restores it and
    ''' cboJiaoFeiFangShi_SelectedChanged saves it.
    ''' </summary>
    Private apJiaoFeiMode As New App_Class_Library.AppConfig(userInfo.UID & "缴费方式")
    ''' <summary>
    ''' Remembers the last chosen fee-item code per user, restored in Load and saved in
    ''' cboFeeItem_SelectedChanged.
    ''' </summary>
    Private apFeeItem As New App_Class_Library.AppConfig(userInfo.UID & "frmzonghe费用项目")
    ''' <summary>
    ''' Becomes True only after an Enter in txtID or txtFangCode has found an owner, so the next
    ''' Enter moves on to the payment mode; the shared TextChanged handler clears it on any edit of
    ''' either box.
    ''' </summary>
    Private isRight As Boolean = False                                      '表示是否有效
    ''' <summary>
    ''' Raised while a lookup sets the three location combos, so their change handlers skip
    ''' re-enabling cmdStart in the middle of a charge.
    ''' </summary>
    Private isKeyDown As Boolean = False                                    '表示是否有Key按下动作

    '序列号变量，用户产生收费的序列号
    Private sn As New ZalvaNor.SeedNumber("物业收费收据号", apCls.ConnectString, ZalvaNor.SeedNumber.SeedTypeEnum.Days, "0000")

    '是否转入业主帐户
    Private apTurnTo As New App_Class_Library.AppConfig(userInfo.UID & "chkTurnToFocus")
    ''' <summary>
    ''' Receipt number of the last committed charge, kept for cmdPrint; it is assigned only after
    ''' CommitTrans succeeds.
    ''' </summary>
    Private receiptno_shoufei As String
    ''' <summary>
    ''' Owner_Account ID of a deposit written during the last charge, printed as its own receipt; it
    ''' stays empty when no deposit row was written.
    ''' </summary>
    Private receiptno_yufukuan As String
    ''' <summary>
    ''' Supplies the IDs of Owner_Account rows, both the deposits and the account payments.
    ''' </summary>
    Private snAccount As New ZalvaNor.SeedNumber("资金帐户序号", apCls.ConnectString, ZalvaNor.SeedNumber.SeedTypeEnum.Days, "0000")

    ''' <summary>
    ''' Holds the unpaid fee rows of the owner on the current grd row and is bound to grdFee.
    ''' </summary>
    Private AdoFee As New ZalvaNor.ADO_Dot_Net(apCls.ConnectString)

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmZongHe_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' A receipt number drawn by Start but never committed is handed back here. After a
        ' successful OK, cmdCancel is disabled, so a used number is kept.
        If Trim(txtReceipt.Text) <> "" AndAlso cmdCancel.Enabled Then
            '' 如果页面关闭则需要将序列号返回，因为存在页面关闭不错误提示的情况！
            sn.ResetSeed()
        End If
        '**********************************************************************************
        '目的：释放窗体变量
        fcl.UnLoad(Me)
    End Sub

    Private Sub frmZongHe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '********************************************************************************************
        '目的：加载页面数据
        Try
            ' Shows and paints the window before the slow database loads, so it is not blank while
            ' they run.
            Me.Show()
            Application.DoEvents()

            tip.Tip = "加载数据 ..."
            AdoOwner.DataTableTo("Select ID,code,Name,* From xiaoqu_YeZhuInfo Order By XiaoQucode,Zuanghao,danyuanhao,floor,code")
            With cboJiaoFeiFangShi
                .Clear()
                ' The item order matters: index 0 is cash and index 1 is the owner account, and
                ' the change formulas and the OK branches test SelectedIndex, not the text.
                .NewItem("现金人民币", "0", " ", "", True)
                .NewItem("业主帐户", "1", " ", "", True)
            End With
            cboXiaoQu.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("Select * From xiaoqu_infotable Order By code")
            cboXiaoQu.DataToItem(apCls.Parameter("小区编码"), Nothing, True)
            ' Users with PPD below 3 stay on the community given by 小区编码; after a reload, their
            ' txtID lookups are also limited to that community.
            If userInfo.PPD < 3 Then
                tip.Tip(1, 0) = "由于您的权限不足，系统已经锁定设置小区栏！"
                cboXiaoQu.Enabled = False
                '你没有权限，需要在系统管理中设置权限
            End If
            ' Val of an empty saved value is 0, so a user with no saved mode starts on cash.
            cboJiaoFeiFangShi.SelectedIndex = Val(apJiaoFeiMode.Parameter(""))

            cboFeeItem.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select code,caption from feeitem order by code")
            ' The inserted 全部 item sits at index 0, and the other handlers test for index 0 rather
            ' than its 00 code when deciding not to filter by fee item.
            cboFeeItem.InsertItem("全部", "00", 0, " ", "", True)

            cboFeeItem.DataToItem(apFeeItem.Parameter(""), Nothing, True)
            ' Falls back to 全部 when the saved code is no longer in the list.
            If cboFeeItem.SelectedIndex < 0 Then cboFeeItem.SelectedIndex = 0

            tip.Tip = ""

            Focusing(cmdStart)
        Catch ex As Exception
            tip.Tip(1, 5) = "加载页面时发生错误！描述：" & ex.Message
        End Try
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        '****************************************************************************
        '目的：刷新数据，检索小区
        Try
            ' Picking a community outside a charge re-enables Start; during a lookup, isKeyDown
            ' keeps this step from running.
            If Not isKeyDown Then Enableds(True, cmdStart)
            cboZhuang.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_ZhuangDongInfo where xiaoqucode='" & cboXiaoQu.ItemData(-1) & "' order by code")
            ' The unit list depends on the building, so it stays empty until a building is chosen.
            cboDanyuan.Clear()
            grd.DataSource(False, True, False, False) = AdoOwner.FilterDataTable("xiaoqucode='" & cboXiaoQu.ItemData(-1) & "'", False)
        Catch ex As Exception
            tip.Tip(1, 5) = "刷新数据时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cboZhuang_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZhuang.SelectedChanged
        '****************************************************************************
        '目的：刷新数据，检索单元
        Try
            If Not isKeyDown Then Enableds(True, cmdStart)
            cboDanyuan.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from Property_DanYuanInfo where xiaoqucode='" & cboXiaoQu.ItemData(-1) & "' And zhuang='" & cboZhuang.ItemData(-1) & "' order by code")


            ' With no building chosen, the pattern filter matches any building value instead of
            ' one code.
            If cboZhuang.Text = "" OrElse cboZhuang.SelectedIndex < 0 Then
                AdoOwner.Filter(False) = "zuanghao like '%'"
            Else
                AdoOwner.Filter(False) = "zuanghao='" & cboZhuang.ItemData(-1) & "'"
            End If
            grd.DataSource(False, True, False, False) = AdoOwner.DataTable

        Catch ex As Exception
            tip.Tip(1, 5) = "刷新单元号时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cboDanyuan_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDanyuan.SelectedChanged
        '********************************************************************************
        '目的：刷新数据，根据单元号，进行检索
        Try
            If cboDanyuan.Text = "" OrElse cboDanyuan.SelectedIndex < 0 Then
                AdoOwner.Filter(False) = "danyuanhao like '%'"
            Else
                AdoOwner.Filter(False) = "danyuanhao='" & cboDanyuan.ItemData(-1) & "'"
            End If
            grd.DataSource(False, True, False, False) = AdoOwner.DataTable
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        '************************************************************************************
        '目的：显示业主收费信息
        Try
            ' Copying these values fires the shared TextChanged handler, which clears isRight and
            ' disables cmdOK and chkTurnTo until the change check further down re-evaluates them.
            txtID.Text = grd.CellText(-1, grd.ToCol("档号"))
            txtFangCode.Text = grd.CellText(-1, grd.ToCol("房号"))

            Try
                ' The balance is the sum of signed ledger rows, because cmdOK writes deposits as
                ' positive and account payments as negative: deposits of 200 and 50 with a payment
                ' of 85.50 give 164.50. This inner Try lets the fee list still load when the
                ' balance query fails.
                AdoNet.DataTableTo("Select sum(balance) as balance From Owner_Account Where Code='" & SqlStr(txtID.Text) & "'")
                txtAccountBalance.Text = Fun.Money(Val(AdoNet.RowItem("Balance")))
            Catch ex As Exception
                tip.Tip(1, 5) = ex.Message
                MsgBox("系统发生错误！请系统管理员进行数据处理！" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            End Try

            ' Lists only uncharged, non-zero fees in year, month, code order; when a fee item
            ' other than 全部 is chosen, only that code is listed. The owner code goes through Val,
            ' so a 档号 of 0012 is queried as 12.
            AdoFee.DataTableTo("Select year,month,code,caption,lastreading,thisreading,       amount,feerate,fee From FeeSumTable Where OwnerCode='" & Val(grd.CellText(-1, grd.ToCol("档号"))) & "' " & _
                  " And (ischarged='0' or ischarged is null) and Ccur(fee)<>0 " & _
                  IIf(cboFeeItem.SelectedIndex = 0, " ", " And code ='" & cboFeeItem.ItemData(-1) & "' ") & _
                  "Order by year,month,code")

            grdFee.DataSource(False, True, False, False) = AdoFee.DataTable
            If AdoFee.Counts("") <= 0 Then
                tip.Tip(0, 5) = "[" & grd.CellText(-1, grd.ToCol("姓名")) & "]没有欠费的项目！"
                ' With no unpaid rows, the total becomes 0.00, which cmdOK treats as nothing to
                ' charge.
                txtFeeTotal.Text = "0.00"
            Else
                ' Setting the total already recomputes the change. The direct call re-runs the OK
                ' and checkbox rules even when the change text comes out the same and so raises no
                ' event.
                txtFeeTotal.Text = Fun.Money(grdFee.SumValue(grdFee.ToCol("金额"), XP_Style_Control_Library.EditGrid.RowCol.Row))
                txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)
            End If
            tip.Tip = "姓名：" & grd.CellText(-1, grd.ToCol("姓名")) & "   金额：" & txtFeeTotal.Text
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        '************************************************************************************************
        '目的：刷新
        AdoOwner.ReLoad("")
        Dim sLink As String = AdoNet.WhereLink("xiaoqucode='" & cboXiaoQu.ItemData(-1) & "'", "danyuanhao", cboDanyuan.ItemData(-1))

        sLink = AdoNet.WhereLink(sLink, "zuanghao", cboZhuang.ItemData(-1))
        AdoOwner.Filter(False) = sLink

        ' Captured before rebinding, because rebinding moves the current row; the same owner is
        ' then reselected by 档号.
        Dim iID As Long = Val(grd.CellText(-1, grd.ToCol("档号")))
        grd.DataSource(False, True, False, False) = AdoOwner.DataTable

        grd.Row = grd.SelectRow(grd.ToCol("档号"), iID)
        Focusing(grd)
    End Sub

    Private Sub txtID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        '******************************************************************************************
        '目的：
        '   1.提取缴费业户信息
        Try

            If e.KeyCode = Keys.Enter Then
                If isRight Then
                    '表示已经有正确的业主信息，此步骤的键入回车为了跳转焦点
                    isRight = False
                    Focusing(cboJiaoFeiFangShi)
                ElseIf Trim(txtID.Text) = "" OrElse Val(txtID.Text) = 0 Then
                    txtID.Text = ""
                    Focusing(txtFangCode)
                Else
                    ''' 更新数据
                    txtID.Text = Trim(txtID.Text)
                    ' Tries the owners already loaded first; only when that finds nothing is the
                    ' table re-read from the database.
                    AdoOwner.Filter(False) = "ID='" & Replace(txtID.Text, "'", "''") & "'"
                    If AdoOwner.Counts("") <= 0 Then            '如果没有对应的记录！
                        AdoOwner.ReLoad("")
                        If userInfo.PPD < 3 Then
                            ' Low-PPD users only find owners in the selected community once the
                            ' table has been reloaded.
                            AdoOwner.Filter(False) = "ID='" & Replace(txtID.Text, "'", "''") & "' and xiaoqucode='" & cboXiaoQu.ItemData(-1) & "'"
                        Else
                            AdoOwner.Filter(False) = "ID='" & Replace(txtID.Text, "'", "''") & "'"
                        End If
                        '你的权限范围不够！

                        If AdoOwner.Counts("") <= 0 Then
                            tip.Tip(1, 5) = "没有对应的业主信息！"
                            MsgBox(tip.Tip, MsgBoxStyle.Exclamation)
                        Else
                            grd.DataSource(False, True, False, False) = AdoOwner.DataTable
                            ' Setting the room box fires the shared TextChanged handler, which
                            ' clears isRight, so isRight is set only after all text and combo
                            ' updates.
                            txtFangCode.Text = AdoOwner.RowItem("code")

                            ' Keeps the combo change handlers from re-enabling Start while the
                            ' owner's location is copied into them.
                            isKeyDown = True
                            cboXiaoQu.DataToItem(AdoOwner.RowItem("xiaoqucode"), Nothing, True)
                            cboZhuang.DataToItem(AdoOwner.RowItem("zuanghao"), Nothing, True)
                            cboDanyuan.DataToItem(AdoOwner.RowItem("danyuanhao"), Nothing, True)
                            isKeyDown = False

                            isRight = True
                            Checkeds(False, chkTurnTo)

                            ' Re-evaluates cmdOK and chkTurnTo, which the TextChanged handler has
                            ' just disabled.
                            txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)

                        End If
                    Else
                        grd.DataSource(False, True, False, False) = AdoOwner.DataTable
                        txtFangCode.Text = AdoOwner.RowItem("code")

                        isKeyDown = True
                        cboXiaoQu.DataToItem(AdoOwner.RowItem("xiaoqucode"), Nothing, True)
                        cboZhuang.DataToItem(AdoOwner.RowItem("zuanghao"), Nothing, True)
                        cboDanyuan.DataToItem(AdoOwner.RowItem("danyuanhao"), Nothing, True)
                        isKeyDown = False

                        isRight = True
                        Checkeds(False, chkTurnTo)

                        txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)
                    End If
                    ' Focus stays in the box, so the next Enter, now with isRight True, moves on
                    ' to the payment mode.
                    Focusing(txtID)
                End If
            End If

        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
            MsgBox(tip.Tip, MsgBoxStyle.Critical)
        Finally
            ' Cleared here as well, so an exception while the combos are being set cannot leave
            ' the Start updates suppressed.
            isKeyDown = False
        End Try

    End Sub

    Private Sub txtFangCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFangCode.KeyDown
        '******************************************************************************************
        '目的：
        '   1.提取缴费业户信息
        Try
            If e.KeyCode = Keys.Enter Then
                If isRight Then
                    '表示已经有正确的业主信息，此步骤的键入回车为了跳转焦点
                    isRight = False
                    Focusing(cboJiaoFeiFangShi)

                ElseIf Trim(txtFangCode.Text) = "" OrElse Val(txtFangCode.Text) = 0 Then
                    txtFangCode.Text = ""
                    Focusing(txtID)
                Else
                    ''' 更新数据
                    txtFangCode.Text = Trim(txtFangCode.Text)
                    AdoOwner.Filter(False) = "code='" & Replace(txtFangCode.Text, "'", "''") & "'"
                    If AdoOwner.Counts("") <= 0 Then            '如果没有对应的记录！
                        ' Unlike the ID lookup, this reload is not limited to the current
                        ' community for low-PPD users.
                        AdoOwner.ReLoad("")
                        AdoOwner.Filter(False) = "code='" & Replace(txtFangCode.Text, "'", "''") & "'"
                        If AdoOwner.Counts("") <= 0 Then
                            tip.Tip(1, 5) = "没有对应的业主信息！"
                            MsgBox(tip.Tip, MsgBoxStyle.Exclamation)
                        Else
                            grd.DataSource(False, True, False, False) = AdoOwner.DataTable
                            txtID.Text = AdoOwner.RowItem("ID")

                            isKeyDown = True
                            cboXiaoQu.DataToItem(AdoOwner.RowItem("xiaoqucode"), Nothing, True)
                            cboZhuang.DataToItem(AdoOwner.RowItem("zuanghao"), Nothing, True)
                            cboDanyuan.DataToItem(AdoOwner.RowItem("danyuanhao"), Nothing, True)
                            isKeyDown = False

                            isRight = True
                            Checkeds(False, chkTurnTo)

                            txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)

                        End If
                    Else
                        grd.DataSource(False, True, False, False) = AdoOwner.DataTable
                        txtID.Text = AdoOwner.RowItem("ID")

                        isKeyDown = True
                        cboXiaoQu.DataToItem(AdoOwner.RowItem("xiaoqucode"), Nothing, True)
                        cboZhuang.DataToItem(AdoOwner.RowItem("zuanghao"), Nothing, True)
                        cboDanyuan.DataToItem(AdoOwner.RowItem("danyuanhao"), Nothing, True)
                        isKeyDown = False

                        isRight = True
                        Checkeds(False, chkTurnTo)

                        txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)
                    End If
                    ' Keeps focus here, so a second Enter moves to the payment mode.
                    Focusing(txtFangCode)
                End If
            End If
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
            MsgBox(tip.Tip, MsgBoxStyle.Critical)
        Finally
            isKeyDown = False
        End Try

    End Sub

    Private Sub txtID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.Enter
        txtID.SelectAll()
    End Sub

    Private Sub txtFangCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFangCode.Enter
        txtFangCode.SelectAll()
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        '****************************************************************************
        '目的:开始进行业主 缴费

        Try
            ' From Start until OK succeeds or Cancel is pressed, cmdCancel.Enabled is what
            ' txtGiveChange_TextChanged and the close handler read as a charge in progress.
            Enableds(False, cmdRefresh, cmdPrint, cmdReturn, cmdStart, cmdOK, chkTurnTo, True, cmdCancel)
            Enableds(False, grd, GroupBox1, True, gpxInput, cboJiaoFeiFangShi, txtCash, txtGiveChange)
            Checkeds(False, chkTurnTo)

            ' Draws the receipt number now so it shows while charging; Cancel, closing the form or
            ' a clash found in OK returns or replaces it.
            txtReceipt.Text = sn.GetSeed("")
            Focusing(txtFangCode)
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '****************************************
        '目的：取消缴费整理
        Try
            Enableds(True, cmdRefresh, cmdReturn, cmdStart, False, cmdOK, chkTurnTo, cmdCancel, cmdPrint)
            Enableds(True, grd, GroupBox1, False, gpxInput, cboJiaoFeiFangShi, txtCash, txtGiveChange)
            ' Returns the unused receipt number before the box is cleared.
            sn.ResetSeed()
            txtReceipt.Text = ""
            Focusing(cmdReturn)
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
        End Try

    End Sub

    Private Sub txtFangCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFangCode.TextChanged, txtID.TextChanged
        '********************************************************************************************************************
        '目的：用户更新了业主档号或者姓名、房号等信息，需要取消人民币和帐户的切换，然后再次重新计算上缴、找零和帐户余额信息
        isRight = False
        ' Any edit of either box voids the last lookup; OK and the transfer checkbox stay off
        ' until a new Enter lookup re-runs the change check.
        Enableds(False, chkTurnTo, cmdOK)
    End Sub
    Private Sub cboJiaoFeiFangShi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboJiaoFeiFangShi.KeyDown
        '************************************************************************************************
        '目的：键入回车后设置现金额度
        Try
            If e.KeyCode = Keys.Enter Then
                If cboJiaoFeiFangShi.SelectedIndex < 0 Then
                    tip.Tip(0, 5) = "请选择正确的缴费方式！"
                    Exit Sub
                End If
                ' Enter recomputes the change for the chosen mode.
                txtCash_TextChanged(txtCash, New System.EventArgs)
            End If
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
        End Try

    End Sub

    Private Sub txtCash_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCash.TextChanged
        '*********************************************************************************************
        '目的：缴费金额发生变化的时候,计算出正确的找零
        Select Case cboJiaoFeiFangShi.SelectedIndex
            ' Cash mode, and no mode at all, compare cash with the fee total: cash 100 against
            ' 85.50 gives 14.50 change. Account mode adds the balance: cash 0 plus a balance of
            ' 120 minus 85.50 shows 34.50, the balance left after paying. txtFeeTotal_TextChanged
            ' and txtAccountBalance_TextChanged repeat this formula, so the three copies must stay
            ' in step.
            Case -1, 0
                txtGiveChange.Text = Fun.Money(Val(txtCash.Text) - Val(txtFeeTotal.Text))
            Case 1
                txtGiveChange.Text = Fun.Money(Val(txtCash.Text) + Val(txtAccountBalance.Text) - Val(txtFeeTotal.Text))
        End Select
    End Sub

    Private Sub txtGiveChange_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGiveChange.TextChanged
        '******************************************
        Enableds(Val(txtGiveChange.Text) >= 0 AndAlso cmdCancel.Enabled, cmdOK)
        Enableds(cmdOK.Enabled AndAlso cboJiaoFeiFangShi.SelectedIndex = 0 AndAlso Val(txtFeeTotal.Text) <> 0, chkTurnTo)
    End Sub

    Private Sub txtFeeTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFeeTotal.TextChanged
        '*****************************************************************************
        '目的：重新计算缴费金额
        Select Case cboJiaoFeiFangShi.SelectedIndex
            ' Uses the same formula as txtCash_TextChanged, so a new owner's total updates the
            ' change immediately.
            Case -1, 0
                txtGiveChange.Text = Fun.Money(Val(txtCash.Text) - Val(txtFeeTotal.Text))
            Case 1
                txtGiveChange.Text = Fun.Money(Val(txtCash.Text) + Val(txtAccountBalance.Text) - Val(txtFeeTotal.Text))
        End Select
    End Sub

    Private Sub txtCash_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCash.Enter
        '**************************************************************************
        '目的：进入收费账户缴费，焦点定位
        Focusing(txtCash)
    End Sub

    Private Sub txtAccountBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountBalance.TextChanged
        '***********************************************************************************
        '目的："帐户本次余额"发生变化的时候,计算出正确的找零

        Select Case cboJiaoFeiFangShi.SelectedIndex
            ' Also reached when ZhuanRuAccount raises the displayed balance after a transfer.
            Case -1, 0
                txtGiveChange.Text = Fun.Money(Val(txtCash.Text) - Val(txtFeeTotal.Text))
            Case 1
                txtGiveChange.Text = Fun.Money(Val(txtCash.Text) + Val(txtAccountBalance.Text) - Val(txtFeeTotal.Text))
        End Select
    End Sub

    Private Sub cboJiaoFeiFangShi_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboJiaoFeiFangShi.SelectedChanged
        '**********************************************************************************************************************
        '目的：只要用户更改了收费方的方式即要重新计算"找零"等
        apJiaoFeiMode.Parameter("") = cboJiaoFeiFangShi.SelectedIndex
        txtCash_TextChanged(txtCash, New System.EventArgs)
        ' Called directly because a new mode can change the OK and checkbox rules without changing
        ' the change text.
        txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)
        Select Case cboJiaoFeiFangShi.SelectedIndex
            ' In account mode the figure shown is the balance remaining after the charge, so its
            ' caption changes.
            Case 0
                lblCaption.Text = "现金找零："
            Case 1
                lblCaption.Text = "本次余额："
        End Select
    End Sub

    Private Sub txtCash_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCash.KeyDown
        '*************************************************************************************************
        '目的：1.查看缴费方式选择是否正确
        '      2.返回正确的信息


        Try
            If e.KeyCode = Keys.Enter Then
                ' Keeps the text box from handling the Enter key itself.
                e.Handled = True
                If cboJiaoFeiFangShi.SelectedIndex < 0 Then
                    tip.Tip(0, 5) = "请选择正确的缴费方式！"
                    Focusing(cboJiaoFeiFangShi)
                    Exit Sub
                End If

                ' The checks run in this order, and each stops at the first failure, with focus on
                ' the field to correct.
                If Not cmdOK.Enabled AndAlso Val(txtGiveChange.Text) < 0 Then
                    tip.Tip(0, 5) = "缴费金额不足或者帐户余额不足！"
                    Focusing(txtCash)
                    Exit Sub
                End If
                ' Catches an ID or room number edited without Enter, which would leave the boxes
                ' out of step with the grid row whose fees are listed.
                If txtID.Text <> grd.CellText(-1, grd.ToCol("档号")) Then
                    tip.Tip(0, 5) = "档号不正确！如果重新更改档号需要在[档号]栏中键入回车！"
                    Focusing(txtID)
                    Exit Sub
                End If
                If txtFangCode.Text <> grd.CellText(-1, grd.ToCol("房号")) Then
                    tip.Tip(0, 5) = "房号不正确！如果重新更改房号需要在[房号]栏中键入回车！"
                    Focusing(txtFangCode)
                    Exit Sub
                End If
                ' Focus goes to the transfer checkbox only when it is enabled and the user's saved
                ' choice is to transfer.
                If chkTurnTo.Enabled AndAlso Fun.Bool(apTurnTo.Parameter("")) Then
                    Focusing(chkTurnTo)
                Else
                    Focusing(cmdOK)
                End If
            End If
        Catch ex As Exception
            Err.Disposal(ex, True, userInfo.UID & " " & userInfo.UNM)
        End Try

    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '************************************************************************************************
        '目的：确定收费

        If Val(txtFeeTotal.Text) = 0 Then
            ' A zero total ends the charge as if Cancel were pressed, which returns the receipt
            ' number.
            MsgBox("[" & grd.CellText(-1, grd.ToCol("姓名")) & "]没有需要缴费的项目！", MsgBoxStyle.Exclamation)
            cmdCancel_Click(cmdCancel, New System.EventArgs)
            Focusing(cmdStart)
            Exit Sub
        End If

        Dim trs As New ZalvaNor.ADO_Dot_Net(apCls.ConnectString)
        Dim isFinishedTrans, isFinishedTransAccount As Boolean
        isFinishedTransAccount = False
        isFinishedTrans = False
        Dim accountSeedNewID As String      '资金帐户预存流水号
        Dim accountSeedOldID As String      '资金帐户扣款流水号
        ' Saved because ZhuanRuAccount changes the balance, the change and the caption before the
        ' commit; the Catch puts them back.
        Dim oldBalance As String = txtAccountBalance.Text
        Dim oldChange As String = txtGiveChange.Text
        Dim oldCaption As String = lblCaption.Text

        Try
            If cboJiaoFeiFangShi.SelectedIndex < 0 Then
                tip.Tip(0, 5) = "请选择正确的缴费方式！"
                Focusing(cboJiaoFeiFangShi)
                Exit Sub
            End If

            If cboFeeItem.SelectedIndex < 0 Then
                tip.Tip(0, 5) = "请正确选择费用项目！"
                Focusing(cboFeeItem)
                Exit Sub
            End If

            If Not cmdOK.Enabled AndAlso Val(txtGiveChange.Text) < 0 Then
                tip.Tip(0, 5) = "缴费金额不足或者帐户余额不足！"
                Focusing(txtCash)
                Exit Sub
            End If
            If txtID.Text <> grd.CellText(-1, grd.ToCol("档号")) Then
                tip.Tip(0, 5) = "档号不正确！如果重新更改档号需要在[档号]栏中键入回车！"
                Focusing(txtID)
                Exit Sub
            End If
            If txtFangCode.Text <> grd.CellText(-1, grd.ToCol("房号")) Then
                tip.Tip(0, 5) = "房号不正确！如果重新更改房号需要在[房号]栏中键入回车！"
                Focusing(txtFangCode)
                Exit Sub
            End If

            ' Draws further receipt numbers until one is not yet used in FeeSumTable_PRI.
            While AdoNet.DataTableTo("Select ReceiptNo From FeeSumTable_PRI Where ReceiptNo='" & txtReceipt.Text & "'").Rows.Count > 0
                txtReceipt.Text = sn.GetSeed("")
                tip.Tip(0, 5) = "系统发现收据号[" & txtReceipt.Text & "]重复，已经更新！"
            End While

            ' Both account IDs are drawn and checked against Owner_Account before the transaction,
            ' whether or not they will be used; the unused ones are returned after the commit.
            Do
                accountSeedNewID = snAccount.GetSeed("")
            Loop While AdoNet.DataTableTo("Select * From Owner_Account where ID='" & accountSeedNewID & "'").Rows.Count > 0
            Do
                accountSeedOldID = snAccount.GetSeed("")
            Loop While AdoNet.DataTableTo("Select * From Owner_Account where ID='" & accountSeedOldID & "'").Rows.Count > 0

            ' Cleared so that Print cannot pick up numbers from an earlier charge.
            receiptno_shoufei = ""
            receiptno_yufukuan = ""
            ' Everything from here up to CommitTrans goes through trs, so a failure rolls back the
            ' deposits, the fee updates and the header together.
            trs.BeginTrans()

            Select Case cboJiaoFeiFangShi.SelectedIndex
                Case 0 '现金缴费：1.如果有余额，首先是要将余额预存到帐户，然后在进行账户扣款操作！
                    ' Cash mode writes no payment row, because the cash covers the fees;
                    ' ZhuanRuAccount at most deposits the surplus under its own seed. A False
                    ' result becomes an exception, so the Catch rolls back.
                    If Not ZhuanRuAccount(trs) Then Throw New Exception("系统执行[转入资金帐户]时发生错误！")

                Case 1 '1.如果缴费方式是帐户支付，则不动Cash做任何处理，径直用Balance减去该交款额度，然后进行账户扣款
                    ' In account mode any cash typed in is first deposited as a positive row and
                    ' the fee total is then booked as a negative row, so the ledger nets cash
                    ' minus fees. With a balance of 120, cash 0 and fees of 85.50, only the -85.50
                    ' row is written, and the new sum is 34.50.
                    If Val(txtCash.Text) <> 0 Then
                        trs.ExecuteTrans("Insert Into Owner_Account (ID,code,balance,ucase,daytime,jiaokuanren,shoukuanren,description,jiaokuanfangshi,isjiaokuan,IsJieZhang) " & _
                                         "Values ('" & SqlStr(accountSeedNewID) & "','" & SqlStr(txtID.Text) & "'," & Val(txtCash.Text) & _
                                        ",'" & SqlStr(Fun.UCaseMoney(txtCash.Text)) & "','" & Fun.DayTime(Now, ZalvaNor.Functions.DayTimeEnum.LongFormat) & "','" & SqlStr(grd.CellText(-1, grd.ToCol("姓名"))) & "','" & SqlStr(userInfo.UID) & "','收取" + SqlStr(txtReceipt.Text) + "票据费用时收费前台转入的预存现金','" & SqlStr(cboJiaoFeiFangShi.Text) & "','1','0')")

                        ' Marks the deposit ID as used, so it is not returned after the commit.
                        isFinishedTransAccount = True
                        '用现金转入帐户＾
                        receiptno_yufukuan = accountSeedNewID
                    End If

                    trs.ExecuteTrans("Insert Into Owner_Account (ID,code,balance,ucase,daytime,jiaokuanren,shoukuanren,description,jiaokuanfangshi,isjiaokuan,IsJieZhang) " & _
                                     "Values ('" & SqlStr(accountSeedOldID) & "','" & SqlStr(txtID.Text) & "',-" & Val(txtFeeTotal.Text) & _
                                     ",'" & SqlStr(Fun.UCaseMoney(txtFeeTotal.Text)) & "','" & Fun.DayTime(Now, ZalvaNor.Functions.DayTimeEnum.LongFormat) & "','" & SqlStr(grd.CellText(-1, grd.ToCol("姓名"))) & "','" & SqlStr(userInfo.UID) & "','帐户支付" & SqlStr(txtReceipt.Text) & "票据费用','" & SqlStr(cboJiaoFeiFangShi.Text) & "','0','0')")
                    ' Marks the payment ID as used.
                    isFinishedTrans = True

                    '****************************************************************************
                    '目的：将收费信息插入到收费汇总表中
            End Select
            ' Row 0 of grdFee is its header, so the fee rows run from 1. Each row's index i is
            ' stored in [No], which PrintShouFei sorts by, and each row is matched on owner, fee
            ' code, community, year and month.
            For i As Integer = 1 To grdFee.Rows - 1
                trs.ExecuteTrans("UPDATE FeeSumTable Set IsCharged='1',ReceiptNo='" & SqlStr(txtReceipt.Text) & "',[No]=" & i & _
                                 " Where OwnerCode='" & Val(txtID.Text) & "'" & _
                                 "   And Code='" & SqlStr(grdFee.CellText(i, grdFee.ToCol("费用编码"))) & "'" & _
                                 "   And XiaoQuCode='" & SqlStr(cboXiaoQu.ItemData(-1)) & "'" & _
                                 "   And Year='" & SqlStr(grdFee.CellText(i, grdFee.ToCol("年度"))) & "'" & _
                                 "   And Month='" & SqlStr(grdFee.CellText(i, grdFee.ToCol("月份"))) & "'")
            Next
            ' zhanghuyue records the balance after this charge. In account mode it comes from the
            ' change box, which then shows the new balance; in cash mode it comes from the balance
            ' box, which a transfer has already raised.
            trs.ExecuteTrans("Insert Into FeeSumTable_PRI (receiptno,sumfee,ucase,jiaofeifangshi,ownercode,ownername,xiaoqucode,daytime,isreturn,operator,fang,zhanghuyue,IsCheckOuted) " & _
                             "Values ('" & SqlStr(txtReceipt.Text) & "','" & SqlStr(txtFeeTotal.Text) & "','" & SqlStr(Fun.UCaseMoney(txtFeeTotal.Text)) & "','" & SqlStr(cboJiaoFeiFangShi.Text) & "','" & SqlStr(txtID.Text) & "','" & SqlStr(grd.CellText(-1, grd.ToCol("姓名"))) & "','" & SqlStr(cboXiaoQu.ItemData(-1)) & "','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "','0','" & SqlStr(userInfo.UID) & "','" & SqlStr(txtFangCode.Text) & "','" & SqlStr(CStr(IIf(cboJiaoFeiFangShi.SelectedIndex = 1, Fun.Money(txtGiveChange.Text, ZalvaNor.Functions.MoneyDisposeEnum.格式化为财务分), Fun.Money(txtAccountBalance.Text, ZalvaNor.Functions.MoneyDisposeEnum.格式化为财务分)))) & "','0')")

            trs.CommitTrans()
            ' Assigned only after the commit, so a rolled-back charge never gives Print a fee
            ' receipt.
            receiptno_shoufei = txtReceipt.Text
            ' Reloads the owner's fees; the charged rows now drop out of the list, and the total
            ' updates.
            grd_RowChanged(grd.Row, grd.Row)
            Texts("", txtCash)
            Enableds(False, cmdOK, chkTurnTo, cmdCancel, True, cmdPrint, cmdStart, cmdReturn)
            Focusing(cmdPrint)
            ' Pre-drawn account IDs that no insert used are returned: cash mode returns both, and
            ' account mode with zero cash returns only the deposit ID.
            If Not isFinishedTransAccount Then snAccount.ResetSeed(accountSeedNewID)
            If Not isFinishedTrans Then snAccount.ResetSeed(accountSeedOldID)
        Catch ex As Exception
            ' Undoes every write, restores the display saved above and returns both account IDs;
            ' the receipt number stays drawn so the charge can be retried.
            trs.RollbackTrans()
            txtAccountBalance.Text = oldBalance
            txtGiveChange.Text = oldChange
            lblCaption.Text = oldCaption
            snAccount.ResetSeed(accountSeedNewID)
            snAccount.ResetSeed(accountSeedOldID)
            Err.Disposal(ex, True, userInfo.UID & "  " & userInfo.UNM)
        End Try

    End Sub

    Private Sub cmdStart_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.EnabledChanged
        ' Navigation follows cmdStart and the input fields follow the opposite of cmdReturn, so
        ' starting or ending a charge switches both groups at once.
        Enableds(cmdStart.Enabled, cmdReturn, cmdRefresh, grd, GroupBox1)
        Enableds(Not cmdReturn.Enabled, txtID, txtFangCode, cboJiaoFeiFangShi, txtCash, txtGiveChange)
    End Sub

    Private Sub grd_KeyDown(ByVal Sender As System.Object, ByVal E As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        '********************************************************
        '目的：定义开始方法
        Select Case E.KeyCode
            Case Keys.Enter, Keys.Space
                ' Rows > 1 means grdFee has at least one fee row besides its header, so Start is
                ' reached only for an owner who owes something.
                If grdFee.Rows > 1 AndAlso Val(txtFeeTotal.Text) <> 0 Then
                    Focusing(cmdStart)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs inside the caller's transaction, so the deposit is undone with everything else if OK
    ''' later fails. It also returns True when no transfer is wanted, since that is not an error;
    ''' only an exception makes it return False.
    ''' </summary>
    Private Function ZhuanRuAccount(ByRef trs As ZalvaNor.ADO_Dot_Net) As Boolean
        '********************************************************************************************
        '目的：转入帐户的方法
        'trs：表示交易对象
        '返回值：能够执行完成转入账户则返回为"真"！
        '********************************************************************************************

        If cboJiaoFeiFangShi.SelectedIndex <> 0 OrElse Not chkTurnTo.Checked Then
            ' Account mode, or an unchecked box, means no transfer: the checkbox is disabled and
            ' OK takes focus.
            Enableds(False, chkTurnTo)
            Focusing(cmdOK)
            Return True
        End If
        ' Declining unchecks the box, and the charge carries on without a transfer.
        If MsgBoxResult.Yes <> MsgBox("您确定要将[" & grd.CellText(-1, grd.ToCol("姓名")) & "]的交款余额转入到业主帐户中吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) Then
            chkTurnTo.Checked = False
            Focusing(cmdOK)
            Return True
        End If

        ' Drawn before the Try; it is returned when there is no surplus or on failure, and
        ' otherwise becomes the deposit ID.
        snAccount.GetSeed("")

        Try
            '如果有余额，首先预存现金帐户
            If Val(txtGiveChange.Text) > 0 AndAlso cboJiaoFeiFangShi.SelectedIndex = 0 Then
                ' Skips seeds already used as Owner_Account IDs.
                Do While AdoNet.DataTableTo("Select ID From Owner_Account Where ID='" & snAccount.Seed & "'").Rows.Count > 0
                    snAccount.GetSeed("")
                Loop

                trs.ExecuteTrans("Insert Into Owner_Account (ID,code,balance,ucase,daytime,jiaokuanren,shoukuanren,description,jiaokuanfangshi,isjiaokuan,IsJieZhang) " & _
                                 "Values ('" & SqlStr(snAccount.Seed()) & "','" & SqlStr(txtID.Text) & "'," & Val(txtGiveChange.Text) & _
                                 ",'" & SqlStr(Fun.UCaseMoney(txtGiveChange.Text)) & "','" & Fun.DayTime(Now, ZalvaNor.Functions.DayTimeEnum.LongFormat) & _
                                 "','" & SqlStr(grd.CellText(-1, grd.ToCol("姓名"))) & "','" & SqlStr(userInfo.UID) & "','收取" + SqlStr(txtReceipt.Text) + _
                                 "票据费用时收费前台转入的预存现金','" & SqlStr(cboJiaoFeiFangShi.Text) & "','1','0')")
                ' Recorded so that Print outputs the deposit receipt.
                receiptno_yufukuan = snAccount.Seed
            Else
                snAccount.ResetSeed()
            End If
            ' Cash 100, fees 85.50 and a balance of 20 give a deposit of 14.50. The balance box is
            ' then passed 34.50 and the change box 0.00, and the caption reads as the remaining
            ' balance.
            Texts(Val(txtGiveChange.Text) + Val(txtAccountBalance.Text), txtAccountBalance, "0.00", txtGiveChange)
            lblCaption.Text = "本次余额："
            Enableds(False, chkTurnTo)
            Focusing(cmdOK)
            tip.Tip(0, 5) = "转入资金帐户成功！"


            Return True
        Catch ex As Exception
            snAccount.ResetSeed()
            tip.Tip(1, 5) = "转入资金帐户失败！"
            Err.Disposal(ex, True, userInfo.UID & " " & userInfo.UNM)
            Return False
        End Try
    End Function

    Private Function SqlStr(ByVal value As String) As String
        ' Doubles single quotes for string literals in the SQL text, so O'Neil becomes O''Neil.
        Return Replace(value, "'", "''")
    End Function

    Private Sub chkTurnTo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTurnTo.Enter
        tip.Tip(0, 5) = "Space键设定选定值！"
        ' The transfer only applies to cash, so in account mode the checkbox is disabled and
        ' skipped.
        If cboJiaoFeiFangShi.SelectedIndex <> 0 Then
            Enableds(False, chkTurnTo)
            Focusing(cmdOK)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' An empty number means nothing to print and counts as success. The header and the lines go
    ''' into two named tables of one DataSet for the report, with the lines ordered by the No
    ''' written in cmdOK.
    ''' </summary>
    Private Function PrintShouFei(ByVal ReceiptNo As String) As Boolean
        '*********************************************************************************
        '目的：打印收据内容
        Try
            '** 检查记录是否存在 **
            If ReceiptNo = "" Then Return True

            Dim trs As New ZalvaNor.ADO_Dot_Net(apCls.ConnectString)
            trs.DataSetNew("feesumtable_pri", "select * from feesumtable_pri where receiptno='" & ReceiptNo & "'")
            trs.DataSetTo("feesumtable", "select * from feesumtable where receiptno='" & ReceiptNo & "' order by no")

            ' A missing header or missing lines only warns and still returns True, so cmdPrint
            ' carries on.
            If trs.Counts("feesumtable_pri") <= 0 OrElse trs.Counts("feesumtable") <= 0 Then
                tip.Tip(0, 5) = "没有可以打印的数据！"
                MsgBox(tip.Tip, MsgBoxStyle.Exclamation)
                Return True
            End If

            Dim rpt As New cptShouFeiShouJu
            ' Fills the report's title texts with the client name and the selected community.
            CType(rpt.Section7.ReportObjects.Item("text14"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = apCls.Clientele
            CType(rpt.Section6.ReportObjects.Item("text2"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "[" & cboXiaoQu.Text & "] 住宅小区缴费收据"
            Dim frm As New App_Class_Library.frmPrintView(rpt, trs.DataSet)
            ' Sends the report to the printer rather than to a preview.
            frm.Print()
            frm.Dispose()
            rpt.Dispose()
            Return True
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
            MsgBox("打印收据号为" & ReceiptNo & "的收据时发生错误！" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Private Function PrintYuFuKuan(ByVal ReceiptNo As String) As Boolean
        '********************************************************************************
        Try
            If ReceiptNo = "" Then Return True
            Dim trs As New ZalvaNor.ADO_Dot_Net(apCls.ConnectString)
            ' Joins the deposit row to its owner to add the room code as fangcode; ow.code holds
            ' the owner ID, as the deposit inserts write it.
            trs.DataTableTo("select yz.code as fangcode,ow.* from owner_account as ow,xiaoqu_yezhuinfo as yz where yz.ID=ow.code and ow.id='" & ReceiptNo & "'")

            If trs.Counts("") <= 0 Then
                tip.Tip(0, 5) = "没有可以打印的数据！"
                MsgBox(tip.Tip, MsgBoxStyle.Exclamation)
                Return True
            End If
            Dim rpt As New cptYuFuKuanBill
            CType(rpt.Section3.ReportObjects.Item("text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = apCls.ClienteleAlias & " 帐户预存收据"
            CType(rpt.Section3.ReportObjects.Item("text14"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = apCls.Clientele
            Dim frm As New App_Class_Library.frmPrintView(rpt, trs.DataTable)
            frm.Print()
            frm.Dispose()
            rpt.Dispose()
            Return True
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
            MsgBox("打印收据号为" & ReceiptNo & "的交款收据时发生错误！" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        '*********************************************************************************
        '目的：打印收据内容
        Try
            tip.Tip = "进入打印预付款收据程序..."
            Me.Enabled = False
            ' The deposit receipt prints before the fee receipt. If either fails, the Sub exits
            ' with cmdPrint still enabled so printing can be retried, and Finally re-enables the
            ' form.
            If receiptno_yufukuan <> "" Then
                If Not PrintYuFuKuan(receiptno_yufukuan) Then
                    tip.Tip(1, 5) = "打印预付款收据时发生错误！"
                    Exit Sub
                End If
            End If
            If receiptno_shoufei <> "" Then
                If Not PrintShouFei(receiptno_shoufei) Then
                    tip.Tip(1, 5) = "打印交费收据时发生错误！"
                    Exit Sub
                End If
            End If
            Me.Enabled = True
            ' Disabled only after every pending receipt has printed.
            Enableds(False, cmdPrint)
            Focusing(cmdStart)
        Catch ex As Exception
            tip.Tip(1, 5) = ex.Message
            MsgBox("执行打印程序时发生错误！", MsgBoxStyle.Critical)
        Finally
            Me.Enabled = True
        End Try

    End Sub


    Private Sub cmdPrint_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Enter
        tip.Tip(0, 5) = "鼠标单击进行打印预览！回车直接打印..."
    End Sub

    Private Sub chkTurnTo_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTurnTo.CheckChanged
        ' Saved per user and read in txtCash_KeyDown to decide whether focus goes to the checkbox.
        apTurnTo.Parameter("") = Fun.Bit(chkTurnTo.Checked)
    End Sub

    Private Sub cmdStart_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Enter
        tip.Tip = "开始新的收费 ..."
    End Sub

    ''' <summary>
    ''' The subtotal appears only in the status tip; txtFeeTotal and the charge still cover the
    ''' whole list.
    ''' </summary>
    Private Sub grdFee_SelChanged(ByVal Row As Integer, ByVal Col As Integer, ByVal RowSel As Integer, ByVal ColSel As Integer) Handles grdFee.SelChanged
        '************************************************************************************
        '目的：计算出金额小计
        If Row = RowSel Then Exit Sub
        ' Reached only when the selection spans more than one row. SumType.SelChanged sums the
        ' selected 金额 cells.
        tip.Tip = "金额小计:" & Fun.Money(grdFee.SumValue(grdFee.ToCol("金额"), XP_Style_Control_Library.EditGrid.RowCol.Row, XP_Style_Control_Library.EditGrid.SumType.SelChanged))
    End Sub

    Private Sub cboFeeItem_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeeItem.SelectedChanged
        '**************************************************************************
        '目的：根据费用项目进行检索
        Try
            ' Saves the code so Load can reselect it next time.
            apFeeItem.Parameter("") = cboFeeItem.ItemData(-1)
            ' Filters the fee rows that grd_RowChanged already loaded, in memory, with 全部 at index
            ' 0 matching any code; the total and the OK state are then recomputed as in
            ' grd_RowChanged.
            AdoFee.FilterDataTable("code " & IIf(cboFeeItem.SelectedIndex = 0, "like '%'", "='" & cboFeeItem.ItemData(-1) & "'"), False)

            grdFee.DataSource(False, True, False, False) = AdoFee.DataTable
            If AdoFee.Counts("") <= 0 Then
                tip.Tip(0, 5) = "[" & grd.CellText(-1, grd.ToCol("姓名")) & "]没有欠费的项目！"
                txtFeeTotal.Text = "0.00"
            Else
                txtFeeTotal.Text = Fun.Money(grdFee.SumValue(grdFee.ToCol("金额"), XP_Style_Control_Library.EditGrid.RowCol.Row))
                txtGiveChange_TextChanged(txtGiveChange, New System.EventArgs)

            End If
            tip.Tip = "姓名：" & grd.CellText(-1, grd.ToCol("姓名")) & "   金额：" & txtFeeTotal.Text
        Catch

        End Try
    End Sub

End Class
