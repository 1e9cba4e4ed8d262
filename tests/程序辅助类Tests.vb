Imports PcDsq

Public Class 程序辅助类Tests
    ''' <summary>
    ''' Same fresh start as the window tests: no stored user and a regenerated config file.
    ''' </summary>
    Public Sub New()
        清除用户()
        程序辅助类.生成配置文件(Application.StartupPath)
    End Sub

    <Fact>
    Public Sub 弹出消息_朗读并居中()
        ' A borderless 400 by 300 form at 100,100 has its centre at 300,250 and is given the focus
        ' so it is the foreground window.
        Dim 窗口 As Form = 前台窗口(New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Bounds = New Rectangle(100, 100, 400, 300)})
        ' The box itself is kept and read once closed: in a loaded run the first ticks come in one
        ' batch, this timer's before the one that moves the box.
        Dim 消息框 As Form = Nothing
        ' This timer only records the box; the timer inside 输出 answers it.
        Dim 时钟 As New Timer With {.Interval = 50}
        AddHandler 时钟.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                    If f.GetType().Name = "MessageBoxForm" Then 消息框 = f
                                Next
                            End Sub
        时钟.Start()
        Dim 说 As String = 输出(Sub() 程序辅助类.弹出消息("你好"))
        时钟.Stop()
        ' The text is spoken inside a language tag, then speech is purged.
        Assert.Contains("[SpeechLib stand-in] speak:  <LANG   LANGID= '809 '> 你好 </LANG> ", 说)
        Assert.Contains("[SpeechLib stand-in] purge", 说)
        ' The box is centred on the foreground window, e.g. a box 200 wide sits at X = 300 - 100 =
        ' 200.
        Assert.Equal(New Point(300 - 消息框.Width \ 2, 250 - 消息框.Height \ 2), 消息框.Location)
        Assert.Contains("你好", 输出(Sub() 程序辅助类.弹出不带叹号消息("你好")))
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 弹出是否消息_是则重启资源管理器()
        Dim 程序 As String = IO.Path.Combine(IO.Path.GetTempPath(), "explorer")
        ' A copy of sleep named explorer runs for 30 seconds as the process to watch.
        IO.File.Copy("/bin/sleep", 程序, True)
        Dim 进程 As Process = Process.Start(程序, "30")
        应答消息框(DialogResult.No, Sub() 程序辅助类.弹出是否消息("重启吗"))
        ' Answering No leaves the process running.
        Assert.False(进程.HasExited)
        Dim 说 As String = 应答消息框(DialogResult.Yes, Sub() 程序辅助类.弹出是否消息("重启吗"))
        ' Answering Yes ends it within five seconds and purges speech.
        Assert.True(进程.WaitForExit(5000))
        Assert.Contains("purge", 说)
    End Sub

    <Fact>
    Public Sub 暂停恢复停止朗读()
        Dim 说 As String = 输出(Sub()
                                   程序辅助类.朗读消息("长句")
                                   程序辅助类.暂停朗读消息()
                                   程序辅助类.恢复朗读消息()
                                   程序辅助类.停止朗读消息()
                               End Sub)
        ' Output lines are split on either line ending and stripped of their prefix; they must
        ' appear in call order.
        Assert.Equal({"speak:  <LANG   LANGID= '809 '> 长句 </LANG> ", "pause", "resume", "purge"}, 说.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Replace("[SpeechLib stand-in] ", "")))
    End Sub

    <Fact>
    Public Sub 用户名密码_加密存储()
        ' Nothing is stored before the first write.
        Assert.Equal("", 程序辅助类.读取用户名())
        程序辅助类.写入用户名("甲")
        程序辅助类.写入密码("乙")
        Dim 键 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Dsq")
        Assert.NotEqual("甲", 键.GetValue("DsName"))
        ' The registry value differs from the name and decrypts back to it.
        Assert.Equal("甲", 程序辅助类.解密(键.GetValue("DsName")))
        Assert.Equal("甲", 程序辅助类.读取用户名())
        Assert.Equal("乙", 程序辅助类.读取密码())
    End Sub

    <Fact>
    Public Sub 设置窗口皮肤与声音()
        Dim 窗口 As New Form
        程序辅助类.设置窗口皮肤(窗口)
        ' The default skin image is 400 by 300.
        Assert.Equal(New Size(400, 300), 窗口.BackgroundImage.Size)
        ' A missing skin file and the two sound calls are checked only for not throwing.
        VelraTix.程序.写INI("系统配置", "窗口皮肤", "没有.jpg", 系统配置模块.配置文件路径)
        程序辅助类.设置窗口皮肤(New Form)
        程序辅助类.播放焦点声音()
        程序辅助类.播放按下声音()
    End Sub
End Class
