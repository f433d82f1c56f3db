' Lets the user pick a stored receipt, see its community, owner, total and fee lines, and then
' preview or print it as a Crystal Reports receipt. Choosing a date range fills the receipt list.
' Selecting a receipt loads its header and grid lines, and the grid handler recomputes the total
' and enables printing. A timer can repeat the last receipt-list query. Each user's auto-refresh
' flag and interval are kept between sessions.
Partial Public Class frmItemChargePrint

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器中必需的
        InitializeComponent()

    End Sub

#End Region
    ''' <summary>
    ''' Both settings are keyed by the user ID, so each user keeps their own values. The flag is
    ''' saved on every toggle, and the interval only when the form closes.
    ''' </summary>
    Private apCHK As New App_Class_Library.AppConfig(UserInfo.UID & "项目收费打印页面自动刷新")
    Private apChkValue As New App_Class_Library.AppConfig(UserInfo.UID & "项目收费打印页面自动刷新值")
    ''' <summary>
    ''' This connection serves only the receipt list, which lets the timer re-run that same query
    ''' through ReLoad.
    ''' </summary>
    Private adRefresh As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
    Private Ad As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

#Region "网格表"
    ''' <summary>
    ''' Row 0 is the header, so data rows run from 1 to RowCounts-1. For example, with RowCounts =
    ''' 3, rows 1 and 2 are summed. With RowCounts = 1, the total is 0 and printing is disabled.
    ''' </summary>
    Private Sub grdFee_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Dim i As Integer
        Dim ZongJE As Double
        For i = 1 To RowCounts - 1
            ' Val turns a blank or non-numeric subtotal into 0 instead of failing.
            ZongJE = ZongJE + Val(grd.CellText(i, grd.ToCol("费用小计")))
        Next
        txtTotal.Text = Fun.Money(ZongJE, 0)
        cmdPrint.Enabled = RowCounts > 1
    End Sub
#End Region

