' Saves into the ubin and abin beside FileCheck.exe in the test output, and puts them back after.
Public Class AccountTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds this class once for each test, so these copies are taken again before every
    ''' test.
    ''' </summary>
    Dim folder As String = Path.GetDirectoryName(GetType(ClassLogin).Assembly.Location)
    Dim ubin() As Byte = File.ReadAllBytes(Path.Combine(folder, "ubin"))
    Dim abin() As Byte = File.ReadAllBytes(Path.Combine(folder, "abin"))

    ''' <summary>
    ''' xUnit calls this after each test, so both files are restored even when an assertion fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        File.WriteAllBytes(Path.Combine(folder, "ubin"), ubin)
        File.WriteAllBytes(Path.Combine(folder, "abin"), abin)
    End Sub

    <Fact>
    Public Sub SavedAccountsAreExactlyTheOnesSignInTakes()
        Dim mylog As New ClassLogin
        Dim users As New ListBox, passes As New ListBox, combo As New ComboBox
        ' The lists start from the saved accounts, which include the shipped account named user.
        mylog.OpenUserPass(users, passes, combo)
        mylog.AddUser("anna", "pa1", users, passes, combo)
        mylog.AddUser("ben", "pb1", users, passes, combo)
        ' A "z" is encoded as a carriage return; a password may hold a comma.
        mylog.AddUser("liza", "z,z", users, passes, combo)
        Assert.Equal("True", mylog.ChangePassWord("anna", "pa2"))
        Assert.Equal("False", mylog.ChangePassWord("nobody", "pn"))
        ' Deleting the shipped account leaves only the three added accounts, and the combo keeps
        ' them in the order they were added.
        mylog.DeleteUser(users.Items.IndexOf("user"), users, passes, combo)
        Assert.Equal({"anna", "ben", "liza"}, combo.Items.Cast(Of String)())
        mylog.SaveUserPass()

        Dim login As New ClassLogin
        ' A fresh instance opened without lists reads what was just saved, which is the path that
        ' sign-in takes.
        login.OpenUserPass()
        Assert.True(login.CheckUserPass("anna", "pa2"))
        Assert.False(login.CheckUserPass("anna", "pa1"))
        Assert.True(login.CheckUserPass("ben", "pb1"))
        ' The deleted shipped account no longer signs in.
        Assert.False(login.CheckUserPass("user", "user"))
        Assert.True(login.CheckUserPass("liza", "z,z"))

        ' With every user deleted and saved, the admin's lists open empty.
        Do While users.Items.Count > 0
            mylog.DeleteUser(0, users, passes, combo)
        Loop
        mylog.SaveUserPass()
        ' The lists are already empty here, so this check shows that opening the empty save adds
        ' no entries.
        Call New ClassLogin().OpenUserPass(users, passes, combo)
        Assert.Empty(combo.Items)
    End Sub

    <Fact>
    Public Sub SavedAdminPasswordReplacesTheOld()
        Dim mylog As New ClassLogin
        ' A fresh instance reads the shipped admin password, which Dispose put back after any
        ' earlier test.
        Assert.Equal("admin", mylog.GetAdminPass())
        mylog.SaveAdminPass("pizza")
        Assert.Equal("pizza", mylog.GetAdminPass())
        Assert.True(mylog.CheckAdminPass("pizza"))
        Assert.False(mylog.CheckAdminPass("admin"))
    End Sub
End Class
