' Splits a total shared fee across the selected owners of the chosen community in proportion to
' each owner's floor area. The calculate handler first fills each selected row's area from the
' owner table and sums it. It then divides the entered fee by that sum and writes each row's
' share.
Imports System.Data.OleDb
Imports ZalvaNor
Imports XP_Style_Control_Library

Partial Public Class frmFeeGongTan_MianJI

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

    Public Overrides Sub cmdAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            grd.FootNote = ""        '默认没有脚注
            If Not VerifyData() Then Exit Sub   '数据验证

            Tip.Tip(0, 0) = "系统正设置计算量 ..."
            Dim RowCount As Double = 0, FeePer As Double = 0, JSL As Double = 0
            ' Row 0 is not processed; rows start at 1.
            For I As Integer = 1 To grd.Rows - 1
                If grd.SignSelectedState(I, -1) = EditGrid.SelectedEnum.Selected Then
                    ' Quotes are doubled to keep the codes inside the SQL literals; appending ""
                    ' turns a missing area into an empty cell, which Val reads as 0.
                    grd.CellText(I, grd.ToCol("计算量")) = AdoNet.DataRowTo("select mianji from xiaoqu_yezhuinfo where ID='" & Replace(grd.CellText(I, grd.ToCol("ownercode")), "'", "''") & "' and xiaoqucode='" & Replace(cboXiaoQu.ItemData(-1) & "", "'", "''") & "'", 0)("mianji") & ""
                    JSL += Val(grd.CellText(I, grd.ToCol("计算量")))
                    RowCount += 1
                Else
                    grd.CellText(I, grd.ToCol("计算量")) = ""
                    grd.CellText(I, grd.ToCol("费用")) = ""
                End If
            Next

            ' With a zero total, the division below would not give a usable per-square fee, so
            ' nothing is shared out.
            If JSL <= 0 Then
                Tip.Tip(0, 5) = "没有计算量，计算程序没法进行计算！"
                Exit Sub
            End If

            Tip.Tip(0, 0) = "系统正在设置公摊费用 ..."
            ' For example, a fee of 300 over areas of 50 and 100 gives 300 / 150 = 2 per square,
            ' so the rows receive 100 and 200.
            FeePer = Val(txtFee.Text) / JSL     '取得每平方收费额
            For I As Integer = 1 To grd.Rows - 1
                If grd.SignSelectedState(I, -1) = EditGrid.SelectedEnum.Selected Then
                    grd.CellText(I, grd.ToCol("费用")) = Fun.Money(FeePer * Val(grd.CellText(I, grd.ToCol("计算量"))), Functions.MoneyDisposeEnum.厘位四舍五入)
                End If
            Next

            If RowCount <= 0 Then
                Tip.Tip(0, 5) = "你没有选择需要进行公摊的业主！"
                Exit Sub
            Else
                Tip.Tip(0, 5) = "计算完毕！共有" & RowCount & "个物业参与了计算。"
                ActiveX_Property.Enableds(True, cmdSave, False, cmdAccount, cmdSelectAll, cmdSelectNot)
                grd.FootNote = "公摊面积=" & JSL & "(平方) 每平方费用=" & Fun.Money(FeePer, Functions.MoneyDisposeEnum.格式化为财务分) & "(元)"
                ActiveX_Property.Focusing(cmdSave, 0)
            End If
        Catch Err As Exception
            Tip.Tip(1, 5) = Err.Message
            MsgBox("执行计算时发生错误！", MsgBoxStyle.Critical)
        End Try
    End Sub
End Class
