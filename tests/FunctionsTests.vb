Public Class FunctionsTests
    Private ReadOnly Fun As New Functions

    <Fact>
    Public Sub MoneyRoundsHalfUpByDefault()
        Assert.Equal("12.35", Fun.Money(12.345))
        Assert.Equal("0.00", Fun.Money("abc"))
    End Sub
End Class
