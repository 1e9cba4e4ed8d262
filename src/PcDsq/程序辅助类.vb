' Shared helpers for the timer program. Message boxes here first center the foreground window,
' then start asynchronous speech of the text on the shared voice MyVoice1, and purge that speech
' once the box closes. Name, password and licence values live encrypted under HKCU\Software\Dsq.
' Timer settings come from INI lines shaped flag|value|action|, read through field 1. 生成配置文件
' writes a default file in that shape.
Imports System.Management
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports SpeechLib
Namespace PcDsq
Public Class 程序辅助类
    Private Shared WithEvents MyVoice As SpVoice = New SpVoice
    ''' <summary>
    ''' MyVoice1 is the voice that 朗读消息 speaks on and that pause, resume and stop act on, so
    ''' stopping also cancels speech started by the message boxes.
    ''' </summary>
    Private Shared WithEvents MyVoice1 As SpVoice = New SpVoice
    Public Shared Sub 朗读消息(ByVal nr As String)
        ' Speech is skipped when VelraTix.系统.版本 reports "5.1", the same value 移动窗口位置 checks before
        ' centering.
        If VelraTix.系统.版本 <> "5.1" Then
            Try
                ' The async flag makes Speak return at once, so the modal box can appear while
                ' speech is still playing.
                Dim vf As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFlagsAsync
                MyVoice1.Rate = 0
                MyVoice1.Volume = 100
                ' The text is wrapped in a SAPI LANG element. Any speech failure is swallowed so
                ' that the message box still shows.
                MyVoice1.Speak(" <LANG   LANGID= '809 '> " & nr & " </LANG> ", vf)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' The order matters: center the window, start speaking, block on the box, then purge the
    ''' speech when OK returns.
    ''' </summary>
    Public Shared Sub 弹出消息(ByVal nr As String)
        移动窗口位置()
        朗读消息(nr)
        If MsgBox(nr, MsgBoxStyle.Information, "提示") = MsgBoxResult.Ok Then
            停止朗读消息()
        End If

    End Sub
    Public Shared Sub 弹出是否消息(ByVal nr As String)
        移动窗口位置()
        朗读消息(nr)
        ' Yes kills the shell processes before speech is purged. No only purges the speech.
        If MsgBox(nr, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            重启资源管理器()
            停止朗读消息()
        Else
            停止朗读消息()
        End If
    End Sub
    Public Shared Sub 弹出不带叹号消息(ByVal nr As String)
        移动窗口位置()
        朗读消息(nr)
        If MsgBox(nr, MsgBoxStyle.OkOnly, "提示") = MsgBoxResult.Ok Then
            停止朗读消息()
        End If

    End Sub
    Public Shared Sub 暂停朗读消息()
        Try
            MyVoice1.Pause()
        Catch ex As Exception

        End Try
    End Sub
    Public Shared Sub 恢复朗读消息()
        Try
            MyVoice1.Resume()
        Catch ex As Exception

        End Try
    End Sub
    Public Shared Sub 停止朗读消息()
        Try
            ' Speaking an empty string with the purge flag discards the current and queued speech
            ' on MyVoice1.
            MyVoice1.Speak(String.Empty, SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak)
        Catch ex As Exception

        End Try
    End Sub
    Public Shared Sub 播放焦点声音()
        VelraTix.鼠标.获得焦点声音()
    End Sub
    Public Shared Sub 播放按下声音()
        VelraTix.鼠标.鼠标按下声音()
    End Sub
    ''' <summary>
    ''' 加密 and 解密 use the same fixed key, so values written by the 写入 methods round-trip through the
    ''' 读取 methods.
    ''' </summary>
    Public Shared Function 加密(ByVal 文本 As String) As String
        Return VelraTix.密法.加密(文本, "ENCRYPTION_KEY_PLACEHOLDER")
    End Function
    Public Shared Function 解密(ByVal 文本 As String) As String
        Return VelraTix.密法.解密(文本, "ENCRYPTION_KEY_PLACEHOLDER")
    End Function
    Public Shared Sub 写入用户名(ByVal Name As String)
        Dim RegKey As RegistryKey = Registry.CurrentUser
        Dim RegText As RegistryKey = RegKey.CreateSubKey("Software\Dsq")
        RegText.SetValue("DsName", 加密(Name))
        RegText.Close()
    End Sub
    Public Shared Function 读取用户名() As String
        Dim RegKey As RegistryKey = Registry.CurrentUser
        ' CreateSubKey opens the key or creates it if missing. A missing DsName value reaches 解密
        ' as CStr(Nothing).
        Dim RegText As RegistryKey = RegKey.CreateSubKey("Software\Dsq")
        Dim 值 As Object = RegText.GetValue("DsName")
        RegText.Close()
        Return 解密(CStr(值))
    End Function
    Public Shared Sub 写入密码(ByVal Pass As String)
        Dim RegKey As RegistryKey = Registry.CurrentUser
        Dim RegText As RegistryKey = RegKey.CreateSubKey("Software\Dsq")
        RegText.SetValue("DsPass", 加密(Pass))
        RegText.Close()
    End Sub
    Public Shared Function 读取密码() As String
        Dim RegKey As RegistryKey = Registry.CurrentUser
        Dim RegText As RegistryKey = RegKey.CreateSubKey("Software\Dsq")
        Dim 值 As Object = RegText.GetValue("DsPass")
        RegText.Close()
        Return 解密(CStr(值))
    End Function
    ''' <summary>
    ''' Field 1 is a time of day. For example, "False|23:59:59|关机|" at 23:00:00 gives today 23:59:59
    ''' and returns 3599 seconds. "0:00:00" targets tomorrow, because today's midnight has already
    ''' passed. A time already passed today gives a negative result.
    ''' </summary>
    Public Shared Function 每天定时剩余时间() As Integer
        Dim 每天定时_时间 As Date
        Dim 每天定时数组() As String = Split(VelraTix.程序.读INI("系统配置", "每天定时", "", 配置文件路径), "|")
        If 每天定时数组(1) = "0:00:00" Then
            每天定时_时间 = DateAdd("d", 1, Now.ToString("yyyy/M/d"))
        Else
            每天定时_时间 = CDate(Now.ToString("yyyy/M/d"))
        End If
        ' CStr of a date at midnight yields only the date, so appending " " and the time forms a
        ' parseable timestamp.
        Dim 每天定时_当天 As String = CStr(每天定时_时间) & " " & 每天定时数组(1)
        Return CInt(DateDiff("s", Now, 每天定时_当天))
    End Function
    Public Shared Function 每次间隔剩余时间() As Integer
        ' This returns field 1 unchanged, for example 60 from "False|60|截图|". No elapsed time is
        ' subtracted.
        Dim 每次间隔数组() As String = Split(VelraTix.程序.读INI("系统配置", "每次间隔", "", 配置文件路径), "|")
        Dim 每次间隔 As Integer
        每次间隔 = CInt(每次间隔数组(1))
        Return 每次间隔
    End Function
    Public Shared Function 连续空闲剩余时间() As Integer
        Dim 连续空闲数组() As String = Split(VelraTix.程序.读INI("系统配置", "连续空闲", "", 配置文件路径), "|")
        Dim 连续空闲 As Integer
        连续空闲 = CInt(连续空闲数组(1))
        Return 连续空闲
    End Function
    Public Shared Function 本次延迟剩余时间() As Integer
        Dim 本次延时数组() As String = Split(VelraTix.程序.读INI("系统配置", "本次延时", "", 配置文件路径), "|")
        Dim 本次延时 As Integer
        本次延时 = CInt(本次延时数组(1))
        Return 本次延时
    End Function
    Public Shared Sub 移动窗口位置()
        Dim 窗口矩形 As RECT
        Dim hwnd As Integer = GetForegroundWindow()
        GetWindowRect(hwnd, 窗口矩形)
        ' Characters 22 to 24 of OSVersion follow "Microsoft Windows NT ". For example, "Microsoft
        ' Windows NT 6.1.7601 Service Pack 1" gives "6.1".
        Dim VersionInfo As String = Mid(Environment.OSVersion.ToString, 22, 3)
        If VersionInfo <> "5.1" Then
            VelraTix.窗体.在父窗口中间(窗口矩形.Left, 窗口矩形.Right, 窗口矩形.Top, 窗口矩形.Bottom)
        End If
    End Sub
    Public Shared Sub 重启资源管理器()
        ' This only kills every process named explorer. Nothing here starts it again.
        For Each p As Process In Process.GetProcessesByName("explorer")
            p.Kill()
        Next
    End Sub
    Public Shared Function 是否注册() As Boolean
        Dim dsqLicenseKey As String = VelraTix.系统.获取硬盘型号()
        Dim regKey() As Microsoft.Win32.RegistryKey
        ReDim regKey(1)
        regKey(0) = Registry.CurrentUser
        regKey(1) = regKey(0).CreateSubKey("Software\Dsq")
        ' Registration holds only when the decrypted DsKey equals the disk model string. A missing
        ' value or a key from another machine returns False.
        If dsqLicenseKey <> 解密(CStr(regKey(1).GetValue("DsKey"))) Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Shared Sub 设置窗口皮肤(ByVal FormName As Control)
        Try
            ' The skin file name from the INI is looked up in the 背景 folder beside the executable.
            ' Any failure, such as a missing file, leaves the background as it was.
            FormName.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", VelraTix.程序.读INI("系统配置", "窗口皮肤", "", 配置文件路径)))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Gives 控件 the region of 路径 and disposes the path and the region it replaces.
    ''' </summary>
    Public Shared Sub 设置区域(ByVal 控件 As Control, ByVal 路径 As Drawing2D.GraphicsPath)
        ' The old region is kept so it can be disposed after the control has its replacement. The
        ' path is disposed too, so callers must not reuse it.
        Dim 旧区域 As Region = 控件.Region
        控件.Region = New Region(路径)
        路径.Dispose()
        If 旧区域 IsNot Nothing Then 旧区域.Dispose()
    End Sub
    Public Shared Sub 生成配置文件(ByVal 程序当前目录 As String)
        Dim 配置文件路径 As String
        Dim 最后一位 As String = Right(程序当前目录, 1)
        ' A separator is added only when missing. For example, "C:\App" becomes "C:\App\定时配置.ini".
        If 最后一位 = "\" Then
            配置文件路径 = 程序当前目录 & "定时配置.ini"
        Else
            配置文件路径 = 程序当前目录 & "\定时配置.ini"
        End If
        ' Output mode overwrites any existing file. The fixed file number 1 must not already be
        ' open.
        FileOpen(1, 配置文件路径, OpenMode.Output, , )
        PrintLine(1, "[系统配置]")
        PrintLine(1, "")
        PrintLine(1, "使用者请注意：本文件保存了《京鼎电脑定时器》软件的设置参数。请尽量不要手工修改这里的内容，以免出错。如果想让软件回复到初始状态，删除本文件再重新运行即可。")
        PrintLine(1, "")
        PrintLine(1, "-----定时设置----------------------------------")
        ' Default timer lines use the flag|value|action| shape that the remaining-time readers
        ' split, taking field 1.
        PrintLine(1, "                每天定时=False|23:59:59|关机|")
        PrintLine(1, "                每次间隔=False|60|截图|")
        PrintLine(1, "                连续空闲=False|120|锁屏|")
        PrintLine(1, "                本次延时=False|180|提醒|")
        PrintLine(1, "")
        PrintLine(1, "-----软件设置----------------------------------")
        ' These lines are written verbatim as the initial software settings.
        PrintLine(1, "        是否启用密码保护=/GPrhipItSgVeALovu+lvw==")
        PrintLine(1, "            是否随机启动=/GPrhipItSgVeALovu+lvw==")
        PrintLine(1, "      是否添加到右键菜单=/GPrhipItSgVeALovu+lvw==")
        PrintLine(1, "        是否执行任务提醒=iwWS/eFOCCla0vP2XahDcA==|30|0|")
        PrintLine(1, "             LED显示设置=恭喜发财  大吉大利|50|4|")
        PrintLine(1, "                锁屏设置=本机正在使用，请不要乱动！|y3F3crg4D7+umQVjfN3X3Q==|")
        PrintLine(1, "            图片保存位置=y3F3crg4D7+umQVjfN3X3Q==")
        PrintLine(1, "            显示窗口热键=f1yCGqbTC0RcQAtOIypiLthg6tndi84ESbNiAgS63J4=")
        PrintLine(1, "            程序运行命令=VaJbYEFXrIPJYlCtP7EkJQ==")
        PrintLine(1, "                窗口皮肤=Tengxun185.jpg")
        FileClose(1)

    End Sub
End Class
End Namespace
