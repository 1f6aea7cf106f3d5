''' <summary>
''' Runs the file transfer window. The drive path typed by the user goes to the directory helper,
''' which checks the drive, lists its files and marks them read-only. The chosen file goes to the
''' decoder to be viewed or saved, and to the converter to be encoded. The checksum and hex check
''' boxes decide which decoder or encoder method runs. The login helper holds the account lists,
''' which are filled at load for the admin only and are then changed by the account buttons.
''' </summary>
Public Class Form3

    Dim mydir As New ClassDirectory
    Dim mydecoder As New ClassDecoder
    Dim myconvert As New ClassFileConvert
    Dim mylog As New ClassLogin

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window title shows the signed-in name held in loginName.
        Me.Text = " File Transfer  ( User : " & loginName & " )"

        ' Only the admin sees and manages the accounts.
        AccountsGroupBox.Visible = (loginName = "admin")
        If loginName = "admin" Then
            ' Fills the user list, the password list and the combo box from the saved accounts.
            ' They share one order, and the delete and change-password handlers work by that
            ' shared index.
            mylog.OpenUserPass(UserListBox, PassListBox, UserComboBox)
            AdminPassTextBox.Text = mylog.GetAdminPass()
        End If
    End Sub

    ' Check button
    Private Sub CheckButton_Click(sender As Object, e As EventArgs) Handles CheckButton.Click
        Dim errMsg As String = ""
        ' GetAllDirectory turns the drive path into its folders. CheckAllFilesInDirectory returns
        ' False and puts a message in errMsg when a folder breaks a rule, such as a month of 13 or
        ' a third file.
        If mydir.CheckAllFilesInDirectory(mydir.GetAllDirectory(DriveTextBox.Text), errMsg) Then
            MsgBox("Check OK", MsgBoxStyle.Information, "Check")
        Else
            MsgBox(errMsg, MsgBoxStyle.Critical, "Check")
        End If
        ' The file list is refreshed whether or not the check passed, so a failed drive still
        ' shows what it holds.
        FileListBox.DataSource = mydir.ShowAllFilename(DriveTextBox.Text)
    End Sub

    ' Hidden button
    Private Sub HiddenButton_Click(sender As Object, e As EventArgs) Handles HiddenButton.Click
        FileListBox.DataSource = mydir.ShowHiddenFilename(DriveTextBox.Text)
    End Sub

    ' Read Only button
    Private Sub ReadOnlyButton_Click(sender As Object, e As EventArgs) Handles ReadOnlyButton.Click
        mydir.SetAllFileReadOnly(DriveTextBox.Text)
        MsgBox("All files are read only", MsgBoxStyle.Information, "Read Only")
    End Sub

    ' View button
    Private Sub ViewButton_Click(sender As Object, e As EventArgs) Handles ViewButton.Click
        Dim errMsg As String = ""
        ' The path is judged by its shape before any decoding. It must be a data file, or a
        ' summary file with an S before the name, inside a dated folder directly under the drive.
        If Not mydir.CheckifVaildStdFile(FileTextBox.Text, errMsg) Then
            MsgBox(errMsg, MsgBoxStyle.Critical, "View")
        ElseIf Not CheckSumCheckBox.Checked Then
            ' Without checksums the file is decoded straight to text. With checksums, the hex box
            ' chooses a hex dump over text, and a damaged file shows "File Failure !" instead of
            ' content.
            ContentTextBox.Text = mydecoder.Decode_No_CheckSum_String(FileTextBox.Text)
        ElseIf HexCheckBox.Checked Then
            ContentTextBox.Text = mydecoder.Decode_With_CheckSum_Byte(FileTextBox.Text, True, False)
        Else
            ContentTextBox.Text = mydecoder.Decode_With_CheckSum_String(FileTextBox.Text, True, False)
        End If
    End Sub

    ' Save button
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Cancelling the dialog leaves the content box and the files untouched.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If CheckSumCheckBox.Checked Then
            ' Decodes into the chosen file and also shows the result. The checksum box must match
            ' how the file was encoded.
            ContentTextBox.Text = mydecoder.Decode_With_CheckSum_String(FileTextBox.Text, SaveFileDialog1.FileName, True)
        Else
            ContentTextBox.Text = mydecoder.Decode_No_CheckSum_String(FileTextBox.Text, SaveFileDialog1.FileName)
        End If
    End Sub

    ' Encode button
    Private Sub EncodeButton_Click(sender As Object, e As EventArgs) Handles EncodeButton.Click
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        If CheckSumCheckBox.Checked Then
            ' Checksum encoding adds one byte per block of up to 128 bytes, so 300 bytes become
            ' 303. Plain encoding keeps the length.
            myconvert.EncodeFileWithXORNibbleCheckSum(FileTextBox.Text, SaveFileDialog1.FileName)
        Else
            myconvert.EncodeFileWithXORNibbleNoCheck(FileTextBox.Text, SaveFileDialog1.FileName)
        End If
    End Sub

    ' Add button
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click
        mylog.AddUser(UserTextBox.Text, PassTextBox.Text, UserListBox, PassListBox, UserComboBox)
    End Sub

    ' Delete button
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        ' The row selected in the user list picks the account to delete.
        mylog.DeleteUser(UserListBox.SelectedIndex, UserListBox, PassListBox, UserComboBox)
    End Sub

    ' Change Password button: the combo box holds the users in the order of the password list.
    Private Sub ChangePassButton_Click(sender As Object, e As EventArgs) Handles ChangePassButton.Click
        If mylog.ChangePassWord(UserComboBox.Text, PassTextBox.Text) Then
            ' The shown password is changed only when the stored change succeeds. It is written at
            ' the combo's index, which matches the password list's order.
            PassListBox.Items(UserComboBox.SelectedIndex) = PassTextBox.Text
        End If
    End Sub

    ' Save Users button
    Private Sub SaveUsersButton_Click(sender As Object, e As EventArgs) Handles SaveUsersButton.Click
        ' Writes the accounts so that a later sign-in reads them, as the account tests check.
        mylog.SaveUserPass()
    End Sub

    ' Save Admin button
    Private Sub SaveAdminButton_Click(sender As Object, e As EventArgs) Handles SaveAdminButton.Click
        mylog.SaveAdminPass(AdminPassTextBox.Text)
    End Sub
End Class
