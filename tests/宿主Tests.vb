Imports VelraTix

''' <summary>
''' Jobs that reach Windows, here through the stand-ins in stubs/.
''' </summary>
Public Class 宿主Tests
    ''' <summary>
    ''' Used to point descriptor 1 at a file and back, since a child process writes to the
    ''' descriptor 1 it inherits.
    ''' </summary>
    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    <Fact>
    Public Sub 小软键盘_输入删除与长度()
        Dim 窗口 As Form = 前台窗口()
        Dim 框 As New TextBox
        窗口.Controls.Add(框)
        Dim 键盘 As New 小软键盘 With {.kjjb = 框.Handle, .zfcd = 2}
        键盘.Show()
        等待(50)
        ' Each button types its own caption into the control whose handle is kjjb, so the expected
        ' text is built from the captions.
        Dim 字符 As String = 键盘.Btn1.Text & 键盘.Btn22.Text
        键盘.Btn1.PerformClick()
        键盘.Btn22.PerformClick()
        Assert.Equal(字符, 框.Text)
        键盘.Btn23.PerformClick()
        ' zfcd is 2 and two characters are already in, so this third click is refused and the text
        ' stays.
        Assert.Equal(字符, 框.Text)
        键盘.删除按钮.PerformClick()
        Assert.Equal(字符.Substring(0, 1), 框.Text)
        键盘.Close()
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 登录窗口的屏幕键盘_输入密码框()
        Dim 窗口 As PcDsq.登录窗口 = 前台窗口(New PcDsq.登录窗口)
        ' OnClick is protected, so reflection raises the label's click the way a user's click
        ' would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(窗口.Lbl3, {EventArgs.Empty})
        等待(100)
        Dim 键盘 As 大软键盘 = Application.OpenForms.OfType(Of 大软键盘)().Single()
        ' The login keyboard allows 16 characters, against the 2 set in the test above.
        Assert.Equal(16, 键盘.zfcd)
        键盘.Btn30.PerformClick()
        Assert.Equal(键盘.Btn30.Text, 窗口.原始密码框.Text)
        键盘.Close()
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 关机_立即或提醒之后()
        Assert.Contains("[Windows stand-in] ExitWindowsEx flags=&HC", 输出(Sub() 系统.关机(False, 0, 0)))
        ' With the reminder on, the call itself shuts nothing down; the ExitWindowsEx line comes
        ' only on a later tick, within 2.5 s.
        Dim 提醒前 As String = 输出(Sub() 系统.关机(True, 2, 0))
        Assert.DoesNotContain("ExitWindowsEx", 提醒前)
        Assert.Contains("ExitWindowsEx flags=&HC", 输出(Sub() 等待(2500)))
        ' Under 2 s there is no whole tick to wait: the first tick acts.
        Assert.Contains("ExitWindowsEx flags=&HC", 输出(Sub()
                                                           系统.关机(True, 1, 0)
                                                           等待(2500)
                                                       End Sub))
    End Sub

    <Fact>
    Public Sub 注销重启睡眠锁定()
        Dim 说 As String = 输出(Sub()
                                   系统.注销(False, 0, 0)
                                   系统.重启(False, 0, 0)
                               End Sub)
        ' The trailing space keeps &H4 from also matching a longer hex number that starts with 4.
        Assert.Contains("ExitWindowsEx flags=&H4 ", 说)
        Assert.Contains("ExitWindowsEx flags=&H6 ", 说)
        ' The project's rundll32.exe (stubs/bin, first on the PATH) prints to the standard output it
        ' inherits: here a file for a while.
        Dim 记录 As String = IO.Path.GetTempFileName()
        Dim 原输出 As Integer = dup(1)
        Using 文件 As New IO.FileStream(记录, IO.FileMode.Append)
            ' dup2 makes descriptor 1 a copy of the file's descriptor, so it stays open after
            ' Using closes the stream.
            dup2(文件.SafeFileHandle.DangerousGetHandle().ToInt32(), 1)
        End Using
        Try
            系统.睡眠(False, 0, 0)
            系统.锁定(False, 0, 0)
            Dim 止 As Date = Now.AddSeconds(5)
            ' The lines come from other processes and may arrive late and in either order, hence
            ' the 5 s poll and the sort before comparing.
            Do Until IO.File.ReadAllLines(记录).Length = 2 Or Now > 止
                Threading.Thread.Sleep(50)
            Loop
        Finally
            dup2(原输出, 1)
        End Try
        Assert.Equal({"[Windows stand-in] rundll32 powrprof.dll,SetSuspendState Hibernate", "[Windows stand-in] rundll32 user32.dll,LockWorkStation"}, IO.File.ReadAllLines(记录).OrderBy(Function(l) l))
    End Sub

    <Fact>
    Public Sub 在父窗口中间_移动前台窗口()
        Dim 窗口 As Form = 前台窗口(New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Size = New Size(200, 100)})
        窗体.在父窗口中间(100, 500, 100, 300)
        等待(100)
        ' Read as a parent spanning x 100 to 500 and y 100 to 300, its centre (300, 200) less half
        ' the 200×100 window gives (200, 150).
        Assert.Equal(New Point(200, 150), 窗口.Location)
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 右键菜单_文件菜单()
        右键菜单.在所有文件上("测试菜单", """C:\Program Files\a b.exe""")
        Dim 键 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("*\shell\测试菜单")
        Assert.Equal("测试菜单", 键.GetValue(""))
        ' The empty quoted title "" lets start take the quoted path with its space as the program,
        ' not as a window title.
        Assert.Equal("cmd.exe /c start """" ""C:\Program Files\a b.exe""", 键.OpenSubKey("command").GetValue(""))
        右键菜单.删除文件菜单("测试菜单")
        Assert.Null(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("*\shell\测试菜单"))
    End Sub

    <Fact>
    Public Sub QQ临时聊天窗口_打开网址()
        Assert.Contains("ShellExecute Open http://wpa.qq.com/msgrd?v=3&uin=12345&site=qq&menu=yes", 输出(Sub() QQ相关.弹出临时聊天窗口("12345")))
    End Sub
End Class