#Region "窗体负载"
    Private Sub frmItemChargePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboXiaoQu.DataSource("caption", "code", "", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            dtp.Value(4) = Date.Today
            chk.Checked = Fun.Bool(apCHK.Parameter(""))
            Dim ss As Integer = Val(apChkValue.Parameter(""))
            ' A missing stored interval gives Val("") = 0, as does a non-positive one, so the
            ' interval falls back to 5 seconds.
            If ss <= 0 Then ss = 5
            scb.Value = ss
            grd.Rows = 1
        Catch ex As Exception
            Err.Disposal(ex, True, "")
        End Try
    End Sub
#End Region

#Region "自动刷新控件"
    Private Sub chk_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk.CheckChanged
        ' The timer runs, and the interval scroller is usable and visible, only while auto-refresh
        ' is checked.
        Enableds(chk.Checked, scb, tmrRefresh)
        Visibles(chk.Checked, scb)
        apCHK.Parameter("") = Fun.Bit(chk.Checked)
    End Sub
    Private Sub scb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scb.ValueChanged
        ' The scroller is in seconds and the timer in milliseconds, so 5 becomes 5000.
        tmrRefresh.Interval = scb.Value * 1000
        chk.Text = "自动刷新(每" & scb.Value & "秒)"
    End Sub
    Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        ' No refresh happens until a receipt-list query has been stored to reload.
        If adRefresh.ReloadString = "" Then Exit Sub
        ' The focused control is saved and restored so a background refresh does not take focus
        ' from the user.
        Dim o As Object = Me.ActiveControl
        cboBill.DataSource("receiptno", "", "", "", True) = adRefresh.ReLoad("")
        ' Reloading the list drops the current selection, so the header fields and grid are
        ' cleared to match.
        Texts("", cboXiaoQu, txtName, txtTotal)
        grd.Rows = 1
        Tip.Tip(0, 4) = Format(Now, "hh:mm:ss") & "刷新完毕！"
        Me.ActiveControl = o
    End Sub
#End Region

#Region "单据"
    Private Sub dtp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtp.ValueChanged
        Dim mysql, where As String
        If dtp.Value(4) = "" Then
            where = ""
        Else
            ' Returned receipts are excluded only when a start date is given. An empty start date
            ' lists every receipt.
            where = "where IsReturn<>'1' and daytime between #" & dtp.Value(4) & "# And #" & dtp.Value(2) & "#"
        End If
        mysql = "select receiptno from feesumtable_pri " & where & " Order by receiptno desc"
        cboBill.DataSource("receiptno", "", "", "", True) = adRefresh.DataTableTo(mysql)
    End Sub
    Private Sub cboBill_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBill.SelectedChanged
        If cboBill.SelectedIndex < 0 Then
            Texts("", cboXiaoQu, txtName, txtTotal)
            grd.Rows = 1
        Else
            With Ad
                ' Single quotes in the receipt number are doubled so they cannot end the SQL
                ' string literal early.
                .DataTable = .DataSetNew("feesumtable_pri", "select * from feesumtable_pri where receiptno='" & Replace(cboBill.Text, "'", "''") & "'").Tables("feesumtable_pri")
                If .Counts("") > 0 Then
                    cboXiaoQu.DataToItem(.RowItem("xiaoqucode"), Nothing, True)
                    txtName.Text = .RowItem("ownername")
                    txtTotal.Text = .RowItem("sumfee")
                    grd.DataSource(False, True, False, False) = .DataSetTo("feesumtable", "select [year],[month],code,caption,lastreading,thisreading,amount,feerate,fee from feesumtable where receiptno='" & Replace(cboBill.Text, "'", "''") & "' order by no").Tables("feesumtable")
                    If grd.Rows = 1 Then Tip.Tip(0, 5) = "系统没有查询到该收据的相应收费项目！"
                    Enableds(grd.Rows > 1, cmdPrint)
                Else
                    Tip.Tip(0, 5) = "系统没有查询到对应的收据号！可能该收据已经转存！"
                    Texts("", cboXiaoQu, txtName, txtTotal)
                    grd.Rows = 1
                    Enableds(False, cmdPrint)
                End If
            End With
        End If
    End Sub
#End Region

#Region "打印"
    ''' <summary>
    ''' Returns False only when an exception is raised. An empty number, or a receipt with no header
    ''' or no lines, still returns True, so callers disable the button and move focus in those cases
    ''' too. The form stays disabled during the work and is re-enabled in Finally.
    ''' </summary>
    Private Function PrintShouFei(ByVal ReceiptNo As String, ByVal PrintView As Boolean) As Boolean
        Try
            If ReceiptNo = "" Then Return True
            Me.Enabled = False
            Dim adPrint As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
            With adPrint
                .DataSetNew("feesumtable_pri", "select * from feesumtable_pri where receiptno='" & Replace(ReceiptNo, "'", "''") & "'")
                .DataSetTo("feesumtable", "select * from feesumtable where receiptno='" & Replace(ReceiptNo, "'", "''") & "' order by no")
                ' The receipt is printed only when both the header table and the line table have
                ' rows.
                If .Counts("feesumtable_pri") > 0 AndAlso .Counts("feesumtable") > 0 Then
                    Dim rpt As New cptShouFeiShouJu
                    Dim t As CrystalDecisions.CrystalReports.Engine.TextObject
                    t = rpt.Section7.ReportObjects("text14")
                    t.Text = ApCls.Clientele                            '标头
                    t = rpt.Section6.ReportObjects("text2")
                    t.Text = "[" & cboXiaoQu.Text & "] 住宅小区缴费收据"                  '标头

                    Dim f As New App_Class_Library.frmPrintView(rpt, .DataSet)
                    ' For a preview, the window and report are left open for the user. For direct
                    ' printing, both are disposed right after printing.
                    If PrintView Then
                        f.Text = "物业缴费收据"
                        FCL.Show(f, False)
                    Else '打印
                        f.Print()
                        f.Dispose()
                        rpt.Dispose()
                    End If
                    Return True
                Else
                    Tip.Tip(0, 5) = "没有可以打印的数据！"
                    MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Exclamation)
                    Return True
                End If
            End With
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("打印收据号为" & ReceiptNo & "的收据时发生错误！" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OKOnly)
            Return False
        Finally
            Me.Enabled = True
        End Try
    End Function
    ''' <summary>
    ''' A mouse click opens a preview, while Enter or Space in the KeyDown handler prints directly
    ''' without a preview.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If PrintShouFei(cboBill.Text, True) Then
            Enableds(False, cmdPrint)
            Focusing(cboXiaoQu, 0)
        End If
    End Sub
    Private Sub cmdPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmdPrint.KeyDown
        Select Case e.KeyCode
            ' Key code 13 is Enter and key code 32 is Space.
            Case 13, 32
                If PrintShouFei(cboBill.Text, False) Then
                    Enableds(False, cmdPrint)
                    Focusing(cboXiaoQu, 0)
                End If
        End Select
    End Sub
    Private Sub cmdPrint_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Enter
        Tip.Tip(0, 5) = "回车直接打印，鼠标单击预览！"
    End Sub
#End Region

#Region "刷新和返回"
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The manual refresh runs the timer handler, so it has the same rule of doing nothing
        ' until a list query has run.
        tmrRefresh_Tick(Me, New System.EventArgs)
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        [Close]()
    End Sub
#End Region

#Region "窗体关闭"
    Private Sub frmItemChargePrint_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' The interval is saved only here, so changes made on a form that does not close through
        ' this event are lost.
        apChkValue.Parameter("") = scb.Value
        FCL.UnLoad(Me)
    End Sub
#End Region

#Region "查找收据"
    ''' <summary>
    ''' Cancelling the dialog returns focus to the receipt list. Accepting it with a valid date sets
    ''' the start date first and then the receipt number. If the date is not valid, nothing changes.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim f As New frmReceiptFind
        f.ShowDialog()
        If f.IsOK = False Then
            Focusing(cboBill, 0)
        Else
            If IsDate(f.DayTime) Then
                dtp.Value(4) = CType(f.DayTime, Date)
                cboBill.Text = f.ReceiptNo
            End If
        End If
    End Sub
#End Region

End Class
