' Clicking return closes the form, and every close, however triggered, then passes the form to
' FCL.UnLoad.
Imports App_Class_Library

Public Class frmEquipment_BookIn

  Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
    ' Close raises Closed, which runs the handler below.
    Me.Close()
  End Sub

  Private Sub frmEquipment_BookIn_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
    FCL.UnLoad(Me)
  End Sub

End Class
