' Points the inherited frmCode screen at the OwnerState table, with the caption 物业状态, when it
' loads.
Partial Public Class frmOwnerStat
    Inherits frmCode

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmOwnerStat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TableName = "OwnerState"
        CaptionString = "物业状态"
    End Sub

End Class
