''' <summary>
''' Checks that a parameter set on one AppConfig reaches keyed and new instances, that an empty key
''' uses the instance's own key, and that Nothing reads back empty.
''' </summary>
Public Class AppConfigTests
    <Fact>
    Public Sub ParameterPersistsForNewAndKeyedInstances()
        Dim ap As New App_Class_Library.AppConfig
        ap.Parameter("测试参数") = "花园小区"
        Dim keyed As New App_Class_Library.AppConfig("测试参数")
        Assert.Equal("花园小区", keyed.Parameter())
        keyed.Parameter("") = "01"
        Dim again As New App_Class_Library.AppConfig
        Assert.Equal("01", again("测试参数"))
        ap.Parameter("测试参数") = Nothing
        Assert.Equal("", keyed.Parameter)
    End Sub
End Class
