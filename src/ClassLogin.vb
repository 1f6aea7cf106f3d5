Imports System.IO

''' <summary>
''' Keeps user names and passwords in two index-aligned lists, loaded from and saved to the file
''' ubin, plus an admin password in the file abin. Every stored line goes through the same XOR and
''' nibble-swap transform, which is its own inverse.
''' </summary>
Public Class ClassLogin
    Dim userList As New List(Of String)
    Dim passList As New List(Of String)
    Dim userPassfilename As String = My.Application.Info.DirectoryPath & "\" & "ubin"
    Dim adminPassfilename As String = My.Application.Info.DirectoryPath & "\" & "abin"
    Dim key As Byte = &HAA



    Private Function DoXOR(ByVal ch As Byte) As Byte
        Return ch Xor key
    End Function


    Private Function DONibbleExchange(ByVal ch As Byte) As Byte
        Return ((ch And &HF0) >> 4) + ((ch And &HF) << 4)
    End Function

    Private Function DoXORNibbleExchange(ByVal ch As Byte) As Byte
        Return DONibbleExchange(DoXOR(ch))
    End Function

    ''' <summary>
    ''' Transforms each character as one byte. CByte throws OverflowException for a character above
    ''' code 255. An empty input returns Nothing, which VB compares as equal to "".
    ''' </summary>
    Private Function DoXORNibbleExchangeForAll(ByVal tobeencode As String) As String
        Dim str_return As String = Nothing
        For i As Integer = 1 To Len(tobeencode)
            str_return &= ChrW(DoXORNibbleExchange(CByte(AscW(Mid(tobeencode, i, 1)))))
        Next

        Return str_return

    End Function

    ' Lines end in CR LF or LF; a lone CR is an encoded "z", not a line end.
    Private Function ReadLines(ByVal stream_r As StreamReader) As String()
        ' Split leaves an empty last element when the text ends with a line break, so callers skip
        ' empty lines.
        Return Split(Replace(stream_r.ReadToEnd, vbCrLf, vbLf), vbLf)
    End Function

    Public Function GetAdminPass() As String
        Dim stream_read As New StreamReader(adminPassfilename)
        Dim str_line As String
        Dim str_toencode As String
        ' Only the first line is used. Split of an empty file still yields one empty element, so
        ' index 0 exists.
        str_line = ReadLines(stream_read)(0)
        str_toencode = DoXORNibbleExchangeForAll(str_line)
        stream_read.Close()
        Return str_toencode
    End Function

    Public Function CheckAdminPass(ByVal inputPass As String) As Boolean
        Dim stream_r As New StreamReader(adminPassfilename)
        Dim str_toComp As String
        ' The input is encoded and compared with the stored line, so the stored value is not
        ' decoded here.
        str_toComp = DoXORNibbleExchangeForAll(inputPass)
        If ReadLines(stream_r)(0) = str_toComp Then

            stream_r.Close()
            Return True
        Else
            stream_r.Close()

            Return False
        End If

    End Function

    Public Function SaveAdminPass(ByVal adminPass As String) As Boolean
        Dim fileinfo As New FileInfo(adminPassfilename)
        ' Opening a hidden file for overwrite fails in .NET, so Hidden is cleared before writing
        ' and set again afterwards. The file must already exist for its attributes to be set.
        fileinfo.Attributes = FileAttributes.Normal
        Threading.Thread.Sleep(200)
        Dim stream_w As New StreamWriter(adminPassfilename)
        stream_w.NewLine = vbCrLf
        Dim str_toencode As String
        str_toencode = DoXORNibbleExchangeForAll(adminPass)
        stream_w.WriteLine(str_toencode)
        stream_w.Close()
        Threading.Thread.Sleep(200)
        fileinfo.Attributes = FileAttributes.Hidden
        Return True
    End Function

    Public Function OpenUserPass() As Boolean
        Dim str_all As String
        Dim str_line As String
        Dim str_line_array() As String
        Dim stream_r As New StreamReader(userPassfilename)
        userList.Clear()
        passList.Clear()
        ' Each non-empty line decodes to "user,password". Splitting at the first comma only lets
        ' passwords contain commas, and a line without a comma makes index 1 throw.
        For Each str_line In ReadLines(stream_r)
            If str_line = "" Then Continue For
            str_all = DoXORNibbleExchangeForAll(str_line)
            str_line_array = Split(str_all, ",", 2)
            userList.Add(str_line_array(0))
            passList.Add(str_line_array(1))
        Next

        stream_r.Close()
        Return True
    End Function

    ''' <summary>
    ''' Same load as above, but it also refills both list boxes and the combo box so their indices
    ''' match userList and passList. The first user is selected when any exist.
    ''' </summary>
    Public Function OpenUserPass(ByRef user_listbox As ListBox, ByRef pass_listbox As ListBox, ByRef user_combo As ComboBox) As Boolean
        Dim str_all As String
        Dim str_line As String
        Dim str_line_array() As String
        Dim stream_r As New StreamReader(userPassfilename)
        userList.Clear()
        passList.Clear()
        user_listbox.Items.Clear()
        pass_listbox.Items.Clear()
        user_combo.Items.Clear()
        For Each str_line In ReadLines(stream_r)
            If str_line = "" Then Continue For
            str_all = DoXORNibbleExchangeForAll(str_line)
            str_line_array = Split(str_all, ",", 2)
            userList.Add(str_line_array(0))
            passList.Add(str_line_array(1))
            user_listbox.Items.Add(str_line_array(0))
            pass_listbox.Items.Add(str_line_array(1))
            user_combo.Items.Add(str_line_array(0))
        Next
        If user_combo.Items.Count > 0 Then user_combo.SelectedIndex = 0
        stream_r.Close()
        Return True
    End Function


    Public Function AddUser(ByVal user As String, ByVal password As String,
                            ByRef user_listbox As ListBox, ByRef pass_listbox As ListBox,
                            ByRef user_combo As ComboBox) As Boolean
        ' An existing name is removed at its index from all five collections and then re-added at
        ' the end. Its position therefore changes, while the indices stay aligned.
        For i As Integer = 0 To userList.Count - 1
            If userList(i) = user Then
                MsgBox("The user account already exist!" & vbCrLf &
                       "The passwords of this account will be overwrited!")
                Dim remove_index As Integer = i
                userList.RemoveAt(remove_index)
                passList.RemoveAt(remove_index)
                user_listbox.Items.RemoveAt(remove_index)
                pass_listbox.Items.RemoveAt(remove_index)
                user_combo.Items.RemoveAt(remove_index)
                Exit For
            End If

        Next


        userList.Add(user)
        passList.Add(password)
        user_listbox.Items.Add(user)
        pass_listbox.Items.Add(password)
        user_combo.Items.Add(user)

        Return True
    End Function

    ''' <summary>
    ''' item_no must be a valid index in all five collections, which hold matching positions. The
    ''' True result is converted to the String "True".
    ''' </summary>
    Public Function DeleteUser(ByVal item_no As Integer,
                               ByRef user_listbox As ListBox, ByRef pass_listbox As ListBox,
                            ByRef user_combo As ComboBox) As String
        userList.RemoveAt(item_no)
        passList.RemoveAt(item_no)
        user_listbox.Items.RemoveAt(item_no)
        pass_listbox.Items.RemoveAt(item_no)
        user_combo.Items.RemoveAt(item_no)
        Return True
    End Function

    ''' <summary>
    ''' Changes only the in-memory list; SaveUserPass must be called to persist it. The Boolean
    ''' results become the strings "True" and "False".
    ''' </summary>
    Public Function ChangePassWord(ByVal user As String, ByVal password As String) As String
        For i As Integer = 0 To userList.Count - 1
            If userList(i) = user Then
                passList(i) = password
                Return True
            End If
        Next

        Return False
    End Function
    ''' <summary>
    ''' Overwrites the file with one encoded "user,password" line per entry, each ending in CRLF,
    ''' which ReadLines in OpenUserPass splits back apart.
    ''' </summary>
    Public Function SaveUserPass() As Boolean
        Dim str_all As String
        Dim stream_w As New StreamWriter(userPassfilename)
        stream_w.NewLine = vbCrLf
        For i As Integer = 0 To userList.Count - 1
            str_all = userList(i) & "," & passList(i)
            stream_w.WriteLine(DoXORNibbleExchangeForAll(str_all))
        Next
        stream_w.Close()
        Return True
    End Function

    ''' <summary>
    ''' Uses the first matching name, as IndexOf does. Returns False until OpenUserPass or AddUser
    ''' has filled the lists.
    ''' </summary>
    Public Function CheckUserPass(ByVal username As String, ByVal pass As String) As Boolean

        If userList.Contains(username) Then

            If passList.Item(userList.IndexOf(username)) = pass Then

                Return True

            End If
        End If

        Return False

    End Function
End Class
