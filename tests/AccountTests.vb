' Saves into the ubin and abin beside FileCheck.exe in the test output, and puts them back after.
Public Class AccountTests
    Implements IDisposable

    Dim folder As String = Path.GetDirectoryName(GetType(ClassLogin).Assembly.Location)
    Dim ubin() As Byte = File.ReadAllBytes(Path.Combine(folder, "ubin"))
    Dim abin() As Byte = File.ReadAllBytes(Path.Combine(folder, "abin"))

    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllBytes(Path.Combine(folder, "ubin"), ubin)
        File.WriteAllBytes(Path.Combine(folder, "abin"), abin)
    End Sub

    <Fact>
    Public Sub SavedAccountsAreExactlyTheOnesSignInTakes()
        Dim mylog As New ClassLogin
        Dim users As New ListBox, passes As New ListBox, combo As New ComboBox
        mylog.OpenUserPass(users, passes, combo)
        mylog.AddUser("anna", "pa1", users, passes, combo)
        mylog.AddUser("ben", "pb1", users, passes, combo)
        Assert.Equal("True", mylog.ChangePassWord("anna", "pa2"))
        Assert.Equal("False", mylog.ChangePassWord("nobody", "pn"))
        mylog.DeleteUser(users.Items.IndexOf("user"), users, passes, combo)
        Assert.Equal({"anna", "ben"}, combo.Items.Cast(Of String)())
        mylog.SaveUserPass()

        Dim login As New ClassLogin
        login.OpenUserPass()
        Assert.True(login.CheckUserPass("anna", "pa2"))
        Assert.False(login.CheckUserPass("anna", "pa1"))
        Assert.True(login.CheckUserPass("ben", "pb1"))
        Assert.False(login.CheckUserPass("user", "user"))
    End Sub

    <Fact>
    Public Sub SavedAdminPasswordReplacesTheOld()
        Dim mylog As New ClassLogin
        Assert.Equal("admin", mylog.GetAdminPass())
        mylog.SaveAdminPass("n3w")
        Assert.True(mylog.CheckAdminPass("n3w"))
        Assert.False(mylog.CheckAdminPass("admin"))
    End Sub
End Class
