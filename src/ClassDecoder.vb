' Decodes files by passing every byte through an XOR with a one-byte key and then a swap of its
' high and low nibbles, and returns the result as text or as a hex string. In the checksummed
' formats, every 129th byte is a checksum that is checked rather than decoded. A trailing byte
' after the last full 129-byte block is checked and dropped the same way. Some overloads write the
' decoded bytes to a second file and read it back, while others convert them in memory. Separate
' helpers convert between hex strings, numbers and characters.
Imports System.IO
Imports System.Text
Imports System.Threading

Public Class ClassDecoder

    ''' <summary>
    ''' Single XOR key shared by every decode method; changing it changes every decoded output.
    ''' </summary>
    Dim key As Byte = &HAA

    ''' <summary>
    ''' Swaps the two 4-bit halves of a byte, e.g. &amp;H3C gives &amp;H0C + &amp;HC0 = &amp;HC3;
    ''' applying it twice restores the input.
    ''' </summary>
    Private Function DONibbleExchange(ch As Byte) As Byte
        Return ((ch And &HF0) >> 4) + ((ch And &HF) << 4)
    End Function


    Private Function DoXOR(ch As Byte) As Byte
        Return ch Xor key
    End Function

    ''' <summary>
    ''' The XOR is applied before the nibble swap; reversing the order gives a different byte for
    ''' most inputs.
    ''' </summary>
    Private Function DoXORNibbleExchange(ch As Byte) As Byte
        Return DONibbleExchange(DoXOR(ch))
    End Function

    ''' <summary>
    ''' Decodes every byte with no checksum handling, writes the decoded bytes to des (overwriting
    ''' it), then reads that file back as text in the system default ANSI code page.
    ''' </summary>
    Public Function Decode_No_CheckSum_String(sourcefilename As String, des As String) As String
        Dim s As List(Of Byte) = New List(Of Byte)
        Dim byteArray() As Byte
        s.Clear()
        byteArray = File.ReadAllBytes(sourcefilename)
        Dim tempbyte As Byte = 0
        Dim k As Integer
        Dim SetString As String = Nothing
        For k = 0 To byteArray.Length - 1
            tempbyte = DoXORNibbleExchange(byteArray(k))
            s.Add(tempbyte)
        Next
        ' Upper bound Count - 1 sizes the array to exactly Count bytes, so an empty source gives
        ' an empty array.
        Dim SetByteToRead(s.Count - 1) As Byte
        Dim p As Integer
        For p = 0 To s.Count - 1

            SetByteToRead(p) = s.Item(p)

        Next
        File.WriteAllBytes(des, SetByteToRead)
        ' Blocks the calling thread for one second before the written file is read back.
        Threading.Thread.Sleep(1000)

        SetString = System.IO.File.ReadAllText(des, Encoding.Default)
        Return SetString
    End Function

    ''' <summary>
    ''' Same decoding as the two-path overload, but converts the bytes in memory with the default
    ''' ANSI code page and writes no file.
    ''' </summary>
    Public Function Decode_No_CheckSum_String(sourcefilename As String) As String
        Dim s As List(Of Byte) = New List(Of Byte)
        Dim byteArray() As Byte
        s.Clear()
        byteArray = File.ReadAllBytes(sourcefilename)

        Dim tempbyte As Byte = 0
        Dim k As Integer
        Dim SetString As String = Nothing
        For k = 0 To byteArray.Length - 1
            tempbyte = DoXORNibbleExchange(byteArray(k))
            s.Add(tempbyte)
        Next
        Dim SetByteToRead(s.Count - 1) As Byte
        Dim p As Integer
        For p = 0 To s.Count - 1

            SetByteToRead(p) = s.Item(p)

        Next
        SetString = Encoding.Default.GetString(SetByteToRead)

        Return SetString
    End Function

    ''' <summary>
    ''' Expects blocks of 128 encoded bytes, each followed by a checksum byte equal to their raw
    ''' (undecoded) sum mod 256. With if_quit it returns "File Failure !" on the first mismatch;
    ''' otherwise it reports through a message box and continues.
    ''' </summary>
    Public Function Decode_With_CheckSum_String(sourcefilename As String, des As String, if_quit As Boolean) As String
        Dim s As List(Of Byte) = New List(Of Byte)
        Dim byteArray() As Byte
        s.Clear()
        byteArray = File.ReadAllBytes(sourcefilename)
        Dim tempbyte As Byte = 0
        Dim tempcheck As Integer = 0
        Dim pretempcheck As Integer = 0
        Dim k As Integer
        Dim SetString As String = Nothing
        Dim cut As Integer
        For k = 0 To byteArray.Length - 1
            cut = k + 1
            ' cut is the 1-based position, so positions 129, 258, … are checksum bytes and are
            ' never decoded or added to the output.
            If cut Mod 129 = 0 Then
                If tempcheck <> byteArray(k) Then
                    If if_quit Then
                        Return "File Failure !"
                    Else
                        MsgBox(tempcheck & "<>" & byteArray(k) & "for k=" & cut)
                        ' Resetting after a mismatch lets the next block be checked on its own
                        ' sum.
                        tempcheck = 0
                    End If

                Else
                    tempcheck = 0

                End If

            Else
                tempbyte = DoXORNibbleExchange(byteArray(k))
                s.Add(tempbyte)
                ' Keeps the sum as it was before this byte, so that after the loop the final byte
                ' can be checked as a trailing checksum.
                pretempcheck = tempcheck
                ' The sum uses the raw file byte, not the decoded one.
                tempcheck = tempcheck + byteArray(k)
                tempcheck = tempcheck Mod 256
            End If
        Next
        ' A length that is a multiple of 129 ends on a checksum already checked in the loop.
        ' Otherwise the final byte is a trailing checksum: for a 5-byte file, bytes 1–4 are data
        ' and byte 5 must equal their sum mod 256.
        If cut Mod 129 = 0 Then

        Else
            If pretempcheck <> byteArray(cut - 1) Then
                If if_quit Then
                    Return "File Failure !"
                Else
                    ' The final byte was decoded and added in the loop as if it were data, so it
                    ' is removed here in every branch that does not return.
                    s.RemoveAt(s.Count - 1)
                End If
            Else
                s.RemoveAt(s.Count - 1)
            End If
        End If
        Dim SetByteToRead(s.Count - 1) As Byte
        Dim p As Integer
        For p = 0 To s.Count - 1

            SetByteToRead(p) = s.Item(p)

        Next
        File.WriteAllBytes(des, SetByteToRead)
        ' Rebuilds the text from the written file one byte at a time with Chr, rather than
        ' decoding it through an Encoding.
        SetString = ""
        Dim byteVar As Byte()
        byteVar = File.ReadAllBytes(des)
        For t = 0 To byteVar.Length - 1
            SetString = SetString & Chr(byteVar(t))

        Next

        Return SetString

    End Function
    ''' <summary>
    ''' Uses ASCII, so bytes above 127 do not come back as their original values.
    ''' </summary>
    Public Shared Function ByteArrayToStr(bt As Byte()) As String

        Dim ascii As ASCIIEncoding = New ASCIIEncoding

        Return ascii.GetString(bt)

    End Function
    ''' <summary>
    ''' Same checksum scheme as the overload with a destination path, but the text is built in
    ''' memory with the default ANSI code page. Message boxes appear only when if_show_msg is set.
    ''' </summary>
    Public Function Decode_With_CheckSum_String(sourcefilename As String, if_quit As Boolean, if_show_msg As Boolean) As String
        Dim s As List(Of Byte) = New List(Of Byte)
        Dim byteArray() As Byte
        s.Clear()
        byteArray = File.ReadAllBytes(sourcefilename)
        Dim tempbyte As Byte = 0
        Dim tempcheck As Integer = 0
        Dim pretempcheck As Integer = 0
        Dim k As Integer
        Dim SetString As String = Nothing
        Dim cut As Integer
        For k = 0 To byteArray.Length - 1
            cut = k + 1
            If cut Mod 129 = 0 Then
                If tempcheck <> byteArray(k) Then
                    If if_quit Then
                        Return "File Failure !"
                    Else
                        If if_show_msg Then MsgBox(tempcheck & "<>" & byteArray(k))
                        tempcheck = 0
                    End If

                Else
                    tempcheck = 0

                End If

            Else
                tempbyte = DoXORNibbleExchange(byteArray(k))
                s.Add(tempbyte)
                pretempcheck = tempcheck
                tempcheck = tempcheck + byteArray(k)
                tempcheck = tempcheck Mod 256
            End If
        Next
        If cut Mod 129 = 0 Then

        Else
            If pretempcheck <> byteArray(cut - 1) Then
                If if_quit Then
                    Return "File Failure !"
                Else
                    If if_show_msg Then MsgBox(pretempcheck & "<>" & byteArray(cut - 1))
                    s.RemoveAt(s.Count - 1)
                End If
            Else
                s.RemoveAt(s.Count - 1)
            End If
        End If
        Dim SetByteToRead(s.Count - 1) As Byte
        Dim p As Integer
        For p = 0 To s.Count - 1

            SetByteToRead(p) = s.Item(p)

        Next
        SetString = Encoding.Default.GetString(SetByteToRead)

        Return SetString
    End Function

    ''' <summary>
    ''' Same checksum scheme, but returns the decoded bytes as uppercase hex, two digits per byte.
    ''' On failure with if_quit it returns the plain failure text instead.
    ''' </summary>
    Public Function Decode_With_CheckSum_Byte(sourcefilename As String, if_quit As Boolean, if_show_msg As Boolean) As String
        Dim s As List(Of Byte) = New List(Of Byte)
        Dim byteArray() As Byte
        s.Clear()
        byteArray = File.ReadAllBytes(sourcefilename)



        Dim tempbyte As Byte = 0
        Dim tempcheck As Integer = 0
        Dim pretempcheck As Integer = 0
        Dim k As Integer
        Dim SetString As String = Nothing
        Dim cut As Integer
        For k = 0 To byteArray.Length - 1
            cut = k + 1
            If cut Mod 129 = 0 Then
                If tempcheck <> byteArray(k) Then
                    If if_quit Then
                        Return "File Failure !"
                    Else
                        If if_show_msg Then MsgBox(tempcheck & "<>" & byteArray(k) & "in k=" & cut)
                        tempcheck = 0
                    End If

                Else
                    tempcheck = 0

                End If

            Else
                tempbyte = DoXORNibbleExchange(byteArray(k))
                s.Add(tempbyte)
                pretempcheck = tempcheck
                tempcheck = tempcheck + byteArray(k)
                tempcheck = tempcheck Mod 256
            End If
        Next
        If cut Mod 129 = 0 Then

        Else
            If pretempcheck <> byteArray(cut - 1) Then
                If if_quit Then
                    Return "File Failure !"
                Else
                    If if_show_msg Then MsgBox(pretempcheck & "<>" & byteArray(cut - 1) & "in k=" & cut)
                    s.RemoveAt(s.Count - 1)
                End If
            Else
                s.RemoveAt(s.Count - 1)
            End If
        End If
        Dim SetByteToRead(s.Count - 1) As Byte
        Dim p As Integer
        For p = 0 To s.Count - 1
            SetByteToRead(p) = s.Item(p)
            ' A decoded byte of 10 appends "0A", so the result length is always twice the decoded
            ' byte count.
            SetString = SetString & NoTo2Hex(SetByteToRead(p))
        Next
        Return SetString
    End Function

    Public Function UnicodeBytesToString(bytes As Byte()) As String
        Return System.Text.Encoding.Unicode.GetString(bytes)
    End Function


    Public Function ASCIIBytesToString(bytes As Byte()) As String
        Return System.Text.Encoding.ASCII.GetString(bytes)
    End Function



    ''' <summary>
    ''' Pads to exactly two hex digits. Values needing more than two digits return "00", so only
    ''' 0–255 round-trip.
    ''' </summary>
    Private Function NoTo2Hex(no As Integer) As String
        If Len(Hex(no)) = 1 Then
            Return "0" & Hex(no)
        ElseIf Len(Hex(no)) = 2 Then
            Return Hex(no)
        End If
        Return "00"
    End Function


    ''' <summary>
    ''' Reads an even-length hex string as a big-endian number, e.g. "0102" gives 1·256 + 2 = 258.
    ''' Double lets it hold values longer than Int32.
    ''' </summary>
    Public Function HexStr2No(data As String) As Double
        Dim tDouble As Double = 0
        Dim k As Integer
        For k = 0 To data.Length / 2 - 1
            tDouble = tDouble + Convert.ToInt32(data.Substring(k * 2, 2), 16) * (256 ^ (data.Length / 2 - 1 - k))
        Next
        HexStr2No = tDouble
    End Function

    ''' <summary>
    ''' Turns each hex pair into one character through HexStr2No and Chr, e.g. "41" gives 65 and
    ''' then "A". A trailing odd digit is ignored because of the integer division.
    ''' </summary>
    Public Function HexStringToChr(hexstring As String) As String
        Dim datacount As Integer
        Dim getchar As String = ""
        datacount = Len(hexstring)
        Dim k As Integer
        For k = 0 To datacount \ 2 - 1
            getchar = getchar & Chr(HexStr2No(Mid(hexstring, k * 2 + 1, 2)))
        Next
        Return getchar
    End Function
End Class
