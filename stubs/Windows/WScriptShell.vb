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

        <DllImport("libc")>
        Private Shared Function open(ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
        End Function
        <DllImport("libc")>
        Private Shared Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
        End Function
        <DllImport("libc")>
        Private Shared Function close(ByVal fd As Integer) As Integer
        End Function

        ''' <summary>
        ''' A drive path such as C:\Windows\system32\x.lnk is relative here, and Mono's File.Exists
        ''' and File.Delete (MONO_IOMAP=all) look for it as one file of that name in the working
        ''' folder, so it is written there under that name, past the path mapping of FileStream.
        ''' </summary>
        Public Sub Save()
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(TargetPath)
            Dim fd As Integer = open(Path.Combine(Environment.CurrentDirectory, FullName), &H241, &O644) ' O_WRONLY|O_CREAT|O_TRUNC
            If fd < 0 Then Throw New IOException("Cannot write the shortcut " & FullName)
            write(fd, bytes, New IntPtr(bytes.Length))
            close(fd)
        End Sub
    End Class
End Namespace
