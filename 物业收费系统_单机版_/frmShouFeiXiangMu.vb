''' <summary>
''' Sets the FeeItem table and caption for the property fee item form.
''' </summary>
Public Class frmShouFeiXiangMu

    Private Sub frmShouFeiXiangMu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TableName = "FeeItem"
        Me.CaptionString = "物业收费项目"
    End Sub
End Class
