' Stand-in for the COM object Scripting.FileSystemObject, made by CreateObject through its
' ProgId. Only the members the program calls; both "\" and "/" separate path parts.
<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")> _
Public Class FileSystemObject
    Private Shared ReadOnly separators() As Char = {"\"c, "/"c}

    Public Function FileExists(ByVal path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function

    Public Function FolderExists(ByVal path As String) As Boolean
        Return System.IO.Directory.Exists(path)
    End Function

    Public Function GetFileName(ByVal path As String) As String
        Return path.Substring(path.LastIndexOfAny(separators) + 1)
    End Function

    Public Function GetParentFolderName(ByVal path As String) As String
        Return path.Substring(0, Math.Max(path.LastIndexOfAny(separators), 0))
    End Function
End Class
