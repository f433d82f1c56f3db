' Builds a yearly fee report for one district with one row per month. SetCols turns the fee items
' found in the statistics result table into paid and unpaid column pairs. cmdStat_Click fills
' those columns for the chosen year, adds subtotals and a payment rate, then appends a totals row.
' Choosing a district starts a def_FeeItem_Statistic job in the background, and when it reports
' success, thdQuery_ThreadEvent rebuilds the columns. Rows can only be filled after SetCols has
' run, because values are placed by the fee-code keys it writes into the grid.
Imports ZalvaNor
Imports XP_Style_Control_Library

Public Class frmYearReport
    Inherits System.Windows.Forms.Form


#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub


#End Region
    Private sz As Size

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmYearReport_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub frmYearReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim i As Integer
            ' The year list is fixed at 2000 to 2050, so a current year outside that range leaves
            ' nothing selected and cmdStat_Click then exits early.
            For i = 2000 To 2050
                cboYear.NewItem(i, i)
            Next
            cboYear.Text = Now.Year
            cboXiaoQu.DataSource("caption", "code") = AdoNet.DataTableTo("select caption,code from xiaoqu_infotable order by code")
            cboXiaoQu.DataToItem(CurrentXiaoQuCode)
            ' The district can only be changed when UserInfo.PPD is 4 or more; otherwise it stays
            ' on CurrentXiaoQuCode.
            cboXiaoQu.Enabled = UserInfo.PPD >= 4
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载页面错误：" & ex.Message
        End Try
        ' Runs outside the Try, so the columns are still built even if filling the combo boxes
        ' failed.
        SetCols()
    End Sub
    ''' <summary>
    ''' Fee item columns from the statistics result; ThreadEvent builds them again once the job has rebuilt it.
    ''' </summary>
    Private Sub SetCols()
        Dim i As Integer
        Try
            AdoNet.DataTableTo("Select DISTINCT fs.FeeItemCode as code,fi.caption From def_FeeItem_Statistc_Result as fs,FeeItem as fi Where fs.FeeItemCode=fi.code Order By FeeItemCode")
            With grd
                '设置列宽
                .RowHeight(0) = 0
                ' Row 0 has height 0 and holds the column keys: the fee code for paid columns and
                ' "N" plus the code for unpaid ones, which cmdStat_Click looks up with SelectCol.
                .MergeRow(1) = True
                .MergeCol(0) = True
                .CellText(1, 0) = "月份"
                .CellText(2, 0) = "月份"

                ' With n fee items this gives 2n+4 columns. For example, with n=3: 10 columns,
                ' paid 1–3, paid subtotal 4, unpaid 5–7, unpaid subtotal 8, rate 9.
                .Cols = (AdoNet.Counts() + 1) * 2 + 2
                For i = 0 To AdoNet.Counts() - 1

                    .CellText(0, i + 1) = AdoNet.RowItem(i, "code")
                    .CellText(1, i + 1) = "已交费用"
                    .CellText(2, i + 1) = AdoNet.RowItem(i, "Caption")

                    .CellText(0, i + AdoNet.Counts() + 2) = "N" & AdoNet.RowItem(i, "code")
                    .CellText(1, i + AdoNet.Counts() + 2) = "未交费用"
                    .CellText(2, i + AdoNet.Counts() + 2) = AdoNet.RowItem(i, "Caption")

                Next
                ' After the loop, i equals n (or 0 when there are no items), so these labels land
                ' on the subtotal columns n+1 and 2n+2, with the rate at 2n+3.
                .CellText(1, i + 1) = "已交费用"
                .CellText(2, i + 1) = "小计"
                .CellText(1, i + AdoNet.Counts() + 2) = "未交费用"
                .CellText(2, i + AdoNet.Counts() + 2) = "小计"

                .CellText(1, i + AdoNet.Counts() + 3) = "交费率"
                .CellText(2, i + AdoNet.Counts() + 3) = "交费率"
                .MergeCol(i + AdoNet.Counts() + 3) = True

                .Alignment(-1) = EditGrid.TypeAlignment.Center_Center
                ' Sets widths for every column except the month column and the rate column.
                For i = 1 To .Cols - 2
                    .ColWidth(i) = 80
                Next
            End With

        Catch ex As Exception
            Tip.Tip(1, 5) = "加载页面错误：" & ex.Message
        End Try
    End Sub
    Private Sub cmdStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStat.Click
        Dim i, j As Integer
        Dim Months As Int16
        Dim sI, sO As Single
        Try
            ' Cutting back to the three header rows clears any earlier results.
            Me.grd.Rows = 3

            If cboYear.SelectedIndex < 0 Then Exit Sub

            Tip.Tip(0, 0) = "统计中..."
            With grd

                AdoNet.DataTableTo("Select DISTINCT Month From def_FeeItem_Statistc_Result Where Year='" & Replace(cboYear.Text, "'", "''") & "' Order By Month")
                ' One row per month that has data, starting at row 3.
                .Rows = AdoNet.Counts() + 3
                For i = 0 To AdoNet.Counts() - 1
                    .CellText(i + 3, 0) = AdoNet.RowItem(i, "month")
                Next

                ' Cols is always even, so Cols/2 is exact. With 10 columns this shades columns 5
                ' to 8, the unpaid block and its subtotal.
                For i = (.Cols / 2) To .Cols - 2
                    .CellBackColor(-1, i) = System.Drawing.Color.MistyRose
                Next

                AdoNet.DataTableTo("Select Month,FeeItemCode as code,sum(ShiJiao) as SJ,sum(WeiJiao) as WJ From def_FeeItem_Statistc_Result Where [Year]='" & Replace(cboYear.Text, "'", "''") & "' Group By FeeItemCode,Month Order By Month,FeeItemCode")
                For i = 0 To AdoNet.Counts() - 1
                    ' SelectRow finds the row whose column 0 holds this month. SelectCol finds the
                    ' column whose hidden row 0 holds the key.
                    Months = .SelectRow(0, AdoNet.RowItem(i, "month"))
                    .CellText(Months, .SelectCol(0, AdoNet.RowItem("code"))) = Fun.Money(AdoNet.RowItem("sj"))
                    .CellText(Months, .SelectCol(0, "N" & AdoNet.RowItem("code"))) = Fun.Money(AdoNet.RowItem("wj"))
                Next

                For i = 3 To .Rows - 1
                    sO = 0
                    sI = 0
                    ' With 10 columns, j runs 1 to 3, summing paid columns 1–3 into sO and unpaid
                    ' columns 5–7 (j+4) into sI. It leaves j at 4, the paid subtotal column.
                    For j = 1 To .Cols / 2 - 2
                        sO += Val(.CellText(i, j))
                        sI += Val(.CellText(i, j + .Cols / 2 - 1))
                    Next
                    .CellText(i, j) = Fun.Money(sO)
                    .CellText(i, .Cols - 2) = Fun.Money(sI)
                    ' When a month has no paid and no unpaid amount, this is 0/0 on Double, which
                    ' yields NaN rather than an exception.
                    .CellText(i, .Cols - 1) = Fun.Format(Val(.CellText(i, j)) / (Val(.CellText(i, j)) + Val(.CellText(i, .Cols - 2))) * 100, "0.00")

                Next

                ' The totals row is added last. Its sums read rows 3 to Rows-2, so they leave out
                ' the totals row itself.
                .Rows += 1
                .Row = .Rows - 1
                For i = 1 To .Cols - 2
                    sO = 0
                    For j = 3 To .Rows - 2
                        sO += Val(.CellText(j, i))
                    Next
                    .CellText(-1, i) = Fun.Money(sO)
                Next
                .CellText(-1, 0) = "合计："

                .CellBackColor(.Row, -1) = System.Drawing.Color.LightGreen

                ' The overall rate is paid subtotal / (paid + unpaid subtotals) × 100. With 10
                ' columns that uses columns 4 and 8.
                .CellText(.Row, .Cols - 1) = Fun.Format(Val(.CellText(-1, (.Cols / 2 - 1))) / (Val(.CellText(-1, (.Cols - 2))) + Val(.CellText(-1, (.Cols / 2 - 1)))) * 100, "0.00")
            End With

            ' Rows is at least 4 by this point, so the buttons are enabled whenever statistics
            ' finish without error.
            ActiveX_Property.Enableds(grd.Rows > 1, cmdPRV, cmdPRT)
            Tip.Tip(0, 5) = "统计完毕..."
        Catch ex As Exception
            Tip.Tip(1, 5) = "统计错误：" & ex.Message
        End Try

    End Sub
    Private WithEvents thdQuery As def_FeeItem_Statistic
    Private Sub thdQuery_ThreadEvent(ByVal m_Return As Boolean) Handles thdQuery.ThreadEvent
        ' The job raises this on its own thread: the screen is updated on the UI thread.
        If InvokeRequired Then BeginInvoke(New Action(Of Boolean)(AddressOf thdQuery_ThreadEvent), m_Return) : Exit Sub
        If m_Return Then
            SetCols()
            Tip.Tip(0, 5) = "另线程统计的基本数据完毕..."
        Else
            Tip.Tip(0, 0) = "另线程统计的基本数据时发生错误！"
        End If
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        If cboXiaoQu.SelectedIndex < 0 Then Exit Sub
        grd.Caption = "[" & cboXiaoQu.Text & "] " & cboYear.Text & "年度收费情况财务报表"
        Try
            Application.DoEvents()
            Tip.Tip(0, 0) = "统计基本数据进行中..."
            ' The job gets the selected district's code. Its result arrives later through
            ' thdQuery_ThreadEvent, not here.
            thdQuery = New def_FeeItem_Statistic(cboXiaoQu.ItemData(-1))
            thdQuery.Start()
            Tip.Tip(0, 0) = "另线程统计的基本数据中..."
        Catch ex As Exception
            Tip.Tip(1, 0) = "统计基本数据时发生错误!" & ex.Message
        Finally
            ' In the Finally block, so it runs whether or not the job started.
            AdoNet.Closed()

        End Try
    End Sub

    Private Sub cboYear_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboYear.SelectedChanged
        If cboYear.SelectedIndex < 0 Then Exit Sub
        ' Only the caption changes here. The grid is refilled when the statistics button is
        ' pressed.
        grd.Caption = "[" & cboXiaoQu.Text & "] " & cboYear.Text & "年度收费情况财务报表"
    End Sub

    Private Sub cmdPRV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPRV.Click

    End Sub

    Private Sub cmdPRT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPRT.Click

    End Sub

    Private Sub grd_Click(ByVal Sender As System.Object, ByVal E As System.EventArgs) Handles grd.Click

    End Sub
End Class
