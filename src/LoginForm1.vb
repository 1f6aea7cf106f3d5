''' <summary>
''' Checks a typed user name and password through ClassLogin. On success it stores the name in the
''' shared loginName, clears both boxes and opens Form3. The name "admin" is checked by
''' CheckAdminPass alone. Every other name goes to CheckUserPass, and OpenUserPass is called first
''' both at form Load and again before each such check.
''' </summary>
Public Class LoginForm1

    Dim mylog As New ClassLogin

    ' Login button
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim ret As Boolean
        ' Only the name "admin" takes this path; if its password fails, control falls through to
        ' the shared error message and the user list is never tried.
        If UsernameTextBox.Text = "admin" Then
            ret = mylog.CheckAdminPass(PasswordTextBox.Text)
            If ret = True Then
                loginName = "admin"
                ' Both boxes are emptied so they are blank if this form is shown again.
                UsernameTextBox.Text = ""
                PasswordTextBox.Text = ""
                Form3.Show()
                Exit Sub
            End If
        Else
            ' Reads ubin again, so accounts saved since Load take effect at once.
            mylog.OpenUserPass()
            ret = mylog.CheckUserPass(UsernameTextBox.Text, PasswordTextBox.Text)
            If ret = True Then
                loginName = UsernameTextBox.Text
                UsernameTextBox.Text = ""
                PasswordTextBox.Text = ""
                Form3.Show()
                Exit Sub
            End If
        End If

        ' Reached on any failed check, admin or user.
        MsgBox("User name or passwords  not exist", MsgBoxStyle.Critical, "Login")
    End Sub

    ' Cancel button
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        UsernameTextBox.Text = ""
        PasswordTextBox.Text = ""

    End Sub

    Private Sub LogoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogoPictureBox.Click

    End Sub

    Private Sub LoginForm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = " File Transfer Login  ( Ver. " & Application.ProductVersion & " )"

        mylog.OpenUserPass()

    End Sub
End Class
