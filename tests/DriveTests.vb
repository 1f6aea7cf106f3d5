''' <summary>
''' Builds throwaway drive folders in the temp folder and tests ClassDirectory against them. The
''' tests cover the drive check and its messages, the lists of all files and of hidden files,
''' read-only marking, and the path rules for a viewable std file. A good folder is named by date
''' and time, such as 20240115_083000. It holds a data file of that same name and a summary file
''' with an S before it.
''' </summary>
Public Class DriveTests

    Dim mydir As New ClassDirectory

    ' A drive folder in the temp folder holding the given files, each path relative to the drive.
    Private Function MakeDrive(ParamArray files() As String) As String
        ' A random name keeps each test's drive apart from the others.
        Dim drive As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        For Each f In files
            ' The parent folders are created first, because WriteAllText does not create them.
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(drive, f)))
            File.WriteAllText(Path.Combine(drive, f), "data")
        Next
        Return drive
    End Function

    Private Function CheckDrive(drive As String) As String
        ' Seeded with OK, so an unchanged message means the check passed. A failure overwrites it.
        Dim errMsg As String = "OK"
        mydir.CheckAllFilesInDirectory(mydir.GetAllDirectory(drive), errMsg)
        Return errMsg
    End Function

    <Fact>
    Public Sub CheckPassesAGoodDriveAndReportsEachBadFolder()
        Dim good As String = MakeDrive("20240115_083000/20240115_083000.std", "20240115_083000/S20240115_083000.std")
        Assert.Equal("OK", CheckDrive(good))
        Assert.Equal(2, mydir.ShowAllFilename(good).Count)

        ' Month 13 in the folder name is reported with a marker around MONTH.
        Assert.Contains("**MONTH**", CheckDrive(MakeDrive("20241315_083000/20241315_083000.std")))
        Assert.StartsWith("More then 2 files in ", CheckDrive(MakeDrive("20240115_083000/20240115_083000.std",
            "20240115_083000/S20240115_083000.std", "20240115_083000/extra.txt")))
        ' An X prefix is neither a data name nor a summary name.
        Assert.StartsWith("No Data or Summary files", CheckDrive(MakeDrive("20240115_083000/20240115_083000.std",
            "20240115_083000/X20240115_083000.std")))
    End Sub

    <Fact>
    Public Sub HiddenListsOnlyHiddenFilesAndReadOnlySetsEveryFile()
        Dim drive As String = MakeDrive("20240115_083000/.hidden", "20240115_083000/20240115_083000.std")
        Dim hidden As List(Of String) = mydir.ShowHiddenFilename(drive)
        Assert.Equal(1, hidden.Count)
        Assert.EndsWith(".hidden", hidden(0))

        ' Read-only marking also reaches the hidden file, and it does not change which files count
        ' as hidden.
        Assert.True(mydir.SetAllFileReadOnly(drive))
        For Each f In mydir.ShowAllFilename(drive)
            Assert.True(New FileInfo(f).IsReadOnly, f)
        Next
        Assert.Equal(hidden, mydir.ShowHiddenFilename(drive))
    End Sub

    <Fact>
    Public Sub ViewTakesOnlyAStdFileOfItsDatedFolder()
        Dim errMsg As String = ""
        ' Only the shape of the path is judged here, and the test never creates these paths.
        Assert.True(mydir.CheckifVaildStdFile(Path.Combine("usb", "20240115_083000", "S20240115_083000.std"), errMsg))
        ' errMsg is reused, so each failing call must overwrite it for the next assertion to hold.
        mydir.CheckifVaildStdFile(Path.Combine("usb", "20240115_083000.std"), errMsg)
        Assert.Equal("File in root directory", errMsg)
        mydir.CheckifVaildStdFile(Path.Combine("usb", "a", "20240115_083000", "20240115_083000.std"), errMsg)
        Assert.Equal("File must in first level directory", errMsg)
        mydir.CheckifVaildStdFile(Path.Combine("usb", "20240115_083000", "other.std"), errMsg)
        Assert.Equal("Not a Vaild File Name", errMsg)
    End Sub
End Class
