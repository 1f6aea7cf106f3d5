''' <summary>
''' Checks that a fresh login helper accepts the shipped user and admin passwords and rejects wrong
''' ones.
''' </summary>
Public Class LoginTests

    <Fact>
    Public Sub SignInTakesTheShippedUserAndAdmin()
        Dim mylog As New ClassLogin
        mylog.OpenUserPass()
        Assert.True(mylog.CheckUserPass("user", "user"))
        Assert.False(mylog.CheckUserPass("user", "wrong"))
        Assert.True(mylog.CheckAdminPass("admin"))
        Assert.False(mylog.CheckAdminPass("wrong"))
    End Sub
End Class
