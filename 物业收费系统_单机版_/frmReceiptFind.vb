' Lets the user pick an owner in the current community and one of that owner's receipts, then
' hands the choice back to the caller. The owner lookups stay in step: choosing an ID fills room
' code, name and building and loads the owner's receipts into the grid, while choosing a room code
' sets the ID text and so runs the ID handler. After the form closes, the caller should check IsOK
' before reading ReceiptNo, OwnerCode and DayTime.
Imports ZalvaNor.ActiveX_Property

Public Class frmReceiptFind

    Private mOK As Boolean = False
    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves IsOK false, so the caller ignores the other properties.
        mOK = False
        Me.Close()
    End Sub

    Private Sub frmReceiptFind_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        FCL.UnLoad(Me)
    End Sub
    Private Sub grd_RowsChanged(ByVal RowCounts As Integer) Handles grd.RowsChanged
        ' One row or fewer counts as having no receipts. For example, 3 rows enables OK.
        cmdOK.Enabled = (RowCounts > 1)
    End Sub

    Private Sub frmReceiptFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            cboID.DataSource("ID", "zuanghao", "", "", True) = AdoNet.DataTableTo("select ID,code,name,zuanghao from xiaoqu_yezhuinfo where xiaoqucode='" & Replace(CurrentXiaoQuCode, "'", "''") & "' order by zuanghao,danyuanhao,floor,code")
            ' Relies on the owner query on the previous line having run first, so these three
            ' bindings must keep this order.
            cboRoomCode.DataSource("code", "ID", "", "", True) = AdoNet.DataTable
            cboName.DataSource("name", "ID", "", "", True) = AdoNet.DataTable
            cboZhuang.DataSource("caption", "code", "", "", True) = AdoNet.DataTableTo("select * from property_zhuangdonginfo where xiaoqucode='" & Replace(CurrentXiaoQuCode, "'", "''") & "' order by code")
        Catch ex As Exception
            Tip.Tip(1, 5) = "启动页面时发生错误！" & ex.Message
        End Try
    End Sub

    Private Sub cboID_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboID.SelectedChanged
        Try
            If cboID.SelectedIndex < 0 Then
                ' Clearing the ID clears the other lookups and empties the grid down to its single
                ' row.
                Call Indexs(-1, cboRoomCode, cboZhuang, cboName)
                grd.Rows = 1
            Else
                cboRoomCode.DataToItem(cboID.Text, Nothing, False)
                cboName.DataToItem(cboID.Text, Nothing, True)
                ' cboID was bound with zuanghao as its item data, so the building combo is matched
                ' on that value.
                cboZhuang.DataToItem(cboID.ItemData(-1), Nothing, True)
                grd.DataSource(False, True, False, False) = AdoNet.DataTableTo("select daytime,sumfee,operator,receiptno,isreturn from feesumtable_pri where ownercode='" & Replace(cboID.Text, "'", "''") & "' order by receiptno")
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Private Sub cboRoomCode_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRoomCode.SelectedChanged
        Try
            If cboRoomCode.SelectedIndex < 0 Then
                Call Indexs(-1, cboID, cboZhuang, cboName)
                grd.Rows = 1
            Else
                ' The room combo's item data is the owner ID, so setting cboID.Text selects that
                ' owner and lets its handler fill everything else.
                cboID.Text = CStr(cboRoomCode.ItemData(-1))
            End If
        Catch ex As Exception
            Tip.Tip(1, 5) = ex.Message
        End Try
    End Sub

    Public ReadOnly Property ReceiptNo() As String
        Get
            If grd.Rows <= 1 Then Return ""
            Return grd.CellText(-1, grd.ToCol("收据号"))
        End Get
    End Property
    Public ReadOnly Property OwnerCode() As String
        Get
            If cboID.SelectedIndex < 0 Then Return ""
            Return cboID.Text
        End Get
    End Property
    Public ReadOnly Property DayTime() As String
        Get
            ' With no receipt rows, this falls back to the current time as text rather than an
            ' empty string.
            If grd.Rows <= 1 Then Return Now.ToString
            Return grd.CellText(-1, grd.ToCol("收费日期"))
        End Get
    End Property
    Public ReadOnly Property IsOK() As Boolean
        Get
            Return mOK
        End Get
    End Property

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        mOK = True
        Me.Close()
    End Sub

    Private Sub grd_DoubleClick(ByVal Sender As System.Object, ByVal E As System.EventArgs) Handles grd.DoubleClick
        ' Double-clicking acts like OK, but only when a receipt row exists.
        If grd.Rows <= 1 Then Exit Sub
        mOK = True
        Me.Close()
    End Sub
End Class
