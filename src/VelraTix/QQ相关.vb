' Builds a QQ temporary-chat web address from the given number and hands it to the Windows shell,
' which opens it with the default handler in a normal window.
Namespace VelraTix
Public Class QQ相关
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hWnd As Int32, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Int32) As Int32
    Public Shared Sub 弹出临时聊天窗口(ByVal QQ号码 As String)
        Call ShellExecute(0, "Open", "http://wpa.qq.com/msgrd?v=3&uin=" & QQ号码 & "&site=qq&menu=yes", "", "", 5)
    End Sub
End Class
End Namespace
