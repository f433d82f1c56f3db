' Maintains the fee rate table for each community (xiaoqu), with one rate and description per fee
' item. On load, the fee-item and community lists fill the two combos. Choosing a community loads
' its property_feerate rows into ad and shows them in grd; grid row R matches ad row R-1 because
' grid row 0 is the header. Add and Edit open a new or current row in ad and lock the community
' selector and grid until OK or Cancel. OK validates the input, writes the row through
' ad.AcceptChanges and copies the values into the grid, while Cancel rejects the pending change.
Imports ZalvaNor.ActiveX_Property
Imports ZalvaNor.ADO_Dot_Net
Imports App_Class_Library
Public Class frmFeeRate

    ''' <summary>
    ''' Holds only the rate rows of the selected community. The lookup lists are read through
    ''' AdoNet, so they never replace this table.
    ''' </summary>
    Private ad As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

    Public Sub New()
        MyBase.New()

        'Windows 窗体设计器要求该调用。
        InitializeComponent()

    End Sub

    Private Sub frmFeeRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Besides feeding the selector, this list maps stored fee codes to display text when
            ' the grid is filled.
            Me.cboFeeItem.DataSource("caption", "code", "|", "", True) = AdoNet.DataTableTo("select * from feeitem order by code")
            Me.cboXiaoQu.DataSource("caption", "code", "|", "", True) = AdoNet.DataTableTo("select * from xiaoqu_infotable order by code")
            ' With no community rows the form cannot scope any rate, so it warns and closes.
            If Me.cboXiaoQu.ItemCounts > 0 Then
                Me.cboXiaoQu.DataToItem(CurrentXiaoQuCode, Nothing, True)
            Else
                MsgBox("在没有设置小区信息之前，不能设置本页面！")
                Me.Close()
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载页面时有错误发生：" & ex.Message
        End Try
    End Sub

    Private Sub cboXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboXiaoQu.SelectedChanged
        If cboXiaoQu.SelectedIndex < 0 Then
            Me.grd.Rows = 1
        Else
            ' Doubling each single quote lets a code containing ' sit inside the SQL string
            ' literal.
            Me.grd.DataSource(False, True, False, False) = ad.DataTableTo("select * from property_feerate where xiaoqucode='" & Replace(CStr(Me.cboXiaoQu.ItemData(-1)), "'", "''") & "' order by xiaoqucode,feecode")
            Dim R As Integer
            For R = 1 To Me.grd.Rows - 1
                ' Replaces the fee code in the 费用项目 column with the fee item's text looked up
                ' through cboFeeItem.
                grd.CellText(R, Me.grd.ToCol("费用项目")) = Me.cboFeeItem.Item(Me.grd.CellText(R, Me.grd.ToCol("费用项目")))
            Next
        End If
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Rows counts the header, so Edit and Delete are enabled only when at least one data row
        ' exists.
        Enableds(RowCounts > 1, cmdDelete, cmdEdit)
    End Sub

    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        ' Row 0 is the header and a negative row means no selection, so the inputs are cleared
        ' instead.
        If CurrentRow < 1 Then Texts("", cboFeeItem, txtFeeRate, txtDescription) : Exit Sub
        With ad
            ' Subtracts one to skip the grid header: grid row 3 reads ad row 2.
            Me.cboFeeItem.DataToItem(.RowItem(CurrentRow - 1, "feecode"), Nothing, False)
            Me.txtFeeRate.Text = .RowItem("feerate")
            Me.txtDescription.Text = .RowItem("description")
        End With
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmFeeRate_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Try
            ' The fee item stays disabled during an edit, so only rate and description can change.
            ' cmdOK reads this disabled state to tell an edit from an add.
            Enableds(False, cboXiaoQu, grd, True, txtFeeRate, txtDescription)
            Enableds(False, cmdReturn, cmdDelete, cmdEdit, cmdAdd, True, cmdOK, cmdCancel)
            Focusing(txtFeeRate, 0.2)
            ad.EditRow()
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            Texts("", txtFeeRate, txtDescription)
            Enableds(False, cboXiaoQu, grd, True, cboFeeItem, txtFeeRate, txtDescription)
            Enableds(False, cmdReturn, cmdDelete, cmdEdit, cmdAdd, True, cmdOK, cmdCancel)
            Focusing(cboFeeItem, 0.2)
            ad.NewRow()
        Catch ex As Exception
            Tip.Tip(0, 0) = ex.Message
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Try
            ad.Remove()
            ' If removing or committing throws, the catch rejects the pending change so ad keeps
            ' the row.
            ad.AcceptChanges(True)
            Me.grd.RemoveRow(-1, -1)
            Tip.Tip(0, 5) = "删除数据成功！"
        Catch ex As Exception
            ad.RejectChanges()
            Tip.Tip(1, 5) = "删除数据时发生错误：" & ex.Message
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ad.RejectChanges()
        Enableds(True, cboXiaoQu, grd, False, cboFeeItem, txtFeeRate, txtDescription)
        ' Edit and Delete come back only if the grid still has a data row.
        Enableds(True, cmdReturn, cmdAdd, False, cmdOK, cmdCancel, grd.Rows > 1, cmdEdit, cmdDelete)
        ' Reloads the inputs from the selected row, discarding anything typed.
        grd_RowChanged(-1, grd.Row)
        Focusing(cmdAdd, 0.1)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If Me.cboFeeItem.SelectedIndex < 0 Then
                Tip.Tip(1, 5) = "您必须正确选择费用项目！"
                MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Exclamation)
                Focusing(cboFeeItem, 0.2)
                Exit Sub
            End If
            ' Enabled only in add mode, so the duplicate check is skipped when editing.
            If Me.cboFeeItem.Enabled Then
                ' Searches only the loaded rows of the current community. A match asks whether a
                ' second rate for the same fee item should still be added.
                If ad.SelectRow("feecode", Me.cboFeeItem.ItemData(-1)) >= 0 Then
                    If MsgBox("当前小区相对应的费用项目费率已经存在！" & vbCrLf & vbCrLf & "您需要继续添加吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Focusing(cboFeeItem, 0.2)
                        Exit Sub
                    End If
                End If
            End If
            ' Val gives 0 for "0.00", empty or non-numeric text such as "abc", so all of these are
            ' rejected.
            If Val(txtFeeRate.Text) = 0 Then
                Tip.Tip(1, 5) = "费率不能为0值！"
                Focusing(txtFeeRate, 0.1)
                Exit Sub
            End If
            With ad.DataRow
                .Item("feecode") = cboFeeItem.ItemData(-1)
                .Item("feerate") = txtFeeRate.Text
                .Item("description") = txtDescription.Text
                ' Sets the community from the selector, so a new row belongs to the community
                ' whose rates are shown.
                .Item("xiaoqucode") = cboXiaoQu.ItemData(-1)
            End With
            ad.AcceptChanges(True)
            If Me.cboFeeItem.Enabled Then
                ' The leading "|" leaves the first cell empty before the fee item, rate and
                ' description.
                grd.AddRow("|" & cboFeeItem.Text & "|" & txtFeeRate.Text & "|" & txtDescription.Text, -1, "|", False)
                ' Selects the new row, the data row that Edit and Delete act on next.
                grd.Row = grd.Rows - 1
            Else
                ' In edit mode the selected grid row is rewritten in place instead of appending
                ' one.
                grd.RowText(-1, "|") = "|" & cboFeeItem.Text & "|" & txtFeeRate.Text & "|" & txtDescription.Text
            End If
            Enableds(False, cmdOK, cmdCancel, True, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
            Enableds(False, cboFeeItem, txtFeeRate, txtDescription, True, cboXiaoQu, grd)
            Focusing(cmdAdd, 0.1)
        Catch ex As Exception
            ad.RejectChanges()
            Tip.Tip(1, 5) = "保存数据时发生错误：" & ex.Message
        End Try
    End Sub

End Class
