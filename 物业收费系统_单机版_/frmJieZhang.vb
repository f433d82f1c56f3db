' Totals one operator's unsettled takings, settles them, and prints a settlement slip. Button
' states keep the order of steps: choosing an operator clears the figures and enables only
' statistics. A complete statistics run fills the labels and enables only settling. A committed
' settle marks the operator's rows as settled, stores the label figures under a new slip number,
' and then enables printing. The labels are the shared state: settling writes their text to the
' database and printing copies the same text into the report, so both depend on the last
' statistics run for the selected operator.
Imports ZalvaNor
Imports App_Class_Library

Public Class frmJieZhang

    ''' <summary>
    ''' Supplies the slip number. Settling takes it with GetSeed before its transaction, and the
    ''' failure path calls ResetSeed after rolling back.
    ''' </summary>
    Private app As New ZalvaNor.SeedNumber("物业收费系统_单机版_操作员结帐单收据号", ApCls.ConnectString, ZalvaNor.SeedNumber.SeedTypeEnum.Years, "0000")
    ''' <summary>
    ''' Settlement timestamp, set only inside cmdJZ_Click and read by both print handlers. Within
    ''' this form's button flow, print becomes enabled only after a settle commits.
    ''' </summary>
    Private JieZhangDayTime As String

    ''' <summary>
    ''' Turns a value into text for a single-quoted SQL literal. Concatenating with "" maps Nothing
    ''' to an empty string, and each single quote is doubled, so ab'c becomes ab''c.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(CStr(value & ""), "'", "''")
    End Function

#Region "窗体事件"

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Close()
    End Sub

    Private Sub frmJieZhang_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub InitText()
        ' Resets the money labels to 0.00 and the count labels to 0. This runs on each operator
        ' change, so figures gathered for one operator are not left on screen under another.
        ActiveX_Property.Texts("0.00", lblYuCun, lblTuiFei, lblXianJin, lblShiShou, lblTuiKuan, "0", lblYouXiaoFee, lblZhuoFeiFee, lblYuChunMoney, lblTuiFeiMoney)
    End Sub

    Private Sub frmJieZhang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call InitText()
            ' Lists operators whose pope is at most 5 or unset, ordered by uid, with unm and uid
            ' as the source columns. Every query below filters on the value that ItemData(-1)
            ' returns for the current choice.
            cboOperator.DataSource("unm", "uid", " ", "", True) = AdoNet.DataTableTo("select * from operator where (pope<=5) or (pope is null) order by uid")
            cboOperator.DataToItem(UserInfo.UID, Nothing, True)
            ' Users with PPD of 3 or less cannot change the choice made by DataToItem from
            ' UserInfo.UID.
            cboOperator.Enabled = (UserInfo.PPD > 3)
        Catch Ex As Exception
            Tip.Tip(0, 5) = "启动页面时发生错误！"
            Err.Disposal(Ex)

        End Try
    End Sub

    Private Sub cboOperator_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator.SelectedChanged
        Call InitText()
        If cboOperator.SelectedIndex >= 0 Then
            ' A newly chosen operator may run statistics, but print and settle stay off until a
            ' statistics run completes.
            ActiveX_Property.Enableds(True, cmdTJ, False, cmdPrint, cmdJZ)
        Else
            ActiveX_Property.Enableds(False, cmdTJ, cmdPrint, cmdJZ)
        End If
    End Sub

#End Region

#Region "点击统计按钮执行事件"

    Private Sub cmdTJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTJ.Click
        Try
            Tip.Tip(0, 0) = "统计进行中..."
            ' Each step writes its own label, shows its own error and returns False on failure.
            ' The chain therefore stops at the first failure, later labels keep their previous
            ' text, and settle stays disabled because the enabling line is never reached.
            If TJ_YuChunJinE() = False Then Exit Sub
            If TJ_YuChunShouJu() = False Then Exit Sub
            If TJ_TuiKuanJinE() = False Then Exit Sub
            If TJ_TuiFeiShouJu() = False Then Exit Sub
            If TJ_ZhuoFeiReceipt() = False Then Exit Sub
            If TJ_YouXiaoReceipt() = False Then Exit Sub
            If TJ_XianJinJinE() = False Then Exit Sub
            If TJ_TuiFeiJinE() = False Then Exit Sub
            '统计实收金额
            lblShiShou.Text = Fun.Money(Val(lblYuCun.Text) + Val(lblXianJin.Text) - Val(lblTuiFei.Text) - Val(lblTuiKuan.Text))
            ' The net figure just computed is prepaid plus cash minus refunded fees minus refunds.
            ' For example, 500.00 + 300.00 - 50.00 - 20.00 gives 730.00.
            Tip.Tip(0, 5) = "统计完毕！"
            ' Statistics and print are switched off and settle on, so a settle always stores the
            ' figures just shown.
            ActiveX_Property.Enableds(False, cmdTJ, cmdPrint, True, cmdJZ)
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计时发生错误！" & "描述：" & ex.Message
            Err.Disposal(ex)
        End Try
    End Sub

#Region "统计预存金额"

    Private Function TJ_YuChunJinE() As Boolean
        Try
            Dim sql As String
            ' Sums positive balances on paid, unsettled owner_account rows collected by this
            ' operator. With no matching rows the sum is null, and appending "" passes an empty
            ' string to Fun.Money.
            sql = "Select sum(balance) as balance from owner_account where isjiaokuan='1' and isjiezhang='0' and balance>0 and ShouKuanRen='" & SqlText(cboOperator.ItemData(-1)) & "'"
            lblYuCun.Text = Fun.Money(AdoNet.DataRowTo(sql).Item("balance") & "")
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计预存金额时发生错误！" & ex.Message
            Err.Disposal(ex)
            Return False
        End Try
    End Function

#End Region

#Region "统计退款金额"

    Private Function TJ_TuiKuanJinE() As Boolean
        Try
            Dim sql As String
            ' Rows with balance <= 0 are summed here, so the total is zero or negative. Math.Abs
            ' stores it as a positive amount, e.g. -30 and -20 give 50, and Val turns a null sum
            ' into 0.
            sql = "Select sum(balance) as balance from owner_account where isjiaokuan='1' and isjiezhang='0' and balance<=0 and ShouKuanRen='" & SqlText(cboOperator.ItemData(-1)) & "'"
            lblTuiKuan.Text = Fun.Money(Math.Abs(Val(AdoNet.DataRowTo(sql).Item("balance") & "")))
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计退款金额时发生错误！"
            Err.Disposal(ex)
            Return False
        End Try
    End Function

#End Region

#Region "统计退费金额"

    Private Function TJ_TuiFeiJinE() As Boolean
        Try
            Dim sql As String
            ' Unsettled means IsCheckOuted is anything but '1', the same filter the settle update
            ' uses for this table. The shown amount therefore covers the rows that settling later
            ' marks.
            sql = "Select SUM(ccur(SumFee)) AS SumFee From FeeSumTable_PRI_Return Where IsCheckOuted<>'1' And Operator='" & SqlText(cboOperator.ItemData(-1)) & "'"
            lblTuiFei.Text = Fun.Money(Math.Abs(Val(AdoNet.DataRowTo(sql).Item("SumFee") & "")))
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计退费金额时发生错误！"
            Err.Disposal(ex)
            Return False
        End Try
    End Function

#End Region

#Region "统计预存收据张数"

    Private Function TJ_YuChunShouJu() As Boolean
        Try
            Dim sql As String
            ' Same rows as TJ_YuChunJinE, but the label receives the number of matching rows
            ' instead of their sum.
            sql = "Select balance as balance from owner_account where isjiaokuan='1' and isjiezhang='0' and balance>0 and ShouKuanRen='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.DataTableTo(sql)
            ' AdoNet.DataTable holds the result of the DataTableTo call just made; when it is
            ' Nothing the label shows 0 instead of reading Counts.
            If AdoNet.DataTable Is Nothing Then
                lblYuChunMoney.Text = "0"
            Else
                lblYuChunMoney.Text = AdoNet.Counts
            End If
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计预存收据张数时发生错误！"
            Return False
        End Try
    End Function

#End Region

#Region "统计退费收据张数"

    Private Function TJ_TuiFeiShouJu() As Boolean
        Try
            Dim sql As String
            ' Mirror of TJ_YuChunShouJu for balance <= 0, i.e. the rows whose amounts
            ' TJ_TuiKuanJinE sums.
            sql = "Select balance as balance from owner_account where isjiaokuan='1' and isjiezhang='0' and balance<=0 and ShouKuanRen='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.DataTableTo(sql)
            If AdoNet.DataTable Is Nothing Then
                lblTuiFeiMoney.Text = "0"
            Else
                lblTuiFeiMoney.Text = AdoNet.Counts
            End If
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计退费收据张数时发生错误！"
            Return False
        End Try
    End Function

#End Region

#Region "统计有效费用收据张数"

    Private Function TJ_YouXiaoReceipt() As Boolean
        Try
            Dim sql As String
            ' There is no isreturn filter here, so rows counted by TJ_ZhuoFeiReceipt
            ' (isreturn='1') are included in this count as well. The filter ischeckouted='0'
            ' matches the settle update on feesumtable_pri.
            sql = "select sumfee from feesumtable_pri where ischeckouted='0' and operator='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.DataTableTo(sql)
            If AdoNet.DataTable Is Nothing Then
                lblYouXiaoFee.Text = "0"
            Else
                lblYouXiaoFee.Text = AdoNet.Counts
            End If
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计有效费用收据时发生错误！"
            Err.Disposal(ex)
            Return False
        End Try
    End Function

#End Region

#Region "统计作废费用收据张数"

    Private Function TJ_ZhuoFeiReceipt() As Boolean
        Try
            Dim sql As String
            ' Counts unsettled fee slips of this operator that carry isreturn='1'.
            sql = "select sumfee from feesumtable_pri where isreturn='1' and ischeckouted='0' and operator='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.DataTableTo(sql)
            If AdoNet.DataTable Is Nothing Then
                lblZhuoFeiFee.Text = "0"
            Else
                lblZhuoFeiFee.Text = AdoNet.Counts
            End If
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计有效费用收据时发生错误！"
            Err.Disposal(ex)
            Return False
        End Try
    End Function

#End Region

#Region "统计现金金额"

    Private Function TJ_XianJinJinE() As Boolean
        Try
            Dim sql As String
            ' Only unsettled slips paid as 现金人民币 are summed, so other payment types stay out of
            ' the cash figure and hence out of the net amount.
            sql = "SELECT SUM(Cdbl(SumFee)) AS SumFee FROM FeeSumTable_PRI " & _
                  "WHERE (JiaoFeiFangShi = '现金人民币')  " & _
                  " AND (IsCheckOuted = '0')" & _
                  " AND (Operator = '" & SqlText(cboOperator.ItemData(-1)) & "')"
            AdoNet.DataTableTo(sql)
            If AdoNet.DataTable Is Nothing Then
                lblXianJin.Text = "0"
            Else
                ' RowItem reads sumfee from the single row the aggregate query returns.
                lblXianJin.Text = Fun.Money(AdoNet.RowItem("sumfee"))
            End If
            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计现金金额数据时发生错误！"
            Err.Disposal(ex)
            Return False
        End Try
    End Function

#End Region

#End Region

#Region "点击打印按钮执行事件"

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Tip.Tip(0, 0) = "进入打印程序..."
            ' The report is filled from label text and form fields, not re-queried, so it repeats
            ' what the last settle stored.
            Dim cpt As New cptJieZhang
            '赋值
            With cpt.Section3
                ' app.Seed is the number drawn by GetSeed during settle, the same value written to
                ' operatorjiezhang.receiptno.
                CType(.ReportObjects.Item("text31"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = app.Seed
                CType(.ReportObjects.Item("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.ClienteleAlias & " 操作员结帐单收据"

                '"Text5" : "总预存金额"
                CType(.ReportObjects.Item("Text5"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblYuCun.Text
                '"text35" : "退款金额"
                CType(.ReportObjects.Item("text35"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTuiKuan.Text
                '"Text29" : "现金支付"
                CType(.ReportObjects.Item("Text29"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblXianJin.Text
                '"Text6" : "退费金额"
                CType(.ReportObjects.Item("Text6"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTuiFei.Text
                '"Text7" : "净收金额"
                CType(.ReportObjects.Item("Text7"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblShiShou.Text
                '"Text17" : "费用收据张数"
                CType(.ReportObjects.Item("Text17"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblYouXiaoFee.Text
                '"Text27" : "作废费用收据张数"
                CType(.ReportObjects.Item("Text27"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblZhuoFeiFee.Text
                '"Text22" : "资金预存(充值)收据张数"
                CType(.ReportObjects.Item("Text22"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblYuChunMoney.Text
                '"Text21" : "资金退费收据张数"
                CType(.ReportObjects.Item("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTuiFeiMoney.Text
                '"Text19" : "操作员"
                CType(.ReportObjects.Item("Text19"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboOperator.Text & "(" & cboOperator.ItemData(-1) & ")"
                '"Text33" : "结帐日期"
                CType(.ReportObjects.Item("Text33"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "结帐日期：" & JieZhangDayTime
            End With
            Dim frm As frmPrintView = New frmPrintView(cpt)
            With FCL
                .Show(frm, False)
            End With
            ' Return is enabled once a preview has been opened.
            ActiveX_Property.Enableds(True, cmdReturn)
        Catch ex As Exception
            Tip.Tip(1, 5) = "打印时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cmdPrint_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Enter
        Tip.Tip(0, 0) = "回车/空格直接打印..."
    End Sub

    Private Sub cmdPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        ' Enter is caught here and prints through the same steps as cmdPrint_Click, and e.Handled
        ' marks the key as processed. Any change to the report fields must be made in both
        ' handlers.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Try
                Tip.Tip(0, 0) = "进入打印程序..."
                Dim cpt As New cptJieZhang
                '赋值
                With cpt.Section3
                    CType(.ReportObjects.Item("text31"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = app.Seed
                    CType(.ReportObjects.Item("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.ClienteleAlias & " 操作员结帐单收据"
                    CType(.ReportObjects.Item("Text5"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblYuCun.Text
                    CType(.ReportObjects.Item("text35"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTuiKuan.Text
                    CType(.ReportObjects.Item("Text29"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblXianJin.Text
                    CType(.ReportObjects.Item("Text6"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTuiFei.Text
                    CType(.ReportObjects.Item("Text7"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblShiShou.Text
                    CType(.ReportObjects.Item("Text17"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblYouXiaoFee.Text
                    CType(.ReportObjects.Item("Text27"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblZhuoFeiFee.Text
                    CType(.ReportObjects.Item("Text22"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblYuChunMoney.Text
                    CType(.ReportObjects.Item("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = lblTuiFeiMoney.Text
                    CType(.ReportObjects.Item("Text19"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = cboOperator.Text & "(" & cboOperator.ItemData(-1) & ")"
                    CType(.ReportObjects.Item("Text33"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "结帐日期：" & JieZhangDayTime
                End With
                Dim frm As frmPrintView = New frmPrintView(cpt)
                With FCL
                    .Show(frm, False)
                End With
                ActiveX_Property.Enableds(True, cmdReturn)
            Catch ex As Exception
                Tip.Tip(1, 5) = "打印时发生错误！" & ex.Message
            End Try
        End If
    End Sub

#End Region

#Region "点击结帐按钮执行事件"

    Private Sub cmdJZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdJZ.Click
        Try
            ' Answering No leaves everything unchanged, because no slip number has been drawn yet.
            If MsgBox("您确定要结账吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Dim sql As String
            Tip.Tip(0, 0) = "结帐进行中..."
            app.GetSeed()
            AdoNet.BeginTrans()
            '修改收费单
            sql = "update feesumtable_Pri set ischeckouted='1' where ischeckouted='0' and operator='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.ExecuteTrans(sql)
            '修改退费单
            sql = "update FeeSumTable_PRI_Return set IsCheckOuted='1' where ischeckouted<>'1' and operator='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.ExecuteTrans(sql)
            '修改业主账户金额
            sql = "update owner_account set isjiezhang='1' where isjiezhang='0' and shoukuanren='" & SqlText(cboOperator.ItemData(-1)) & "'"
            AdoNet.ExecuteTrans(sql)
            '操作员结帐记录
            JieZhangDayTime = Fun.DayTime(Now)
            ' Stores the label texts as displayed. The record repeats the figures of the last
            ' statistics run rather than recomputing them, and the operator is saved both by name
            ' and by the ItemData code.
            sql = "insert into operatorjiezhang (" & _
                  "receiptno," & _
                  "operator," & _
                  "operatorcode," & _
                  "daytime," & _
                  "yuchunjine," & _
                  "tuifeijine," & _
                  "xianjinjine," & _
                  "shishoujine," & _
                  "feiyongyouxiaoshu," & _
                  "feiyongzhuofeishu," & _
                  "zhijinyuchunshu," & _
                  "zhijintuifeishu," & _
                  "tuikuanjine" & _
                  ") values " & _
                  "('" & app.Seed & "','" & SqlText(cboOperator.Text) & "','" & SqlText(cboOperator.ItemData(-1)) & "','" & JieZhangDayTime & "','" & lblYuCun.Text & "','" & lblTuiFei.Text & "','" & lblXianJin.Text & "','" & lblShiShou.Text & "','" & lblYouXiaoFee.Text & "','" & lblZhuoFeiFee.Text & "','" & lblYuChunMoney.Text & "','" & lblTuiFeiMoney.Text & "','" & lblTuiKuan.Text & "')"
            AdoNet.ExecuteTrans(sql)
            ' Print is enabled and settle disabled only after the commit, so the same figures
            ' cannot be settled twice from this screen.
            AdoNet.CommitTrans()
            ActiveX_Property.Enableds(True, cmdPrint, False, cmdJZ)
            Tip.Tip(0, 5) = "结帐完毕！"
        Catch ex As Exception
            ' A failure in any update or in the insert undoes all of them together.
            AdoNet.RollbackTrans()
            ' Paired with GetSeed before BeginTrans.
            app.ResetSeed()
            Tip.Tip(1, 5) = "系统进行结帐操作时发生错误！"
            Err.Disposal(ex)
        End Try
    End Sub

#End Region

End Class
