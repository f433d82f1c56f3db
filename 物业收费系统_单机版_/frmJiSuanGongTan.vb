''' <summary>
''' A form whose toolbar closes it on the 返回 button; the other buttons do nothing, and the form
''' removes itself from the FCL form collection once closed.
''' </summary>
Public Class frmJiSuanGongTan

    Private Sub frmJiSuanGongTan_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        DirectCast(FCL, App_Class_Library.FormsCollect).UnLoad(Me)

    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick

        Dim strText As String
        strText = e.Button.Text

        ' Buttons are matched by their caption text, so changing a button's text stops it from
        ' matching.
        Select Case strText

            Case "返回"

                Me.Close()

            Case "确定"

            Case "删除"

            Case "打印"

        End Select


    End Sub
End Class
