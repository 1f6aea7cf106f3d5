''' <summary>
''' Round-trips a 300-byte text through ClassFileConvert's encoders and back through both the
''' decoder and the converter, with and without checksums. It also checks that flipping one bit
''' makes checksum decoding fail. Checksum encoding adds one byte per block, so 300 bytes become
''' 303. The decoder reports a failure as "File Failure !" and the converter reports it as "Fail".
''' </summary>
Public Class StdFileTests

    Dim mydecoder As New ClassDecoder
    Dim myconvert As New ClassFileConvert
    ' 300 bytes: two full blocks of 128 and a partial one of 44.
    Dim plain As String = String.Join("", Enumerable.Repeat("0123456789 std line ", 15))

    Private Function TempFile(Optional content As String = Nothing) As String
        ' GetTempFileName creates an empty file, so a name returned without content still exists
        ' on disk.
        Dim name As String = Path.GetTempFileName()
        If content IsNot Nothing Then File.WriteAllText(name, content)
        Return name
    End Function

    ' A copy of the file with the byte at index changed.
    Private Function Damaged(std As String, index As Integer) As String
        Dim bytes() As Byte = File.ReadAllBytes(std)
        ' Xor with 1 flips the lowest bit, so the byte always changes.
        bytes(index) = bytes(index) Xor CByte(1)
        Dim name As String = TempFile()
        File.WriteAllBytes(name, bytes)
        Return name
    End Function

    <Fact>
    Public Sub EncodedWithCheckSumComesBackAsTextAndHexAndFailsWhenDamaged()
        Dim std As String = TempFile()
        myconvert.EncodeFileWithXORNibbleCheckSum(TempFile(plain), std)
        ' The 128 + 128 + 44 data bytes make 300, plus one checksum byte for each of the three
        ' blocks gives 303.
        Assert.Equal(303, New FileInfo(std).Length)
        Assert.Equal(plain, mydecoder.Decode_With_CheckSum_String(std, True, False))
        ' The hex form gives two uppercase hex digits per byte with no separators.
        Assert.Equal(BitConverter.ToString(System.Text.Encoding.ASCII.GetBytes(plain)).Replace("-", ""),
                     mydecoder.Decode_With_CheckSum_Byte(std, True, False))
        Dim des As String = TempFile()
        Assert.Equal(plain, mydecoder.Decode_With_CheckSum_String(std, des, True))
        Assert.Equal(plain, File.ReadAllText(des))
        ' Both file decoders of the converter return the same text.
        Assert.Equal(plain, myconvert.DecodeFile(std))
        Assert.Equal(plain, myconvert.DecodeFile2(std))
        Assert.Equal(plain, myconvert.Decode_With_CheckSum_String(std, des, True))

        ' DecodeFile saves every decoded byte as it was, also those above &H7F.
        Dim raw() As Byte = {&H41, &HE9, &H0, &H42}
        Dim rawstd As String = TempFile()
        File.WriteAllBytes(des, raw)
        myconvert.EncodeFileWithXORNibbleCheckSum(des, rawstd)
        myconvert.DecodeFile(rawstd, des)
        ' The bytes, including the zero, come back unchanged.
        Assert.Equal(raw, File.ReadAllBytes(des))

        ' The last byte is the checksum of the partial last block.
        Dim last As String = Damaged(std, 302)
        Assert.Equal("File Failure !", mydecoder.Decode_With_CheckSum_Byte(last, True, False))
        Assert.Equal("Fail", myconvert.Decode_With_CheckSum_String(last, des, True))
        Assert.Equal("Fail", myconvert.DecodeFile(last, des))

        ' Two full blocks and no partial one: a damage shows only at its block's checksum.
        Dim full As String = TempFile()
        ' 256 bytes fill exactly two blocks, so the encoded file ends on a full block's checksum.
        myconvert.EncodeFileWithXORNibbleCheckSum(TempFile(plain.Substring(0, 256)), full)
        full = Damaged(full, 5)
        Assert.Equal("File Failure !", mydecoder.Decode_With_CheckSum_String(full, des, True))
        Assert.Equal("Fail", myconvert.Decode_With_CheckSum_String(full, des, True))

        ' A one-bit change early in the file also makes both forms of the decoder fail.
        std = Damaged(std, 5)
        Assert.Equal("File Failure !", mydecoder.Decode_With_CheckSum_String(std, True, False))
        Assert.Equal("File Failure !", mydecoder.Decode_With_CheckSum_Byte(std, True, False))
    End Sub

    <Fact>
    Public Sub EncodedWithoutCheckSumComesBack()
        Dim std As String = TempFile()
        myconvert.EncodeFileWithXORNibbleNoCheck(TempFile(plain), std)
        ' Without checksums the encoded file keeps the input's 300 bytes.
        Assert.Equal(300, New FileInfo(std).Length)
        Assert.Equal(plain, mydecoder.Decode_No_CheckSum_String(std))
        Dim des As String = TempFile()
        ' Given a destination, the decoder both writes the file and returns the text.
        Assert.Equal(plain, mydecoder.Decode_No_CheckSum_String(std, des))
        Assert.Equal(plain, File.ReadAllText(des))
    End Sub
End Class
