' Stand-in for the COM object WScript.Shell under Mono, where CreateObject finds it by its ProgId:
' a shortcut is saved as a small file at its path that holds the target path.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace WindowsHost
    <ProgId("WScript.Shell")>
    Public Class WScriptShell
        Public Function CreateShortcut(ByVal path As String) As Shortcut
            Return New Shortcut With {.FullName = path}
        End Function
    End Class

    Public Class Shortcut
        Public Property FullName As String
        Public Property TargetPath As String

        Public Sub Save()
            ' Backslashes are folders here, as they are on Windows.
            Dim file As String = FullName.Replace("\"c, "/"c)
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(file)))
            System.IO.File.WriteAllText(file, TargetPath)
        End Sub
    End Class
End Namespace
