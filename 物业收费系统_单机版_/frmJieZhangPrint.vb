' Shows the stored settlement receipts of one cashier for one day and prints them. A cashier is
' picked in cboOperator and a day in DatePicker1, and these two choices fill cboReceipt from
' OperatorJieZhang. Picking a receipt loads its amounts into the labels. Printing then copies
' those labels and the combo texts into a cptJieZhang report. cmdPrint is enabled only after a
' receipt row has loaded without error, and it is disabled again whenever the labels are reset.
Imports ZalvaNor
Imports XP_Style_Control_Library
Imports App_Class_Library

Public Class frmJieZhangPrint
    ''' <summary>
    ''' Shared by every query on the form. The receipt lookup calls DataTableTo without using the
    ''' table it returns and then reads fields through RowItem on this same object.
    ''' </summary>
    Private adQuery As New ADO_Dot_Net(ApCls.ConnectString)

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmJieZhangPrint_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
    ''' <summary>
    ''' Puts "0.00" on the five amount labels and "0" on the four count labels, which match the
    ''' forms these labels take once a receipt is loaded.
    ''' </summary>
    Private Sub InitText()
        ActiveX_Property.Texts("0.00", Me.lblYuCun, Me.lblTuiFei, Me.lblXianJin, Me.lblShiShou, Me.lblTuiKuan, "0", Me.lblYouXiaoFee, Me.lblZhuoFeiFee, Me.lblYuChunMoney, Me.lblTuiFeiMoney)
    End Sub

    Private Sub frmJieZhangPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call InitText()
            ' The day starts as today, stored through the Morning format that the queries use as
            ' the start of the range.
            Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Morning) = Now()
            Me.cboReceipt.Clear()
            ' Lists only operators whose pope is 5 or less or null, ordered by uid, and shows unm
            ' with uid as item data.
            Me.cboOperator.DataSource("unm", "uid", "|", "", True) = AdoNet.DataTableTo("select * from operator where (pope<=5) or (pope is null) order by uid")
            ' Preselects the logged-in user as the cashier.
            Me.cboOperator.DataToItem(UserInfo.UID, Nothing, True)
            ' Only users whose PPD is above 3 may switch to another cashier; everyone else is
            ' fixed to their own receipts.
            Me.cboOperator.Enabled = UserInfo.PPD > 3
        Catch Ex As Exception
            Tip.Tip(0, 5) = "启动页面时发生错误！"
            Err.Disposal(Ex, False, "")
        End Try
    End Sub

    ''' <summary>
    ''' Any change of day clears the shown receipt, so Print is disabled until a new receipt is
    ''' picked from the reloaded list.
    ''' </summary>
    Private Sub DatePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatePicker1.ValueChanged
        Call InitText()
        ActiveX_Property.Enableds(False, Me.cmdPrint)
        ' Limits receipts to the selected cashier's code, from the Morning to the Night value of
        ' the chosen day, newest receipt number first. Single quotes in the code are doubled, and
        ' the # signs delimit date literals.
        Me.cboReceipt.DataSource("receiptno", "", "", "", True) = adQuery.DataTableTo( _
            "SELECT * FROM OperatorJieZhang " & _
        "WHERE (OperatorCode = '" & Replace(Me.cboOperator.ItemData(-1) & "", "'", "''") & "') and (daytime between #" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Morning) & "# and #" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Night) & "#) Order By receiptno Desc")
    End Sub

    Private Sub cboReceipt_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReceipt.SelectedChanged
        Try
            ' A negative index means nothing is selected, as after a list reload, so the labels
            ' fall back to zeros.
            If Me.cboReceipt.SelectedIndex < 0 Then
                Call InitText()
                ActiveX_Property.Enableds(False, Me.cmdPrint)
                Exit Sub
            End If
            ' Repeats the cashier and day filter and adds the receipt number, so the row read
            ' below belongs to the receipt shown under the current cashier and day.
            adQuery.DataTableTo("SELECT * FROM OperatorJieZhang " & _
                    "WHERE (OperatorCode = '" & Replace(Me.cboOperator.ItemData(-1) & "", "'", "''") & "') and (daytime between #" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Morning) & "# and #" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Night) & "#) And (receiptno='" & Replace(Me.cboReceipt.Text & "", "'", "''") & "')")
            With adQuery
                ' The five money fields go through Fun.Money with the 格式化为财务分 option, while the
                ' four count fields further down are passed through Val.
                Me.lblYuCun.Text = Fun.Money(.RowItem("yuchunjine"), Functions.MoneyDisposeEnum.格式化为财务分)
                Me.lblTuiKuan.Text = Fun.Money(.RowItem("tuikuanjine"), Functions.MoneyDisposeEnum.格式化为财务分)
                Me.lblXianJin.Text = Fun.Money(.RowItem("xianjinjine"), Functions.MoneyDisposeEnum.格式化为财务分)
                Me.lblTuiFei.Text = Fun.Money(.RowItem("tuifeijine"), Functions.MoneyDisposeEnum.格式化为财务分)
                Me.lblShiShou.Text = Fun.Money(.RowItem("shishoujine"), Functions.MoneyDisposeEnum.格式化为财务分)
                Me.lblYouXiaoFee.Text = Val(.RowItem("feiyongyouxiaoshu"))
                Me.lblZhuoFeiFee.Text = Val(.RowItem("feiyongzhuofeishu"))
                Me.lblYuChunMoney.Text = Val(.RowItem("zhijinyuchunshu"))
                Me.lblTuiFeiMoney.Text = Val(.RowItem("zhijintuifeishu"))
            End With
            ' Print is enabled only after all nine labels have been filled from the row.
            Call ActiveX_Property.Enableds(True, Me.cmdPrint)
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
            Call InitText()
            ActiveX_Property.Enableds(False, Me.cmdPrint)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same cashier and day filter as the date handler, but this reload has no Order By.
    ''' </summary>
    Private Sub cboOperator_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator.SelectedChanged
        Call InitText()
        ' The receipt list is reloaded for the new cashier, which drops the selection, so Print
        ' stays disabled until a receipt is chosen.
        Me.cboReceipt.DataSource("receiptno", "", "", "", True) = adQuery.DataTableTo( _
        "SELECT * FROM OperatorJieZhang " & _
    "WHERE (OperatorCode = '" & Replace(Me.cboOperator.ItemData(-1) & "", "'", "''") & "') and (daytime between #" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Morning) & "# and #" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Night) & "#)")
        ActiveX_Property.Enableds(False, Me.cmdPrint)
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        ' Re-runs the date handler so the receipt list is queried again for the current cashier
        ' and day.
        DatePicker1_ValueChanged(Me.DatePicker1, New EventArgs)
    End Sub

    ''' <summary>
    ''' Fills the report from the labels and combo texts on screen rather than from the database, so
    ''' the printout shows exactly what is displayed.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Tip.Tip(0, 0) = "进入打印程序..."
            Dim rpt As New cptJieZhang
            With rpt.Section3
                ' These names must match the text objects in Section3 of cptJieZhang.
                CType(.ReportObjects("text31"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.cboReceipt.Text '收据编号
                CType(.ReportObjects("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.ClienteleAlias & " 操作员结帐单收据"
                CType(.ReportObjects("Text5"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblYuCun.Text '其中
                CType(.ReportObjects("text35"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblTuiKuan.Text '其中
                CType(.ReportObjects("Text29"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblXianJin.Text
                CType(.ReportObjects("Text6"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblTuiFei.Text
                CType(.ReportObjects("Text7"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblShiShou.Text
                CType(.ReportObjects("Text17"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblYouXiaoFee.Text
                CType(.ReportObjects("Text27"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblZhuoFeiFee.Text
                CType(.ReportObjects("Text22"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblYuChunMoney.Text
                CType(.ReportObjects("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblTuiFeiMoney.Text
                ' Prints the cashier as the name followed by the code in parentheses, for example
                ' a name with code 07 gives "name(07)".
                CType(.ReportObjects("Text19"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.cboOperator.Text & "(" & Me.cboOperator.ItemData(-1) & ")"
                ' Only the day's Morning value is printed as the settlement date.
                CType(.ReportObjects("Text33"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "结帐日期：" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Morning)
            End With
            ' Opens the report in a preview window, where the user prints it from there.
            Dim frm As New frmPrintView(rpt)
            FCL.Show(frm, False)
            ' Makes sure the Return button is usable once the report has been handed off.
            Call ActiveX_Property.Enableds(True, Me.cmdReturn)
        Catch Ex As Exception
            Tip.Tip(1, 5) = "打印时发生错误！" & Ex.Message
        End Try

    End Sub

    Private Sub cmdPrint_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Enter
        ' Hints that pressing Enter while Print has focus prints without a preview.
        Tip.Tip(0, 0) = "回车/空格直接打印..."
    End Sub

    ''' <summary>
    ''' Enter fills the report the same way as a click, but it prints at once through frmPrintView
    ''' without showing it, then disposes both the viewer and the report.
    ''' </summary>
    Private Sub cmdPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marks the key as handled so the Enter press is not processed any further by the
            ' form.
            e.Handled = True
            Try
                Tip.Tip(0, 0) = "进入打印程序..."
                Dim rpt As New cptJieZhang
                With rpt.Section3
                    CType(.ReportObjects("text31"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.cboReceipt.Text '收据编号
                    CType(.ReportObjects("Text1"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = ApCls.ClienteleAlias & " 操作员结帐单收据"
                    CType(.ReportObjects("Text5"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblYuCun.Text '其中
                    CType(.ReportObjects("text35"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblTuiKuan.Text '其中
                    CType(.ReportObjects("Text29"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblXianJin.Text
                    CType(.ReportObjects("Text6"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblTuiFei.Text
                    CType(.ReportObjects("Text7"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblShiShou.Text
                    CType(.ReportObjects("Text17"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblYouXiaoFee.Text
                    CType(.ReportObjects("Text27"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblZhuoFeiFee.Text
                    CType(.ReportObjects("Text22"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblYuChunMoney.Text
                    CType(.ReportObjects("Text21"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.lblTuiFeiMoney.Text
                    CType(.ReportObjects("Text19"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Me.cboOperator.Text & "(" & Me.cboOperator.ItemData(-1) & ")"
                    CType(.ReportObjects("Text33"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = "结帐日期：" & Me.DatePicker1.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Morning)
                End With
                Dim frm As New frmPrintView(rpt)
                frm.Print()
                frm.Dispose()
                rpt.Dispose()
                ' Makes sure the Return button is usable after a direct print, as in the click
                ' path.
                Call ActiveX_Property.Enableds(True, Me.cmdReturn)
            Catch Ex As Exception
                Tip.Tip(1, 5) = "打印时发生错误！" & Ex.Message
            End Try
        End If
    End Sub

End Class
