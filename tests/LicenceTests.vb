''' <summary>
''' The licence check that stands before the main window.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub CheckKeyRefusesKeysThatDoNotMatchTheEmail()
        Assert.False(MainModule.CheckKey("racer@example.com", "0000-0000-0000-0000"))
        Assert.False(MainModule.CheckKey("racer@example.com", ""))
        ' No e-mail (a first run reads Nothing from the registry) is always refused.
        Assert.False(MainModule.CheckKey(Nothing, Nothing))
        Assert.False(MainModule.CheckKey("", "0000-0000-0000-0000"))
    End Sub

End Class
