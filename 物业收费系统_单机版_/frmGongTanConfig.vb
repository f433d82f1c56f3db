'公摊设置_Frm.vb
Imports ZalvaNor

Public Class frmGongTanConfig
    ''' <summary>
    ''' Holds the whole feeitem table, ordered by code. The link dropdown is filtered from it, and
    ''' the grid is loaded and refreshed from it.
    ''' </summary>
    Dim adGrd As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub frmGongTanConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The table must be loaded first, because the link list and the grid below are both
            ' taken from it.
            Me.adGrd.DataTableTo("select * from feeitem order by code")

            ' Only fee items whose type is '02' are offered as link targets.
            Me.cboLinkTo.DataSource("caption", "code", " ", "", True) = Me.adGrd.FilterDataTable("type='02'", False)
            ' Adds a "(不联结)" entry with an empty value. This matches the empty objectto that
            ' saving writes when no link is kept.
            Me.cboLinkTo.NewItem("(不联结)", "", "", "", True)

            ' Fee types come from a separate query through the shared AdoNet object, not from
            ' adGrd.
            Me.cboType.DataSource("caption", "code", " ", "", True) = AdoNet.DataTableTo("select * from feetype order by code")

            Me.grd.DataSource(False, True, False, False) = Me.adGrd.ReLoad("")
        Catch ex As Exception
            Tip.Tip(1, 5) = "加载页面时发生错误！"
            Err.Disposal(ex, True, "")
        End Try
    End Sub
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        '激活保存命令按钮
        Enableds(RowCounts > 1, Me.cmdOK)
    End Sub
    ''' <summary>
    ''' Filling the fields here fires the TextChanged handler, which enables cmdOK. Disabling it
    ''' afterwards keeps a plain row move from looking like an unsaved edit.
    ''' </summary>
    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        Try
            '每当该行的数据发生改变时重新调入该行的数据

            With Me.grd
                ' Columns are found by their header name, so these names must match the columns of
                ' the loaded table.
                Me.txtCode.Text = .CellText(-1, .ToCol("编码"))
                Me.txtCaption.Text = .CellText(-1, .ToCol("名称"))
                Me.txtDescription.Text = .CellText(-1, .ToCol("description"))
                Me.cboType.DataToItem(.CellText(-1, .ToCol("type")), Nothing, True)
                Me.cboLinkTo.DataToItem(.CellText(-1, .ToCol("objectto")), Nothing, True)
            End With

            '关闭保存命令按钮
            Enableds(False, Me.cmdOK)
        Catch ex As Exception
            Tip.Tip(0, 5) = "读取" & CurrentRow & "行的数据时发生错误！" & ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Any edit to the caption, description, type or link enables saving. txtCode is not wired to
    ''' this handler.
    ''' </summary>
    Private Sub TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLinkTo.TextChanged, txtCaption.TextChanged, txtDescription.TextChanged, cboType.TextChanged
        Enableds(True, Me.cmdOK)
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim Row As Integer

        ' The selected row is kept across the reload, so the user stays on the same position after
        ' refreshing.
        Row = Me.grd.Row
        Me.grd.DataSource(False, True, False, False) = Me.adGrd.ReLoad("")
        Me.grd.Row = Row
        Enableds(False, Me.cmdOK)
    End Sub
    Private Sub cboType_SelectedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedChanged
        '只有计量类才允许设置与资费项的联结关系
        Visibles(Me.cboType.ItemData = "04", Me.cboLinkTo, Me.Label5)

        ' The notice appears only when the type change has made the link box visible.
        If Me.cboLinkTo.Visible Then
            Tip.Tip(0, 5) = "只有计量类才能按实际用量公摊！(可以联结)"
        End If
    End Sub
    ''' <summary>
    ''' Saves the current item in one transaction: two updates, then a commit. The grid row is then
    ''' rewritten in place rather than reloaded.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Without a selected type, ItemData gives no usable type code. Saving stops here and
            ' focus goes back to the combo.
            If Me.cboType.SelectedIndex < 0 Then
                Tip.Tip(0, 5) = "必须正确设置费用类型"
                MsgBox(Tip.Tip(0, 0), MsgBoxStyle.Exclamation)
                Focusing(Me.cboType, 0)
                Exit Sub
            End If
            With Me.grd
                ' Both updates share one transaction. If the second fails, the rollback in the
                ' Catch also undoes the first.
                AdoNet.BeginTrans()

                '将数据填入数据库
                AdoNet.ExecuteTrans("Update Feeitem Set " & _
                                        "caption='" & Replace(Me.txtCaption.Text, "'", "''") & "'," & _
                                        "type='" & Me.cboType.ItemData & "'," & _
                                        "description='" & Replace(Me.txtDescription.Text, "'", "''") & "' " & _
                                        "Where Code='" & Replace(Me.txtCode.Text, "'", "''") & "'")

                ' A link is stored only for type "04" with the box shown. Otherwise objectto is
                ' cleared, so moving an item away from type "04" drops its old link.
                If Me.cboType.ItemData = "04" AndAlso Me.cboLinkTo.Visible Then
                    AdoNet.ExecuteTrans("update feeitem set objectto='" & Me.cboLinkTo.ItemData & "' where code='" & Replace(Me.txtCode.Text, "'", "''") & "'")
                Else
                    AdoNet.ExecuteTrans("update feeitem set objectto='' where code='" & Replace(Me.txtCode.Text, "'", "''") & "'")
                End If

                ' After the commit, the current row is rewritten as a "|"-separated string in the
                ' order code, caption, type, link, description. That order must match the grid's
                ' columns. The link field is empty when the box is hidden.
                AdoNet.CommitTrans()

                '在表格中显示修改的值
                .RowText(-1, "|") = "|" & Me.txtCode.Text & "|" & Me.txtCaption.Text & "|" & Me.cboType.ItemData & "|" & IIf(Me.cboLinkTo.Visible, Me.cboLinkTo.ItemData, "") & "|" & Me.txtDescription.Text
            End With
            Tip.Tip(0, 3) = "保存数据完毕！"

            '更新页面后关闭保存命令按钮
            Enableds(False, Me.cmdOK)
        Catch ex As Exception
            AdoNet.RollbackTrans()
            Tip.Tip(1, 5) = "保存数据时发生错误！" & ex.Message
            Err.Disposal(ex, True, "")
        Finally
            ' The connection is closed whether the save succeeded or was rolled back.
            AdoNet.Closed()
        End Try
    End Sub
    Private Sub frmGongTanConfig_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        '关闭窗体后从collection中移除
        AdoNet.Closed()
        FCL.UnLoad(Me)
    End Sub
    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub
    Private Sub txtCode_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.Enter
        ' The code is only the key in the save's WHERE clauses, so entering the box just shows a
        ' notice that it cannot be edited.
        Tip.Tip(0, 5) = "编码不能编辑，系统已经锁定！"
    End Sub
End Class
