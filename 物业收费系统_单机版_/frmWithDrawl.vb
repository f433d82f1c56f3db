' Voids a paid property-fee receipt, credits its total to the owner's account as cash, and prints
' the resulting slips. Choosing a date fills the receipt list with that day's receipts that have
' not been returned. Choosing a receipt loads its header into the text boxes and its fee lines
' into the grid. The void runs in one transaction: it adds an owner_account credit row, copies
' each fee line and the header into the _Return tables with negated amounts under a new refund
' number, and flags the originals. The two new numbers are kept in fields, and the print button or
' key reads them afterwards.
Imports CrystalDecisions.CrystalReports.Engine
Imports App_Class_Library
Imports ZalvaNor

Public Class frmWithDrawl
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()

    End Sub

    Private Sub frmWithDrawl_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)

    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Grid row 0 is the header, so a count above 1 means at least one fee line is shown. In
        ' that case void is enabled, and print stays disabled until a void succeeds.
        ActiveX_Property.Enableds(RowCounts > 1, Me.cmdExec, False, Me.cmdPrint)
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim frm As New frmReceiptFind()

        frm.ShowDialog()
        If frm.IsOK Then
            If IsDate(frm.DayTime) = True Then
                ' The date is set first because its change handler reloads the receipt list. The
                ' receipt number can only match an entry after that reload.
                Me.dtp.Value = CDate(frm.DayTime)
                Me.cboBill.Text = frm.ReceiptNo
            End If
        Else
            ActiveX_Property.Focusing(Me.cboBill)
        End If
    End Sub

    ''' <summary>
    ''' Daily counters with a "0000" format: snAccount numbers the new owner_account credit row, and
    ''' tmpNo numbers the refund receipt.
    ''' </summary>
    Dim snAccount As New ZalvaNor.SeedNumber("资金帐户序号", ApCls.ConnectString, ZalvaNor.SeedNumber.SeedTypeEnum.Days, "0000")
    Dim tmpNo As New ZalvaNor.SeedNumber("物业退费收据号", ApCls.ConnectString, ZalvaNor.SeedNumber.SeedTypeEnum.Days, "0000")
    ''' <summary>
    ''' Filled by cmdExec_Click and read by both print handlers; an empty value makes that slip be
    ''' skipped.
    ''' </summary>
    Dim receiptno_shoufei, receiptno_yufukuan As String
    ''' <summary>
    ''' adRefresh holds the receipt-list query so Button1 can re-run it; Ad holds the currently
    ''' selected receipt.
    ''' </summary>
    Dim adRefresh As New ADO_Dot_Net(ApCls.ConnectString)
    Dim Ad As New ADO_Dot_Net(ApCls.ConnectString)

    '把单引号加倍，供 SQL 字符串常量使用
    Private Function SqlText(ByVal Value As Object) As String
        ' Appending "" turns Nothing into an empty string before quotes are doubled, so O'Neil
        ' becomes O''Neil.
        Return (Value & "").Replace("'", "''")
    End Function

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExec.Click
        Dim ADOX As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
        Dim Index As Integer, SQL As String, YuE As Single
        Try
            If MsgBox("您确定要作废[" & cboBill.Text & "]收据吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            ' Cleared before anything else, so a failed void leaves nothing for the print handlers
            ' to print.
            receiptno_shoufei = "" : receiptno_yufukuan = ""

            YuE = 0
            ' The owner's current balance is summed before the credit is added. The running total
            ' later becomes the balance shown on the refund header.
            AdoNet.DataTableTo("select sum(balance) as balance from owner_account where code='" & SqlText(txtID.Text) & "'")
            If AdoNet.Counts > 0 Then YuE = Val(AdoNet.RowItem("balance"))

            ADOX.BeginTrans()
            ' GetSeed's results go into the fields used for printing, while the inserts below
            ' write the counters' Seed values.
            receiptno_yufukuan = snAccount.GetSeed
            receiptno_shoufei = tmpNo.GetSeed
            With ADOX
                .ExecuteTrans("Insert Into Owner_Account ([ID],code,balance,ucase,daytime,jiaokuanren,shoukuanren,description,jiaokuanfangshi,isjiaokuan,IsJieZhang) Values ('" & snAccount.Seed & "','" & SqlText(txtID.Text) & "'," & Val(Me.txtTotal.Text) & ",'" & Fun.UCaseMoney(txtTotal.Text) & "','" & Fun.DayTime(Now) & "','" & SqlText(Me.txtName.Text) & "','" & UserInfo.UID & "','" & "回退" & SqlText(Me.cboBill.Text) & "票据费用时转入的现金" & "','现金转存','1','0')")
            End With
            ' For example, a balance sum of 200 plus a receipt total of 150 gives 350, which is
            ' written as ZhangHuYuE.
            YuE += Val(Me.txtTotal.Text)

            For Index = 1 To grd.Rows - 1
                ' This condition identifies one original fee line by owner, fee code, estate,
                ' year, month and receipt number. It is reused for the copy, the update of the
                ' copy, and the flag on the original.
                SQL = "OwnerCode='" & SqlText(txtID.Text) & "'" & _
                      "   And Code='" & SqlText(grd.CellText(Index, grd.ToCol("费用编码"))) & "'" & _
                      "   And XiaoQuCode='" & SqlText(cboXiaoQu.ItemData()) & "'" & _
                      "   And [Year]='" & SqlText(grd.CellText(Index, grd.ToCol("年度"))) & "'" & _
                      "   And [Month]='" & SqlText(grd.CellText(Index, grd.ToCol("月份"))) & "'" & _
                      "   And Receiptno='" & SqlText(Me.cboBill.Text) & "'"

                ' The copy keeps the old receipt number until the next statement renames it. That
                ' is why the next statement can find it with the same condition, and why later
                ' rows cannot match it again.
                ADOX.ExecuteTrans("Insert Into FeeSumTable_Return Select * From FeeSumTable Where " & SQL)
                ' A non-zero quantity or fee gets a leading minus, so "12.5" becomes '-12.5'. A
                ' zero value becomes an empty string.
                ADOX.ExecuteTrans("Update FeeSumTable_Return Set ReceiptNo='" & tmpNo.Seed & "', " & _
                                  "   Amount='" & IIf(Val(grd.CellText(Index, grd.ToCol("计费用量"))) <> 0, "-" & SqlText(grd.CellText(Index, grd.ToCol("计费用量"))), "") & "', " & _
                                  "   Fee='" & IIf(Val(grd.CellText(Index, grd.ToCol("费用小计"))) <> 0, "-" & SqlText(grd.CellText(Index, grd.ToCol("费用小计"))), "") & "'" & _
                                  " Where " & SQL)
                ' Setting IsCharged back to '0' marks the original fee line as unpaid again.
                ADOX.ExecuteTrans("Update FeeSumTable Set IsCharged='0' Where " & SQL)

            Next

            ADOX.ExecuteTrans("Insert Into FeeSumTable_PRI_Return Select * From FeeSumTable_PRI Where receiptno='" & SqlText(Me.cboBill.Text) & "'")
            ' The header copy gets the refund number, the negated total (150 becomes '-150'), its
            ' amount in words, the current time and the new balance.
            ADOX.ExecuteTrans("UPdate FeeSumTable_PRI_Return Set Receiptno='" & tmpNo.Seed & "',IsCheckOuted='0',SumFee='-" & SqlText(txtTotal.Text) & "',Ucase='" & Fun.UCaseMoney("-" & txtTotal.Text) & "',DayTime=#" & Now.ToString & "#,ZhangHuYuE='" & Fun.Money(YuE) & "' Where receiptno='" & SqlText(Me.cboBill.Text) & "'")
            ' Setting IsReturn='1' on the original keeps it out of the date-filtered list from now
            ' on, and ReturnReceipt links it to the refund.
            ADOX.ExecuteTrans("Update FeeSumTable_PRI Set IsReturn='1',ReturnReceipt='" & tmpNo.Seed & "' Where receiptno='" & SqlText(Me.cboBill.Text) & "'")
            ADOX.CommitTrans()

            ' The voided receipt is taken out of the list here, so it cannot be picked again
            ' without a reload.
            cboBill.ItemRemoveAt(Me.cboBill.SelectedIndex)
            cboBill.Text = ""

            Tip.Tip(0, 5) = "退费成功！退费费用已经转入该居民的帐户！"
            MsgBox(Tip.Tip, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            ActiveX_Property.Enableds(False, Me.cmdExec, True, Me.cmdPrint)
            ActiveX_Property.Focusing(Me.cmdPrint)
        Catch ex As Exception
            ' Nothing is kept on any failure, and both counters are reset as well.
            ADOX.RollbackTrans()
            tmpNo.ResetSeed()
            snAccount.ResetSeed()
            Tip.Tip(1, 5) = "执行作废时发生错误！" & ex.Message
            Err.Disposal(ex, True, Tip.Tip)
        End Try
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Tip.Tip() = "进入打印预付款收据程序..."
            ' The form stays disabled while printing. Each print routine returns False only on an
            ' exception, and that stops the sequence. The Finally block enables the form again
            ' even after the early Exit Sub.
            Me.Enabled = False
            If Me.receiptno_yufukuan <> "" Then
                If Me.PrintYuFuKuan(receiptno_yufukuan, True) = False Then Tip.Tip(1, 5) = "打印预付款收据时发生错误！" : Exit Sub
            End If
            If Me.receiptno_shoufei <> "" Then
                If Me.PrintTuiFei(receiptno_shoufei, True) = False Then Tip.Tip(1, 5) = "打印交费收据时发生错误！" : Exit Sub
            End If
            Me.Enabled = True
            ActiveX_Property.Enableds(False, Me.cmdExec, True, Me.cmdPrint)
            ActiveX_Property.Focusing(Me.cboBill)

        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("执行打印程序时发生错误！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Finally
            Me.Enabled = True
        End Try
    End Sub

#Region "打印预付款收据"
    '打印住户预付款收据
    Private Function PrintYuFuKuan(ByVal ReceiptNo As String, ByVal PrintView As Boolean) As Boolean
        Try
            ' An empty number or a missing row counts as success, so the caller still goes on to
            ' the second slip.
            If ReceiptNo = "" Then Return True
            Dim AdoNet As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
            ' The join adds the house code from xiaoqu_yezhuinfo as fangcode next to the account
            ' row whose ID is the new credit number.
            AdoNet.DataTableTo("select yz.code as fangcode,ow.* from owner_account as ow,xiaoqu_yezhuinfo as yz where yz.ID=ow.code and ow.id='" & SqlText(ReceiptNo) & "'")

            If AdoNet.Counts <= 0 Then
                Tip.Tip(0, 5) = "没有可以打印的数据！" : MsgBox(Tip.Tip, vbExclamation + vbOKOnly) : Return True
            End If

            Dim crp As New cptYuFuKuanBill
            Dim txt As TextObject
            txt = crp.Section3.ReportObjects("text1")
            txt.Text = ApCls.ClienteleAlias & " 帐户预存收据"
            txt = crp.Section3.ReportObjects("text14")
            txt.Text = ApCls.Clientele

            ' A preview is shown modelessly and left open. A direct print disposes the viewer and
            ' the report right after printing.
            Dim frm2 As New frmPrintView(crp, AdoNet.DataTable)
            If PrintView = True Then
                frm2.Text = "业主帐户收据打印"
                FCL.Show(frm2)
            Else
                frm2.Print()
                frm2.Dispose()
                crp.Dispose()
            End If

            Return True

        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("打印收据号为" & ReceiptNo & "的交款收据时发生错误！" & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return False
        End Try
    End Function
#End Region

#Region "打印退费收据"
    '打印物业退费收据
    Private Function PrintTuiFei(ByVal ReceiptNo As String, ByVal PrintView As Boolean) As Boolean
        Try
            If ReceiptNo = "" Then Return True

            Me.Enabled = False

            Dim AdoNet As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
            ' The DataSet table names feesumtable_pri and feesumtable are filled from the _Return
            ' copies. The receipt is printed only if both the header and its lines exist.
            AdoNet.DataSetNew("feesumtable_pri", "select * from feesumtable_pri_return where receiptno='" & SqlText(ReceiptNo) & "'")
            AdoNet.DataSetTo("feesumtable", "select * from feesumtable_return where receiptno='" & SqlText(ReceiptNo) & "' order by no")

            If AdoNet.Counts("feesumtable_pri") <= 0 OrElse AdoNet.Counts("feesumtable") <= 0 Then
                Tip.Tip(0, 5) = "没有可以打印的数据！" : MsgBox(Tip.Tip, vbExclamation + vbOKOnly) : Return True
            End If

            Dim crp As New cptTuiFeiBill
            Dim txt As TextObject
            txt = crp.Section7.ReportObjects("text14")
            txt.Text = ApCls.Clientele
            txt = crp.Section6.ReportObjects("text2")
            txt.Text = "[" & Variable.CurrentXiaoQuName & "] 住宅小区退费收据"

            ' The whole DataSet is passed so the report gets both the header and the line tables.
            Dim frm2 As New frmPrintView(crp, AdoNet.DataSet)
            If PrintView = True Then
                frm2.Text = "物业退费收据打印"
                FCL.Show(frm2)
            Else
                frm2.Print()
                frm2.Dispose()
                crp.Dispose()
            End If

            Return True
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("打印收据号为" & ReceiptNo & "的收据时发生错误！" & vbNewLine & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return False
        Finally
            Me.Enabled = True
        End Try
    End Function
#End Region

    Private Sub dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged
        Dim _sqlexpress, sql As String
        ' An empty date removes the filter, so all receipts not filtered out are listed. Otherwise
        ' the range runs from the chosen date to its Night-format value, using Jet-style #
        ' literals. Receipts already returned are excluded, and the newest come first.
        If dtp.Value = "" Then
            _sqlexpress = ""
        Else
            _sqlexpress = "where IsReturn<>'1' and daytime between #" & dtp.Value & "# And #" & dtp.Value(XP_Style_Control_Library.DatePicker.FormatEnum.Night) & "#"
        End If
        sql = "select receiptno from feesumtable_pri " & _sqlexpress & " Order by receiptno desc"
        ' Running the query through adRefresh also gives Button1 something to reload.
        Me.cboBill.DataSource("receiptno", "", "", "", True) = Me.adRefresh.DataTableTo(sql)
    End Sub

    Private Sub cboBill_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBill.SelectedChanged
        Try
            ' A negative index means the text does not match a listed receipt, so every field and
            ' the grid are cleared.
            If cboBill.SelectedIndex < 0 Then
                ActiveX_Property.Texts("", cboXiaoQu, txtName, txtTotal, txtID, txtCode, txtYuE)
                Me.grd.Rows = 1
                Exit Sub
            End If

            Ad.DataTable = Ad.DataSetNew("feesumtable_pri", "select * from feesumtable_pri where receiptno='" & SqlText(cboBill.Text) & "'").Tables("feesumtable_pri")
            If Ad.Counts > 0 Then
                cboXiaoQu.DataToItem(Ad.RowItem("xiaoqucode"))
                txtName.Text = Ad.RowItem("ownername")
                txtTotal.Text = Ad.RowItem("sumfee")
                txtID.Text = Ad.RowItem("ownercode")
                ' The owner's house code comes from xiaoqu_yezhuinfo by owner ID; appending ""
                ' turns a missing value into an empty string.
                txtCode.Text = AdoNet.DataRowTo("select code from xiaoqu_yezhuinfo where ID='" & SqlText(txtID.Text) & "'")("code") & ""
                txtYuE.Text = Fun.Money(Ad.RowItem("zhanghuyue"))

                Me.grd.DataSource(False, True, False, False) = Ad.DataSetTo("feesumtable", "select year,month,code,caption,lastreading,thisreading,amount,feerate,fee from feesumtable where receiptno='" & SqlText(cboBill.Text) & "' order by no").Tables("feesumtable")
                ' A header without lines leaves only the grid header row, and void stays disabled.
                If Me.grd.Rows = 1 Then Tip.Tip(0, 5) = "系统没有查询到该收据的相应收费项目！"

                ActiveX_Property.Enableds(Me.grd.Rows > 1, Me.cmdExec)
            Else
                ' The header was not found, so the fields are cleared and void is disabled.
                Tip.Tip(0, 5) = "系统没有查询到对应的收据号！可能该收据已经转存！"
                ActiveX_Property.Texts("", cboXiaoQu, txtName, txtTotal)
                Me.grd.Rows = 1
                ActiveX_Property.Enableds(False, Me.cmdExec)
            End If

        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            Err.Disposal(ex, False)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The refresh only runs once adRefresh holds a query, which happens after the first date
        ' change. The focused control is put back afterwards.
        If Me.adRefresh.ReloadString <> "" Then
            Dim ctr As Object = Me.ActiveControl

            cboBill.DataSource("receiptno", "", "", "", True) = Me.adRefresh.ReLoad
            ActiveX_Property.Texts("", cboXiaoQu, txtName, txtTotal, txtID, txtCode, txtYuE)
            Me.grd.Rows = 1
            ActiveX_Property.Enableds(False, cmdExec, cmdPrint)

            Tip.Tip(0, 4) = "刷新完毕！"
            Me.ActiveControl = ctr
        End If
    End Sub

    Private Sub frmWithDrawl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Setting the date to today triggers the list load through dtp_ValueChanged.
            Me.cboXiaoQu.DataSource("caption", "code", "", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            Me.dtp.Value() = Date.Today
            Me.grd.Rows = 1
        Catch ex As Exception
            Err.Disposal(ex, True)
        End Try

    End Sub

    Private Sub cmdPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        Select Case e.KeyCode
            ' Space or Enter on the print button prints straight to the printer. A click shows
            ' previews instead.
            Case Keys.Space, Keys.Enter
                Try
                    Tip.Tip() = "进入打印预付款收据程序..."
                    Me.Enabled = False
                    If Me.receiptno_yufukuan <> "" Then
                        If Me.PrintYuFuKuan(receiptno_yufukuan, False) = False Then Tip.Tip(1, 5) = "打印预付款收据时发生错误！" : Exit Sub
                    End If
                    If Me.receiptno_shoufei <> "" Then
                        If Me.PrintTuiFei(receiptno_shoufei, False) = False Then Tip.Tip(1, 5) = "打印交费收据时发生错误！" : Exit Sub
                    End If
                    Me.Enabled = True
                    ActiveX_Property.Enableds(False, Me.cmdExec, True, Me.cmdPrint)
                    ActiveX_Property.Focusing(Me.cboBill)

                Catch ex As Exception
                    Tip.Tip(1, 5) = ex.Message
                    MsgBox("执行打印程序时发生错误！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Finally
                    Me.Enabled = True
                End Try
        End Select

    End Sub
End Class
