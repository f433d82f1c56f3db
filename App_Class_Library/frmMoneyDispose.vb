''' <summary>
''' A dialog that offers money-rounding modes in two linked controls. It preselects the mode saved
''' in the app configuration. On OK it saves the confirmed mode back and exposes it through
''' ReturnValue once the form closes.
''' </summary>
Public Class frmMoneyDispose
    Inherits System.Windows.Forms.Form

#Region " Windows 窗体设计器生成的代码 "

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

#End Region

    Private aps As New AppConfig
    Private lda As New ZalvaNor.Functions
    ''' <summary>
    ''' Holds the enum default until load, where it takes the saved mode if that lookup is
    ''' non-empty; it changes again only on OK, so closing with cmdReturn leaves the loaded value.
    ''' </summary>
    Private mReturnValue As ZalvaNor.Functions.MoneyDisposeEnum

    Private Sub frmMoneyDispose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ia As Integer
        With lst
            .Clear()
            .NewItem("格式化为财务分", 0)
            ' Entries with data -1 are blank separator rows in lst only.
            .NewItem("", -1)
            .NewItem("厘位四舍五入", 0)
            .NewItem("厘位舍去", 1)
            .NewItem("厘位进到分位", 2)
            .NewItem("", -1)
            .NewItem("分位舍去", 3)
            .NewItem("分位进到角位", 4)
            .NewItem("分位四舍五入", 5)
            .NewItem("分位进位五", 6)
            .NewItem("", -1)
            .NewItem("角位舍去", 7)
            .NewItem("角位进到元位", 8)
            .NewItem("角位四舍五入", 9)
            .NewItem("角位进位五到元位", 10)
        End With

        With cbo
            .Clear()
            For ia = 0 To lst.Items.Count - 1
                ' Only data of zero or more is copied, so separators stay out of cbo; note two
                ' labels share data 0.
                If Val(lst.ItemData(ia)) >= 0 Then .NewItem(lst.Item(ia), lst.ItemData(ia))
            Next
        End With

        cbo.DataToItem(aps("货币角分位处理方式"))
        If cbo.ItemData(-1) <> "" Then
            mReturnValue = cbo.ItemData(-1)
        End If
    End Sub

    Private Sub lst_SelectIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst.SelectIndexChanged
        ' Copies the clicked label into cbo; a separator row puts empty text there.
        cbo.Text = lst.Text
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' With no selection nothing is saved, and the form stays open after the warning.
        If cbo.SelectedIndex >= 0 Then
            mReturnValue = cbo.ItemData(-1)
            aps("货币角分位处理方式") = mReturnValue
            Me.Close()
            Return
        End If
        cbo.Focus()
        MsgBox("您必须正确选择处理方式！", 48)
    End Sub

    Private Sub cmdReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        Me.Close()
    End Sub

    Public ReadOnly Property ReturnValue() As ZalvaNor.Functions.MoneyDisposeEnum
        Get
            Return mReturnValue
        End Get
    End Property
End Class
