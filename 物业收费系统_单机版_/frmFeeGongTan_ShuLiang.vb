' Splits a total fee across the owners checked in the grid, in proportion to each owner's amount.
' For each selected row it looks up the owner's amount in feesumtable for the chosen fee item,
' xiaoqu, year and month, and sums those amounts. It then divides the entered total fee by that
' sum and writes each row's share into the fee column. Rows with a missing or zero amount are
' shown in blue, and rows whose lookup throws are shown in red. Save is enabled only when a
' calculation finishes with at least one owner counted.
Imports ZalvaNor

Public Class frmFeeGongTan_ShuLiang

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

#Region "事件处理函数"

    Public Overrides Sub cmdAccount_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            grd.FootNote = ""
            If VerifyData() = False Then Exit Sub
            Tip.Tip = "系统正设置计算量 ..."

            grd.FootNote = ""

            Dim i As Integer
            Dim jju As Double = 0
            Dim du As Double = 0
            Dim mSumCalcAmount As Double = 0
            ' Shared filter that joins feeitem to feesumtable through ft.code=fi.objectto. Every
            ' value is escaped by SqlText before being concatenated into the SQL text.
            Dim mSearch As String = "ft.code=fi.objectto and fi.code='" & SqlText(Me.cboFeeItem.ItemData(-1)) & "' and ft.xiaoqucode='" & SqlText(Me.cboXiaoQu.ItemData(-1)) & "' and ft.[year]='" & SqlText(Me.cboYear.Text) & "' and ft.[month]='" & SqlText(Me.cboMonth.Text) & "'"


            grd.CellBackColor(-1, -1) = Color.White
            grd.CellForeColor(-1, -1) = Color.Black
            For i = 1 To grd.Rows - 1
                If grd.SignSelectedState(i, -1) = 1 Then
                    Try
                        AdoNet.DataTableTo("select ft.amount from feeitem as fi,feesumtable as ft where " & mSearch & " And ft.Ownercode='" & SqlText(grd.CellText(i, grd.ToCol("ownercode"))) & "'")
                        ' A missing or zero amount leaves the amount cell blank, so the row adds
                        ' nothing to the sum or to the count of participating owners.
                        If AdoNet.Counts("") <= 0 OrElse Val(AdoNet.RowItem("amount")) = 0 Then
                            grd.CellText(i, grd.ToCol("计算量")) = ""
                            grd.SignCharSet(i, 0, 2)
                            grd.CellBackColor(i, -1) = Color.Blue
                            grd.CellForeColor(i, -1) = Color.White
                            If grd.FootNote = "" Then grd.FootNote = "兰色－实际使用量空，没有使用量。 红色－发生错误。"
                        Else
                            grd.CellText(i, grd.ToCol("计算量")) = AdoNet.RowItem("amount")
                            ' The sum is read back from the cell text, so it uses the same value
                            ' that the fee loop later multiplies.
                            mSumCalcAmount = mSumCalcAmount + Val(grd.CellText(i, grd.ToCol("计算量")))
                            jju = jju + 1
                        End If
                    Catch
                        grd.SignCharSet(i, 0, 2)
                        grd.CellBackColor(i, -1) = Color.Red
                        grd.CellForeColor(i, -1) = Color.White
                        If grd.FootNote = "" Then grd.FootNote = "兰色－实际使用量空，没有使用量。 红色－发生错误。"
                    End Try
                Else
                    grd.CellText(i, grd.ToCol("计算量")) = ""
                    grd.CellText(i, grd.ToCol("费用")) = ""
                End If
            Next

            ' This guard stops the division below from running with a zero divisor.
            If mSumCalcAmount <= 0 Then
                Tip.Tip(, 5) = "没有计算量，计算程序没法进行计算！"
                Exit Sub
            End If

            Tip.Tip = "系统正在设置公摊费用 ..."
            ' Unit fee. For example, a total of 300 over amounts 10 and 20 gives 10 per unit, so
            ' the fees are 100 and 200.
            du = Val(txtFee.Text) / mSumCalcAmount
            For i = 1 To grd.Rows - 1
                If grd.SignSelectedState(i, -1) = 1 Then
                    ' A selected blue row has an empty amount cell, which Val reads as 0.
                    grd.CellText(i, grd.ToCol("费用")) = Fun.Money(du * Val(grd.CellText(i, grd.ToCol("计算量"))))
                Else
                    grd.CellText(i, grd.ToCol("费用")) = ""
                End If
            Next
            If jju <= 0 Then
                Tip.Tip(, 5) = "你没有选择需要进行公摊的业主！"
                Exit Sub
            End If
            Tip.Tip(, 5) = "计算完毕！共有" & jju & "个物业参与了计算。"
            ActiveX_Property.Enableds(True, Me.cmdSave, False, Me.cmdAccount, Me.cmdSelectAll, Me.cmdSelectNot)
            Me.grd.FootNote = "公摊计算量=" & mSumCalcAmount & " 每单位费用=" & Fun.Money(du) & "(元)"
            ActiveX_Property.Focusing(Me.cmdSave)
        Catch Err As Exception
            Tip.Tip(True, 5) = Err.Message
            MsgBox("执行计算时发生错误！", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Shared Function SqlText(ByVal value As Object) As String
        ' Doubles any single quote so the value can sit inside a SQL string literal.
        Return Convert.ToString(value).Replace("'", "''")
    End Function

#End Region

End Class
