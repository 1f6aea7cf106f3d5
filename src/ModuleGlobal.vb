''' <summary>
''' Holds loginName, which LoginForm1 sets after a successful login.
''' </summary>
Module ModuleGlobal
    Public loginName As String
End Module
