' On load, points the inherited frmCode form at the WuYeYongTu table and sets CaptionString to
' 物业类型.
Partial Public Class frmYongTu
    Inherits frmCode

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmYongTu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TableName = "WuYeYongTu"
        CaptionString = "物业类型"
    End Sub

End Class
