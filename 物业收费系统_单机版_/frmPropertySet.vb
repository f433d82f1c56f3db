''' <summary>
''' Chooses the current 小区 from XiaoQu_InfoTable. On load the list is filled with that table's rows
''' ordered by Code, listing Caption against Code, and then the code stored in
''' ApCls.Parameter("小区编码") is selected. Each selection change reloads the form's own ADO_Dot_Net,
''' filters it on the chosen Code and shows that row's Manager. cmdOK writes the chosen code and
''' name to ApCls and to CurrentXiaoQuCode and CurrentXiaoQuName, puts "[name]" before MeCaption in
''' the main window's title, then closes the form. Closing by either button ends in FCL.UnLoad(Me).
''' </summary>
Public Class frmPropertySet
    Dim mAdoNet As New ZalvaNor.ADO_Dot_Net(ApCls.ConnectString)

#Region "窗体载入、关闭等事件"
    Private Sub frmPropertySet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cboCurrentXiaoQu.DataSource("Caption", "Code", " ", "0000", True) = mAdoNet.DataTableTo("Select * From XiaoQu_InfoTable Order By Code")

        Me.txtManager.Text = ""


        cboCurrentXiaoQu.DataToItem(ApCls.Parameter("小区编码"), Nothing, True)


    End Sub

    

#End Region

#Region "小区编码及名称选择的事件"

    Private Sub cboCurrentXiaoQu_SelectedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrentXiaoQu.SelectedChanged
        mAdoNet.ReLoad("")
        mAdoNet.Filter(False) = "Code='" & cboCurrentXiaoQu.ItemData(-1) & "'"

        Me.txtManager.Text = mAdoNet.RowItem("Manager")

    End Sub

#End Region

#Region "窗体上的命令事件"


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ApCls.Parameter("小区编码") = cboCurrentXiaoQu.ItemData(-1)
        ApCls.Parameter("小区名称") = cboCurrentXiaoQu.Text

        CurrentXiaoQuName = cboCurrentXiaoQu.Text
        CurrentXiaoQuCode = cboCurrentXiaoQu.ItemData(-1)

        MDIMainForm.Text = "[" & CurrentXiaoQuName & "]" & MDIMainForm.MeCaption

        Me.Close()
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

#End Region

    Private Sub frmPropertySet_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        FCL.UnLoad(Me)
    End Sub
End Class
