Public Class frmEquipment_BaoYang

    Public Sub New()
        ' Form base must be constructed before InitializeComponent sets its properties.
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

End Class
