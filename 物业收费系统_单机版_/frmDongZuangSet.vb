' Maintains the building list stored in Property_ZhuangDongInfo for the current residential area.
' On load, it fills the grid with each row's Code and Caption, and the user can then add, rename
' or delete entries. Add and Edit switch the form into an edit mode: the text boxes and OK/Cancel
' are enabled, and the grid and other buttons are disabled. OK or Cancel then restore browse mode.
' The isAdd flag, set by Add or Edit, decides whether OK inserts or updates. Moving through the
' grid copies the selected row into the text boxes.
Imports ZalvaNor.ActiveX_Property
Public Class frmDongZuangSet
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

#End Region
    ''' <summary>
    ''' Armed by the Load handler so that the form closes from Tick after Load has finished, rather
    ''' than from inside Load.
    ''' </summary>
    Dim WithEvents tmr As New Timer

    ''' <summary>
    ''' Doubles single quotes so that a value spliced into a quoted SQL literal stays inside its
    ''' quotes; for example, A'1 becomes A''1.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Private Sub frmDongZuangSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no area code, the warning is shown and the timer armed, but the rest of Load still
        ' runs with an empty code.
        If CurrentXiaoQuCode = "" Then
            MsgBox("您必须正确设置小区信息！", 48 + 0, "页面立即关闭")
            tmr.Enabled = 1
        End If
        Label1.Text = CurrentXiaoQuName '显示当前的小区名称
        Texts("", txtCode, txtCaption)
        grd.DataSource(False, True, False, False) = AdoNet.DataTableTo("Select Code,Caption From Property_ZhuangDongInfo Where XiaoQuCode='" & SqlText(CurrentXiaoQuCode) & "'")
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        tmr.Enabled = 0 : Me.Close()
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' Edit and Delete are enabled only when RowCounts is greater than 1, so a count of 1
        ' leaves them disabled.
        Enableds(RowCounts > 1, cmdEdit, cmdDelete)
    End Sub

    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        With grd
            ' Columns are found by their header captions, so renaming the 编码 or 名称 column breaks
            ' this lookup.
            txtCode.Text = .CellText(-1, .ToCol("编码"))
            txtCaption.Text = .CellText(-1, .ToCol("名称"))
        End With
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmDongZuangSet_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    ''' <summary>
    ''' Set True by Add and False by Edit, then read by OK to choose between Insert and Update.
    ''' </summary>
    Dim isAdd As Boolean = 0
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            isAdd = 1
            Texts("", txtCode, txtCaption)
            Enableds(True, txtCode, txtCaption, cmdOK, cmdCancel, False, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
            Focusing(txtCode, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        isAdd = 0
        ' txtCode stays disabled because the code is the key in the Update's Where clause.
        Enableds(True, txtCaption, cmdOK, cmdCancel, False, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
        Focusing(txtCaption, 0)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Enableds(False, txtCode, txtCaption, cmdOK, cmdCancel, True, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
        ' Re-running both handlers reloads the text boxes from the current grid row, discarding
        ' typed values, and recomputes the Edit/Delete state.
        grd_RowChanged(-1, grd.Row)
        grd_RowsChanged(grd.Rows)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If isAdd Then
                ' The duplicate check is scoped to the current area, so the same code may exist in
                ' other areas.
                If AdoNet.DataTableTo("Select * From Property_ZhuangDongInfo Where Code='" & SqlText(txtCode.Text) & "' And XiaoQuCode='" & SqlText(CurrentXiaoQuCode) & "'").Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "编码重复！"
                    MsgBox(Tip.Tip(0, 0), 16)
                    Focusing(txtCode, 0)
                    Exit Sub
                Else
                    AdoNet.CommandTo("Insert Into Property_ZhuangDongInfo (Code,Caption,XiaoQuCode) Values ('" & SqlText(txtCode.Text) & "','" & SqlText(txtCaption.Text) & "','" & SqlText(CurrentXiaoQuCode) & "')")
                    ' The row text is pipe-separated with an empty first field. The new row is
                    ' then selected as the last row.
                    grd.AddRow("|" & txtCode.Text & "|" & txtCaption.Text, -1, "|", False)
                    grd.Row = grd.Rows - 1
                End If
            Else
                ' Only Caption changes, and the row is matched by both code and area.
                AdoNet.CommandTo("Update Property_ZhuangDongInfo Set Caption='" & SqlText(txtCaption.Text) & "' Where Code='" & SqlText(txtCode.Text) & "'" & "   And XiaoQuCode='" & SqlText(CurrentXiaoQuCode) & "'")
                grd.RowText(-1, "|") = "|" & txtCode.Text & "|" & txtCaption.Text
            End If
            Enableds(False, txtCode, txtCaption, cmdOK, cmdCancel, True, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
            Focusing(cmdAdd, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("保存数据时发生错误！", 16)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Answering No leaves both the database and the grid untouched.
        If MsgBox("你确定要删除【" & txtCaption.Text & "】吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        AdoNet.CommandTo("Delete From Property_ZhuangDongInfo Where Code='" & SqlText(txtCode.Text) & "' And XiaoQuCode='" & SqlText(CurrentXiaoQuCode) & "'")
        grd.RemoveRow(-1, -1)
    End Sub

    Private Sub txtCaption_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            ' Enter in the caption box moves focus to the OK button.
            Case Keys.Enter
                Focusing(cmdOK, 0)
        End Select
    End Sub

End Class
