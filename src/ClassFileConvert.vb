Imports System.IO

''' <summary>
''' Reversibly scrambles files byte by byte and frames them in blocks of 128 data bytes, each
''' followed by a one-byte sum, then checks and strips those sums when reading back. The field
''' mylist carries data from the private ReadFileWithCheck variants to the DoXORNibbleExchangeForAll
''' helpers. The Encode and Decode_*_String methods use their own local lists and leave the field
''' untouched.
''' </summary>
Public Class ClassFileConvert
    Dim mylist As New List(Of Byte)
    ''' <summary>
    ''' XOR key shared by every transform in this class. Its two nibbles are equal, which is what
    ''' makes the XOR-then-swap transform its own inverse.
    ''' </summary>
    Dim key As Byte = &HAA


    Private Function DoXOR(ByVal ch As Byte) As Byte
        Return ch Xor key
    End Function


    ''' <summary>
    ''' Swaps the high and low nibbles, so 0x3C becomes 0xC3. The two shifted parts never overlap,
    ''' so the Byte addition cannot overflow.
    ''' </summary>
    Private Function DONibbleExchange(ByVal ch As Byte) As Byte
        Return ((ch And &HF0) >> 4) + ((ch And &HF) << 4)
    End Function

    ''' <summary>
    ''' XORs with key, then swaps nibbles. Because both nibbles of key match, applying this twice
    ''' returns the original byte, so the same call both encodes and decodes: 0x41 gives 0xEB, then
    ''' 0xBE; 0xBE gives 0x14, then 0x41.
    ''' </summary>
    Private Function DoXORNibbleExchange(ByVal ch As Byte) As Byte
        Return DONibbleExchange(DoXOR(ch))
    End Function

    ''' <summary>
    ''' Decodes the bytes a ReadFileWithCheck variant left in the field mylist. Code page 437 maps
    ''' every byte value to one character, so the string has one character per decoded byte. An
    ''' empty list gives an empty string.
    ''' </summary>
    Private Function DoXORNibbleExchangeForAll() As String
        Dim a(mylist.Count - 1) As Byte
        For i As Integer = 0 To mylist.Count - 1
            a(i) = DoXORNibbleExchange(mylist(i))
        Next
        Return System.Text.Encoding.GetEncoding("IBM437").GetString(a)
    End Function
    ''' <summary>
    ''' Same transform as above but returns the raw bytes, which are used when the decoded content
    ''' is written to a file.
    ''' </summary>
    Private Function DoXORNibbleExchangeForAll_Byte() As Byte()
        Dim a(mylist.Count - 1) As Byte
        For i As Integer = 0 To mylist.Count - 1
            a(i) = DoXORNibbleExchange(mylist(i))
        Next
        Return a
    End Function

    ''' <summary>
    ''' Encoding.ASCII turns every character above 127 into "?", so only plain ASCII text survives.
    ''' The file is overwritten, and True is returned whenever no exception is thrown.
    ''' </summary>
    Public Function SaveStringToByteFile(ByVal atr_w As String, ByVal filename As String) As Boolean
        Dim b() As Byte = System.Text.Encoding.ASCII.GetBytes(atr_w)
        System.IO.File.WriteAllBytes(filename, b)
        Return True
    End Function



    ''' <summary>
    ''' Output layout: every 128 encoded bytes are followed by one byte holding their sum mod 256,
    ''' and a final shorter block gets its own sum byte too. For example, 130 source bytes give 128
    ''' encoded bytes, a sum, 2 encoded bytes and a sum, 132 bytes in all. The local mylist hides
    ''' the field of the same name.
    ''' </summary>
    Public Function EncodeFileWithXORNibbleCheckSum(ByVal sourcefilename As String, ByVal desfilename As String) As Byte()
        Dim mylist As New List(Of Byte)
        mylist.Clear()
        Dim source_bytes() As Byte
        source_bytes = File.ReadAllBytes(sourcefilename)
        Dim tobeencode As Byte = Nothing
        Dim checksum As Integer = Nothing
        Dim bytes() As Byte
        Dim i As Integer
        Dim i1 As Integer
        For i = 0 To source_bytes.Length - 1
            tobeencode = DoXORNibbleExchange(source_bytes(i))
            mylist.Add(tobeencode)
            ' The sum is taken over the encoded bytes, not the source, so readers must add up the
            ' bytes as they are stored in the file.
            checksum += tobeencode
            checksum = checksum Mod 256
            i1 = i + 1
            ' i1 counts the source bytes read so far, so a sum byte is emitted after bytes 128,
            ' 256 and so on.
            If i1 Mod 128 = 0 Then
                mylist.Add(CByte(checksum))
                checksum = 0
            End If
        Next
        ' After the loop, i1 equals the source length. A length that is a multiple of 128 already
        ' ended with a sum byte, so nothing more is added. An empty source leaves i1 at 0 and
        ' produces an empty file with no sum byte.
        If i1 Mod 128 = 0 Then

        Else
            mylist.Add(CByte(checksum))
        End If

        ReDim bytes(mylist.Count - 1)
        For j = 0 To mylist.Count - 1
            bytes(j) = mylist(j)
        Next

        System.IO.File.WriteAllBytes(desfilename, bytes)
        Return bytes
    End Function

    ''' <summary>
    ''' Encodes every byte with no sum bytes, so the output is exactly the source length. The decode
    ''' methods that expect sums cannot read this format.
    ''' </summary>
    Public Function EncodeFileWithXORNibbleNoCheck(ByVal sourcefilename As String, ByVal desfilename As String) As Byte()
        Dim mylist As New List(Of Byte)
        mylist.Clear()
        Dim source_bytes() As Byte
        source_bytes = File.ReadAllBytes(sourcefilename)
        Dim tobeencode As Byte = Nothing
        Dim bytes() As Byte
        Dim i As Integer
        For i = 0 To source_bytes.Length - 1
            tobeencode = DoXORNibbleExchange(source_bytes(i))
            mylist.Add(tobeencode)
        Next
        ReDim bytes(mylist.Count - 1)
        For j = 0 To mylist.Count - 1
            bytes(j) = mylist(j)
        Next

        System.IO.File.WriteAllBytes(desfilename, bytes)
        Return bytes
    End Function


    ''' <summary>
    ''' Writes the same framed layout as EncodeFileWithXORNibbleCheckSum, then reads the new file
    ''' back as text in the system default code page and returns that text instead of the bytes.
    ''' </summary>
    Public Function EncodeFileWithXORNibbleCheckSum_String(ByVal sourcefilename As String, ByVal des As String) As String
        Dim mylist As New List(Of Byte)
        mylist.Clear()
        Dim source_bytes() As Byte
        source_bytes = File.ReadAllBytes(sourcefilename)
        Dim tobeencode As Byte = Nothing
        Dim checksum As Integer = Nothing
        Dim str_return As String = Nothing
        Dim bytes() As Byte
        Dim i As Integer
        Dim i1 As Integer
        For i = 0 To source_bytes.Length - 1
            tobeencode = DoXORNibbleExchange(source_bytes(i))
            mylist.Add(tobeencode)
            checksum += tobeencode
            checksum = checksum Mod 256
            i1 = i + 1
            If i1 Mod 128 = 0 Then
                mylist.Add(CByte(checksum))
                checksum = 0
            End If
        Next
        If i1 Mod 128 = 0 Then

        Else
            mylist.Add(CByte(checksum))
        End If

        ReDim bytes(mylist.Count - 1)
        For j = 0 To mylist.Count - 1
            bytes(j) = mylist(j)
        Next

        System.IO.File.WriteAllBytes(des, bytes)
        System.Threading.Thread.Sleep(1000)
        str_return = System.IO.File.ReadAllText(des, System.Text.Encoding.Default)
        Return str_return
    End Function

    ''' <summary>
    ''' Because the transform is its own inverse, running it over an unframed encoded file restores
    ''' the source bytes. The result is written to des and returned as default-code-page text.
    ''' </summary>
    Public Function Decode_No_CheckSum_String(ByVal sourcefilename As String, ByVal des As String) As String
        Dim mylist As New List(Of Byte)
        mylist.Clear()
        Dim source_bytes() As Byte
        source_bytes = File.ReadAllBytes(sourcefilename)
        Dim tobeencode As Byte = Nothing
        Dim str_return As String = Nothing
        Dim bytes() As Byte
        Dim i As Integer
        For i = 0 To source_bytes.Length - 1
            tobeencode = DoXORNibbleExchange(source_bytes(i))
            mylist.Add(tobeencode)
        Next
        ReDim bytes(mylist.Count - 1)
        For j = 0 To mylist.Count - 1
            bytes(j) = mylist(j)
        Next

        System.IO.File.WriteAllBytes(des, bytes)
        System.Threading.Thread.Sleep(1000)
        str_return = System.IO.File.ReadAllText(des, System.Text.Encoding.Default)
        Return str_return
    End Function

    ''' <summary>
    ''' Reads the framed layout, where every 1-based position that is a multiple of 129 holds the
    ''' sum of the 128 stored bytes before it. With if_quit set, any mismatch returns "Fail" and no
    ''' file is written. Otherwise a mid-file mismatch shows both values and decoding continues.
    ''' </summary>
    Public Function Decode_With_CheckSum_String(ByVal sourcefilename As String, ByVal des As String, ByVal if_quit As Boolean) As String
        Dim mylist As New List(Of Byte)
        mylist.Clear()
        Dim source_bytes() As Byte
        source_bytes = File.ReadAllBytes(sourcefilename)
        Dim tobeencode As Byte = Nothing
        Dim checksum As Integer = Nothing
        Dim str_return As String = Nothing
        Dim bytes() As Byte
        Dim i As Integer
        Dim count As Integer
        Dim pre_checksum As Byte
        For i = 0 To source_bytes.Length - 1
            count = i + 1


            If count Mod 129 = 0 Then

                '要檢查檢查碼
                If Not (checksum = source_bytes(i)) Then
                    If if_quit Then
                        '檢查碼失敗
                        Return "Fail"
                    Else
                        MsgBox(CStr(checksum) & "<>" & CStr(source_bytes(i)))
                        checksum = 0
                    End If


                Else
                    '檢查碼成功
                    checksum = 0
                End If
            Else
                '一般檔案
                tobeencode = DoXORNibbleExchange(source_bytes(i))
                mylist.Add(tobeencode)
                pre_checksum = checksum
                ' The sum uses the stored byte, matching how the encoder summed its encoded
                ' output. pre_checksum keeps the sum as it stood before this byte was added.
                checksum += source_bytes(i)
                checksum = checksum Mod 256
            End If
        Next
        '最後一個不滿128的區塊，最後一個byte是檢查碼
        If count Mod 129 <> 0 Then
            If pre_checksum <> source_bytes(count - 1) And if_quit Then Return "Fail"
            mylist.RemoveAt(mylist.Count - 1)
        End If

        ReDim bytes(mylist.Count - 1)
        For j = 0 To mylist.Count - 1
            bytes(j) = mylist(j)
        Next

        System.IO.File.WriteAllBytes(des, bytes)
        System.Threading.Thread.Sleep(1000)
        str_return = System.IO.File.ReadAllText(des, System.Text.Encoding.Default)
        Return str_return
    End Function

    ''' <summary>
    ''' Returns the file as text in the system default code page and shows the name of that encoding
    ''' in a message box.
    ''' </summary>
    Public Function OpenFile2(ByVal sourcefilename As String) As String
        Dim cont_str As String = Nothing
        cont_str = File.ReadAllText(sourcefilename, System.Text.Encoding.Default)
        MsgBox(System.Text.Encoding.Default.ToString)
        Return cont_str
    End Function
    ''' <summary>
    ''' Character-based form of the block check. StreamReader decodes characters, so positions count
    ''' characters rather than file bytes. On success, mylist holds the stored data values, still
    ''' encoded, with the sum positions left out.
    ''' </summary>
    Private Function XReadFileWithCheck(ByVal filename As String) As Boolean

        Dim filer As New IO.StreamReader(filename)
        Dim asc_wi As Byte
        Dim pre_checksum As Byte
        Dim count As Integer
        Dim checksum As Integer
        mylist.Clear()
        checksum = 0
        count = 0
        While Not filer.EndOfStream
            count += 1
            asc_wi = filer.Read
            If count Mod 129 = 0 Then
                '先讀取checksum的數值
                If checksum <> asc_wi Then
                    filer.Close()
                    Return False '檢核碼不相等
                End If
                checksum = 0
            Else
                '加入檢核碼
                pre_checksum = checksum
                checksum += asc_wi
                checksum = checksum Mod 256
                '非檢核碼，一般byte，加入到list
                mylist.Add(asc_wi)
            End If
        End While
        ' A file that ends exactly on a sum byte needs no trailing removal. Otherwise the last
        ' character read is the trailing sum, and pre_checksum is compared with it.
        If count Mod 129 = 0 Then
            filer.Close()
            Return True '有檢核碼而且，檢核碼通過
        Else
            If pre_checksum = asc_wi Then
                mylist.RemoveAt(mylist.Count - 1)
            Else
                filer.Close()
                Return False '有檢核碼，而且，檢核碼不通過
            End If
        End If


        filer.Close()


        Return True

    End Function

    ''' <summary>
    ''' Works like the overload below but appends to the field mylist, which it does not clear, and
    ''' assigns resultlist only when a trailing partial block passes its check.
    ''' </summary>
    Private Function ReadFileWithCheck(ByVal filename As String, ByRef resultlist As List(Of Byte)) As Boolean
        Dim pre_checksum As Byte
        Dim count As Integer
        Dim checksum As Integer

        checksum = 0
        Dim tsbytes() As Byte = File.ReadAllBytes(filename)
        For i = 0 To tsbytes.Length - 1
            count = i + 1

            If count Mod 129 = 0 Then
                '先讀取checksum的數值
                If checksum <> tsbytes(i) Then
                    Return False '檢核碼不相等
                Else
                    checksum = 0
                    Continue For
                End If

            Else
                '加入檢核碼
                pre_checksum = checksum
                checksum += tsbytes(i)
                checksum = checksum Mod 256
                '非檢核碼，一般byte，加入到list
                mylist.Add(tsbytes(i))
            End If


        Next


        If count Mod 129 = 0 Then

            Return True '有檢核碼而且，檢核碼通過
        Else
            If pre_checksum = tsbytes(count - 1) Then
                mylist.RemoveAt(mylist.Count - 1)
                resultlist = mylist
                Return True
            Else
                Return False '有檢核碼，而且，檢核碼不通過
            End If
        End If


    End Function
    ''' <summary>
    ''' Byte-based block check used by both DecodeFile overloads. It clears mylist, collects every
    ''' stored byte not at a multiple-of-129 position, and returns False if any sum fails. Unlike
    ''' the other variants, it keeps going after a mid-file mismatch and shows both values, so
    ''' mylist ends up holding all data bytes.
    ''' </summary>
    Private Function ReadFileWithCheck(ByVal filename As String) As Boolean

        Dim pre_checksum As Byte
        Dim count As Integer
        Dim checksum As Integer
        Dim blnl_return As Boolean = True

        checksum = 0
        mylist.Clear()
        Dim tsbytes() As Byte = File.ReadAllBytes(filename)
        For i = 0 To tsbytes.Length - 1
            count = i + 1

            If count Mod 129 = 0 Then
                '先讀取checksum的數值
                If checksum <> tsbytes(i) Then
                    MsgBox(CStr(checksum) & "," & CStr(tsbytes(i))) '檢核碼不相等
                    checksum = 0
                    blnl_return = False
                Else
                    checksum = 0
                    Continue For
                End If

            Else


                '加入檢核碼
                pre_checksum = checksum
                checksum += tsbytes(i)
                checksum = checksum Mod 256
                '非檢核碼，一般byte，加入到list
                mylist.Add(tsbytes(i))
            End If


        Next


        ' For a trailing partial block, the last stored byte is its sum. It was added as data, so
        ' after it is compared with pre_checksum (the sum of the block's earlier bytes) it is
        ' removed.
        If count Mod 129 = 0 Then
            Return blnl_return
        Else
            If pre_checksum <> tsbytes(count - 1) Then blnl_return = False
            mylist.RemoveAt(mylist.Count - 1)
            Return blnl_return
        End If


    End Function

    ''' <summary>
    ''' ISO-8859-1 maps each byte to the character with the same code, so AscW on each character
    ''' yields the stored byte, and the 1-based Mid is indexed by count. Returns False at the first
    ''' failed sum.
    ''' </summary>
    Private Function ReadFileWithCheck2(ByVal filename As String) As Boolean

        Dim pre_checksum As Byte
        Dim count As Integer
        Dim checksum As Integer

        checksum = 0
        mylist.Clear()
        Dim tsbytes As String = System.Text.Encoding.GetEncoding("ISO-8859-1").GetString(File.ReadAllBytes(filename))
        For i = 0 To tsbytes.Length - 1
            count = i + 1

            If count Mod 129 = 0 Then
                '先讀取checksum的數值
                If checksum <> AscW(Mid(tsbytes, count, 1)) Then
                    Return False '檢核碼不相等

                Else
                    checksum = 0
                    Continue For
                End If

            Else


                '加入檢核碼
                pre_checksum = checksum
                checksum += AscW(Mid(tsbytes, count, 1))
                checksum = checksum Mod 256
                '非檢核碼，一般byte，加入到list
                mylist.Add(CByte(AscW(Mid(tsbytes, count, 1))))
            End If


        Next


        If count Mod 129 = 0 Then

            Return True '有檢核碼而且，檢核碼通過
        Else
            If pre_checksum = AscW(Mid(tsbytes, count, 1)) Then
                mylist.RemoveAt(mylist.Count - 1)
                Return True
            Else
                Return False '有檢核碼，而且，檢核碼不通過
            End If

        End If

    End Function


    ''' <summary>
    ''' Text is read with File.ReadAllText, which decodes by encoding detection, so character
    ''' positions may differ from file bytes. Mismatches only show a message box. The result is
    ''' False only when a trailing partial block fails, and True otherwise.
    ''' </summary>
    Private Function ReadFileWithCheck__All_Pass(ByVal filename As String) As Boolean

        Dim pre_checksum As Byte
        Dim count As Integer
        Dim checksum As Integer
        Dim blnl_return As Boolean
        checksum = 0
        mylist.Clear()
        Dim tsbytes As String = File.ReadAllText(filename)
        For i = 0 To tsbytes.Length - 1
            count = i + 1

            If count Mod 129 = 0 Then
                '先讀取checksum的數值
                If checksum <> AscW(Mid(tsbytes, count, 1)) Then
                    MsgBox(CStr(checksum) & "<>" & CStr(AscW(Mid(tsbytes, count, 1))))
                Else
                    checksum = 0
                    Continue For
                End If

            Else


                '加入檢核碼
                pre_checksum = checksum
                checksum += AscW(Mid(tsbytes, count, 1))
                checksum = checksum Mod 256
                '非檢核碼，一般byte，加入到list
                mylist.Add(CByte(AscW(Mid(tsbytes, count, 1))))
            End If


        Next


        If count Mod 129 = 0 Then
            blnl_return = True
            '有檢核碼而且，檢核碼通過
        Else
            If pre_checksum = AscW(Mid(tsbytes, count, 1)) Then
                mylist.RemoveAt(mylist.Count - 1)
                blnl_return = True

            Else
                MsgBox(CStr(pre_checksum) & "! =" & CStr(AscW(Mid(tsbytes, count, 1)))) '有檢核碼，而且，檢核碼不通過
            End If

        End If
        Return blnl_return
    End Function

    ''' <summary>
    ''' Decodes whatever ReadFileWithCheck collected in mylist and returns it whether or not the
    ''' sums matched.
    ''' </summary>
    Public Function DecodeFile(ByVal filename As String) As String

        If ReadFileWithCheck(filename) Then
            Return DoXORNibbleExchangeForAll()
        Else
            Return DoXORNibbleExchangeForAll()
        End If


    End Function
    ''' <summary>
    ''' Returns the literal "Fail" when any sum check fails. Otherwise returns the decoded text.
    ''' </summary>
    Public Function DecodeFile2(ByVal filename As String) As String
        '成功輸出
        If ReadFileWithCheck2(filename) Then
            Return DoXORNibbleExchangeForAll()
        Else
            Return "Fail"
        End If

    End Function

    ''' <summary>
    ''' Only on a full pass is the decoded content written to decode_file and returned as code page
    ''' 437 text. Otherwise nothing is written and "Fail" is returned.
    ''' </summary>
    Public Function DecodeFile(ByVal filename As String, ByVal decode_file As String) As String
        '成功輸出
        Dim decode_bytes() As Byte
        If ReadFileWithCheck(filename) Then
            decode_bytes = DoXORNibbleExchangeForAll_Byte()

            File.WriteAllBytes(decode_file, decode_bytes)
            Return DoXORNibbleExchangeForAll()
        Else

            Return "Fail"
        End If

    End Function

End Class
