''' <summary>
''' Runs the INI reader-writer against a temporary file that each test instance creates and deletes
''' on dispose. One-argument indexing uses the section given at construction, and two-argument
''' indexing reaches any section, matched regardless of case. A 400-character value reads back as
''' 341 characters, long lists come back whole, and encrypt mode keeps the plain value out of the
''' file.
''' </summary>
Public Class IniTests
    Implements IDisposable
    Private ReadOnly FileName As String = IO.Path.GetTempFileName()

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(FileName)
    End Sub

    <Fact>
    Public Sub KeyValueWritesAndReadsKeysOfAnySection()
        Dim ini As New INI_ReadWrite(FileName, "小区")
        ini("名称") = "花园小区"
        ini("长") = New String("长"c, 400)
        ini("Other", "Code") = "01"
        Dim again As New INI_ReadWrite(FileName, "小区")
        Assert.Equal("花园小区", again("名称"))
        Assert.Equal(341, again("长").Length)
        Assert.Equal("01", again("other", "CODE"))
        Assert.Equal("", again("Other", "缺少"))
    End Sub

    <Fact>
    Public Sub KeyValueSetToNothingDeletesTheKey()
        Dim ini As New INI_ReadWrite(FileName, "S")
        ini("k") = "v"
        ini("k") = Nothing
        ' With its only key deleted, the section has no keywords and KeyWords returns Nothing.
        Assert.Null(New INI_ReadWrite(FileName).KeyWords("S"))
    End Sub

    <Fact>
    Public Sub KeyWordsAndSectionsListTheFileBeyondOneBuffer()
        Dim ini As New INI_ReadWrite(FileName, "S")
        For i = 1 To 150
            ini("Key" & i) = "v"
        Next
        ini("T", "a") = "1"
        Dim list As New INI_ReadWrite(FileName)
        Assert.Equal(150, list.KeyWords("S").Length)
        Assert.Equal("Key150", list.KeyWords("S")(149))
        Assert.Equal({"S", "T"}, list.Sections())
    End Sub

    <Fact>
    Public Sub EncryptModeStoresValuesEncoded()
        Dim ini As New INI_ReadWrite(FileName, "S", True)
        ini("密码") = "abc123"
        Dim again As New INI_ReadWrite(FileName, "S")
        Assert.DoesNotContain("abc123", IO.File.ReadAllText(FileName))
        Assert.Equal("abc123", again("密码"))
    End Sub
End Class
