Imports ZalvaNor.ActiveX_Property
''' <summary>
''' Maintains the current community's 户型 list of code, name and area in XiaoQu_JianZhuMianJi. Load
''' lists the rows for CurrentXiaoQuCode. Add and Edit unlock the inputs and set isAdd, OK then
''' inserts or updates both the table and the grid row, and Delete removes a row after a
''' confirmation. Every statement goes through Execute, which binds text-box values as parameters
''' instead of putting them into the SQL text. The community is always CurrentXiaoQuCode; when it is
''' empty, Load warns and the timer closes the form later. Selecting a grid row copies it into the
''' text boxes, and the row count decides whether Edit and Delete are enabled.
''' </summary>
Public Class frmHuXingSet
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region
    Dim WithEvents tmr As New Timer

    ''' <summary>
    ''' Runs Sql with each ? bound to the next of Values, on a connection of its own; a Select returns its rows.
    ''' </summary>
    Private Function Execute(ByVal Sql As String, ByVal ParamArray Values() As String) As DataTable
        ' Each call opens its own connection, so Execute does not share adapter state with AdoNet.
        Dim Ado As New ADO_Dot_Net(ApCls.ConnectString)
        Execute = New DataTable
        With Ado.Command
            .CommandText = Sql
            For Each Value As String In Values
                ' Parameters bind by position, so Values must follow the order of the ? marks. The
                ' update, for example, passes caption, area, code, community.
                Dim Parameter = .CreateParameter()
                Parameter.Value = Value
                .Parameters.Add(Parameter)
            Next
            ' StartsWith is case-sensitive, so only text starting with "Select" fills the table;
            ' anything else runs as a non-query and returns an empty table.
            If Sql.StartsWith("Select") Then
                Ado.DataAdapter.SelectCommand = Ado.Command
                Ado.DataAdapter.Fill(Execute)
            Else
                .ExecuteNonQuery()
            End If
        End With
        Ado.Closed()
    End Function

    Private Sub frmHuXingSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CurrentXiaoQuCode = "" Then
            MsgBox("您必须正确设置小区信息！", 48 + 0, "页面立即关闭")
            ' The timer closes the form on a tick after Load has returned; meanwhile Load still
            ' lists the rows for the empty code.
            tmr.Enabled = 1
        End If
        Label1.Text = CurrentXiaoQuName '显示当前的小区名称
        Texts("", txtCode, txtCaption, txtMianJi)
        ' 户型表：本小区的户型编码、名称及建筑面积（业主信息录入时按户型带出面积）
        grd.DataSource(False, True, False, False) = Execute("Select Code,Caption,MianJi From XiaoQu_JianZhuMianJi Where XiaoQuCode=? Order By Code", CurrentXiaoQuCode)
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        tmr.Enabled = 0 : Me.Close()
    End Sub

    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        Enableds(RowCounts > 1, cmdEdit, cmdDelete)
    End Sub

    Private Sub grd_RowChanged(ByVal LastRow As Integer, ByVal CurrentRow As Integer) Handles grd.RowChanged
        With grd
            txtCode.Text = .CellText(-1, .ToCol("编码"))
            txtCaption.Text = .CellText(-1, .ToCol("名称"))
            txtMianJi.Text = .CellText(-1, .ToCol("面积"))
        End With
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Private Sub frmHuXingSet_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub

    ''' <summary>
    ''' True makes OK insert a new row, False makes it update the caption and area.
    ''' </summary>
    Dim isAdd As Boolean = 0
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        isAdd = 1
        Texts("", txtCode, txtCaption, txtMianJi)
        ' Controls after True are enabled and those after False disabled, so only the inputs, OK
        ' and Cancel stay usable during entry.
        Enableds(True, txtCode, txtCaption, txtMianJi, cmdOK, cmdCancel, False, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
        Focusing(txtCode, 0)
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        isAdd = 0
        ' The code stays locked because the update and delete find the row by Code and XiaoQuCode.
        Enableds(True, txtCaption, txtMianJi, cmdOK, cmdCancel, False, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
        Focusing(txtCaption, 0)
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Enableds(False, txtCode, txtCaption, txtMianJi, cmdOK, cmdCancel, True, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
        ' Cancel turns Edit and Delete on without condition, so these calls reload the text boxes
        ' from the selected row and recheck the row count.
        grd_RowChanged(-1, grd.Row)
        grd_RowsChanged(grd.Rows)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            If isAdd Then
                ' 编码在本小区内不能重复
                If Execute("Select * From XiaoQu_JianZhuMianJi Where Code=? And XiaoQuCode=?", txtCode.Text, CurrentXiaoQuCode).Rows.Count > 0 Then
                    Tip.Tip(1, 5) = "编码重复！"
                    ' 16 shows the critical icon.
                    MsgBox(Tip.Tip(0, 0), 16)
                    Focusing(txtCode, 0)
                    Exit Sub
                End If
                ' Duplicates have been refused above, so the insert adds one row keyed by
                ' community and code.
                Execute("Insert Into XiaoQu_JianZhuMianJi (XiaoQuCode,Code,Caption,MianJi) Values (?,?,?,?)", CurrentXiaoQuCode, txtCode.Text, txtCaption.Text, txtMianJi.Text)
                ' Splitting on | leaves an empty first field for the fixed column, then code, name
                ' and area.
                grd.AddRow("|" & txtCode.Text & "|" & txtCaption.Text & "|" & txtMianJi.Text, -1, "|", False)
                ' The new row is the last one, so it becomes the selection.
                grd.Row = grd.Rows - 1
            Else
                ' Only the name and area change; the row is found by code within the community.
                Execute("Update XiaoQu_JianZhuMianJi Set Caption=?,MianJi=? Where Code=? And XiaoQuCode=?", txtCaption.Text, txtMianJi.Text, txtCode.Text, CurrentXiaoQuCode)
                grd.RowText(-1, "|") = "|" & txtCode.Text & "|" & txtCaption.Text & "|" & txtMianJi.Text
            End If
            Enableds(False, txtCode, txtCaption, txtMianJi, cmdOK, cmdCancel, True, grd, cmdDelete, cmdEdit, cmdAdd, cmdReturn)
            Focusing(cmdAdd, 0)
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
            MsgBox("保存数据时发生错误！", 16)
        End Try
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' 4 + 32 shows Yes/No buttons with a question icon; 7 means No.
        If MsgBox("你确定要删除【" & txtCaption.Text & "】吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ' The statement removes only this community's row with that code, and then the selected
        ' grid row is dropped.
        Execute("Delete From XiaoQu_JianZhuMianJi Where Code=? And XiaoQuCode=?", txtCode.Text, CurrentXiaoQuCode)
        grd.RemoveRow(-1, -1)
    End Sub

End Class
