Namespace PcDsq
Module 系统配置模块
    ''' <summary>
    ''' The 定时配置.ini that 程序辅助类.生成配置文件(Application.StartupPath) writes.
    ''' </summary>
    Public 配置文件路径 As String = Application.StartupPath & "\定时配置.ini"
    ''' <summary>
    ''' The system folder that 修改命令窗口 puts the run command's shortcut in.
    ''' </summary>
    Public xtlj As String
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    Public Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer

    ''' <summary>
    ''' With a stored user name the login comes first, and the program ends there unless the login
    ''' showed 主窗口.
    ''' </summary>
    Public Sub Main()
        If Not IO.File.Exists(配置文件路径) Then 程序辅助类.生成配置文件(Application.StartupPath)
        If 程序辅助类.读取用户名() <> "" Then
            登录窗口.ShowDialog()
            If Not 主窗口.Visible Then Exit Sub
        End If
        Application.Run(主窗口)
    End Sub
End Module
End Namespace
