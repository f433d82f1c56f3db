Partial Public Class frmAbout

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without a Key this reads only fixed [AppConfig] entries. A missing entry shows as empty
        ' text after its label prefix.
        Dim App As New AppConfig
        lblProduct.Text = App.Product
        lblVersion.Text = "版本：" & App.Version
        lblCompany.Text = App.Company
        lblAddress.Text = "地址：" & App.Address
        lblTel.Text = "电话：" & App.Tel
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Close()
    End Sub
End Class
