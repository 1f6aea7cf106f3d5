' Checks a folder tree against a fixed naming layout. Each data folder is named by a 15-character
' timestamp, yyyymmdd_hhmmss, and holds exactly two files: the folder name with ".std", and the
' same name prefixed by "S". CheckAllFilesInDirectory drives the check and stops at the first
' failing folder. It combines the name-format check, a recursive file count and the .std name
' check, and reports the reason through errMsg. Other members list folders or files recursively,
' filter hidden or system files, and set file attributes.
Imports System.IO

Public Class ClassDirectory

    ''' <summary>
    ''' Inclusive bounds used by CheckDirectoryFormat for each timestamp field of a folder name.
    ''' </summary>
    Dim m_Max_year As Integer = 2050
    Dim m_Min_year As Integer = 2000
    Dim m_Max_month As Integer = 12
    Dim m_Min_month As Integer = 1
    Dim m_Max_day As Integer = 31
    Dim m_Min_day As Integer = 1
    Dim m_Max_hour As Integer = 23
    Dim m_Min_hour As Integer = 0
    Dim m_Max_mins As Integer = 59
    Dim m_Min_mins As Integer = 0
    Dim m_Max_sec As Integer = 59
    Dim m_Min_sec As Integer = 0

    ''' <summary>
    ''' Character positions 1–4 are the year, 5–6 the month, 7–8 the day, 9 must be "_", 10–11 the
    ''' hour, 12–13 the minute and 14–15 the second. Each field is read with Val and Int and checked
    ''' against the bounds above; the first failing field sets errMsg and returns False.
    ''' </summary>
    Private Function CheckDirectoryFormat(dir_without_path As String, ByRef errMsg As String) As Boolean

        If Len(dir_without_path) <> 15 Then
            errMsg = "Length of directory : " & dir_without_path & "  is not 15 "
            Return False
        ElseIf Int(Val(Mid(dir_without_path, 1, 4))) < m_Min_year Or (Int(Val(Mid(dir_without_path, 1, 4))) > m_Max_year) Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **YEAR**"
            Return False
        ElseIf Int(Val(Mid(dir_without_path, 5, 2))) < m_Min_month Or (Int(Val(Mid(dir_without_path, 5, 2))) > m_Max_month) Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **MONTH**"
            Return False
        ElseIf Int(Val(Mid(dir_without_path, 7, 2))) < m_Min_day Or (Int(Val(Mid(dir_without_path, 7, 2))) > m_Max_day) Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **DAY**"
            Return False
        ElseIf Mid(dir_without_path, 9, 1) <> "_" Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **_**"
            Return False
        ElseIf Int(Val(Mid(dir_without_path, 10, 2))) < m_Min_hour Or (Int(Val(Mid(dir_without_path, 10, 2))) > m_Max_hour) Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **HOUR**"
            Return False

        ElseIf Int(Val(Mid(dir_without_path, 12, 2))) < m_Min_mins Or (Int(Val(Mid(dir_without_path, 12, 2))) > m_Max_mins) Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **MINUTE**"
            Return False

        ElseIf Int(Val(Mid(dir_without_path, 14, 2))) < m_Min_sec Or (Int(Val(Mid(dir_without_path, 14, 2))) > m_Max_sec) Then
            errMsg = " DIrectory nane : " & dir_without_path & "  is not match **SECONDS**"
            Return False
        Else
            Return True
        End If
    End Function


    Public Function GetAllDirectory(driver As String) As List(Of String)
        ' AllDirectories returns every nested folder, not only the first level.
        Dim dirs As String() = System.IO.Directory.GetDirectories(driver, "*", System.IO.SearchOption.AllDirectories)
        Dim Getdirs As New List(Of String)
        For Each d In dirs

            Getdirs.Add(d)
        Next
        Return Getdirs
    End Function
    Public Function GetAllDirectortTop(driver As String) As List(Of String)
        Dim dirs As String() = System.IO.Directory.GetDirectories(driver, "*", System.IO.SearchOption.TopDirectoryOnly)
        Dim Getdirs As New List(Of String)
        For Each d In dirs

            Getdirs.Add(d)
        Next
        Return Getdirs
    End Function
    ''' <summary>
    ''' An empty list returns True. Only the last path segment is format-checked, and errMsg is
    ''' assigned only on failure.
    ''' </summary>
    Public Function CheckAllFilesInDirectory(dir_list As List(Of String), ByRef errMsg As String) As Boolean
        For t = 0 To dir_list.Count - 1
            Dim arrayx() As String = Split(dir_list(t), Path.DirectorySeparatorChar)
            Dim dirname As String = arrayx(UBound(arrayx))
            'pattern yyyymmdd_hhmmss
            Dim errMsg_tmp As String = ""
            If Not CheckDirectoryFormat(dirname, errMsg_tmp) Then
                errMsg = errMsg_tmp
                Return False
            End If


            'should only consist 2 files, x.std,Sx.std
            Dim std_file_list As List(Of String) = ShowAllFilename(dir_list(t))
            ' ShowAllFilename recurses, so files inside subfolders count toward the required two.
            If std_file_list.Count <> 2 Then
                errMsg = "More then 2 files in " & dir_list(t)
                Return False
            End If
            'check if files is dirname.std and sdirname.std format

            If Not Check_std_FIleInDir(dir_list(t), errMsg_tmp) Then
                errMsg = errMsg_tmp
                Return False
            End If


        Next
        Return True
    End Function

    ''' <summary>
    ''' Recursive. A file is listed when it has either the System or the Hidden attribute.
    ''' </summary>
    Public Function ShowHiddenFilename(driver As String) As List(Of String)
        Dim s As New List(Of String)
        Dim fname As String
        Dim fi As FileInfo
        s.Clear()
        For Each fname In My.Computer.FileSystem.GetFiles(driver, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            fi = New FileInfo(fname)
            If fi.Attributes.HasFlag(FileAttributes.System) Or fi.Attributes.HasFlag(FileAttributes.Hidden) Then
                s.Add(fname)
            End If

        Next
        Return s
    End Function

    Public Function ShowAllFilename(driver As String) As List(Of String)
        Dim s As New List(Of String)
        Dim fname As String
        s.Clear()
        For Each fname In My.Computer.FileSystem.GetFiles(driver, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            s.Add(fname)
        Next
        Return s
    End Function
    Public Function SetAllFileReadOnly(driver As String) As Boolean
        Dim fname As String
        Dim fi As FileInfo
        For Each fname In My.Computer.FileSystem.GetFiles(driver, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
            fi = New FileInfo(fname)
            ' Assigning rather than adding the flag replaces all other attributes, so hidden or
            ' system files lose those flags. The method returns True whenever no exception is
            ' thrown.
            fi.Attributes = FileAttributes.ReadOnly
        Next
        Return True
    End Function

    Public Function ShowAllFilenameinDir(dir As String) As List(Of String)
        Dim s As New List(Of String)
        Dim fname As String
        s.Clear()
        ' Any exception during enumeration is swallowed, so the caller gets whatever names were
        ' gathered before it, possibly an empty list.
        Try
            For Each fname In My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                s.Add(fname)
            Next
        Catch ex As Exception

        End Try
        Return s
    End Function

    ''' <summary>
    ''' Looks for "&lt;dirname&gt;.std" and "S&lt;dirname&gt;.std" by file name alone, so a match in
    ''' a subfolder also counts. Contains compares case-sensitively.
    ''' </summary>
    Private Function Check_std_FIleInDir(dir As String, ByRef errMsg As String) As Boolean
        Dim arrayx() As String = Split(dir, Path.DirectorySeparatorChar)
        Dim dirname As String = arrayx(UBound(arrayx))
        Dim arrayA() As String
        Dim file_no_path As String
        Dim s As New List(Of String)
        s.Clear()
        For Each file_path In My.Computer.FileSystem.GetFiles(dir, FileIO.SearchOption.SearchAllSubDirectories, "*.std")
            arrayA = Split(file_path, Path.DirectorySeparatorChar)
            file_no_path = arrayA(UBound(arrayA))
            s.Add(file_no_path)
        Next
        If s.Contains(dirname & ".std") And s.Contains("S" & dirname & ".std") Then
            Return True
        Else
            errMsg = "No Data or Summary files in Directory : " & dir
            Return False
        End If

    End Function
    'only check the std format ,but not Content)
    Public Function CheckifVaildStdFile(file_full_name As String, ByRef errMsg As String) As Boolean
        Dim arrayA() As String
        Dim file_no_path As String, Dir_no_path As String
        ' Segment count decides the depth: "X:\file.std" splits into 2 parts (UBound 1, root), and
        ' "X:\folder\file.std" into 3 (UBound 2, the only accepted depth).
        arrayA = Split(file_full_name, Path.DirectorySeparatorChar)
        If UBound(arrayA) = 1 Then 'file located in root directory
            errMsg = "File in root directory"
            Return False
        ElseIf UBound(arrayA) > 2 Then
            errMsg = "File must in first level directory"
            Return False
        Else
            file_no_path = arrayA(UBound(arrayA))
            Dir_no_path = arrayA(UBound(arrayA) - 1)
            Dim errMsg_tmp As String = Nothing
            If CheckDirectoryFormat(Dir_no_path, errMsg_tmp) Then
                ' The name must be exactly the folder name plus ".std", or the same with a leading
                ' "S"; folder-name errors take precedence over this check.
                If file_no_path = Dir_no_path & ".std" Or file_no_path = "S" & Dir_no_path & ".std" Then
                    Return True
                Else
                    errMsg = "Not a Vaild File Name"
                    Return False
                End If
            Else
                errMsg = errMsg_tmp
                Return False
            End If

        End If
    End Function
End Class
