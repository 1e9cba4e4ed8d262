Imports PcDsq
Imports VelraTix

''' <summary>
''' The program's jobs, through its own windows as Sub Main joins them.
''' </summary>
Public Class 程序窗口Tests
    Private ReadOnly 配置文件 As String = 系统配置模块.配置文件路径

    ''' <summary>
    ''' Each test starts with no stored user and a freshly generated config file in the startup
    ''' directory, so results do not depend on test order.
    ''' </summary>
    Public Sub New()
        清除用户()
        程序辅助类.生成配置文件(Application.StartupPath)
    End Sub

    Private Shared ReadOnly Property 窗口 As My.MyProject.MyForms
        Get
            ' The My.Forms default instances are the same ones the program shows, so tests can
            ' reach the windows Sub Main opens.
            Return My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Runs Sub Main; 动作 acts on the shown windows from a timer, then 主窗口 is closed.
    ''' </summary>
    Private Shared Function 启动(ByVal 动作 As Action) As Boolean
        Dim 主窗口显示 As Boolean
        ' Main blocks in its message loop, so the work runs from a one-shot timer: it stops itself
        ' first so 动作 runs once even if 动作 pumps messages.
        Dim 时钟 As New Timer With {.Interval = 200}
        AddHandler 时钟.Tick, Sub()
                                时钟.Stop()
                                动作()
                                主窗口显示 = 窗口.主窗口.Visible
                                ' Closing the main window lets Main return; if 动作 closed the login
                                ' window instead, the main window was never shown and False is
                                ' returned.
                                If 主窗口显示 Then 窗口.主窗口.Close()
                            End Sub
        时钟.Start()
        系统配置模块.Main()
        时钟.Stop()
        Return 主窗口显示
    End Function

    Private Shared Sub 单击(ByVal 控件 As Control)
        Dim 方法 As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' OnClick and OnMouseClick are protected; invoking both reaches handlers bound to either
        ' event without a real mouse.
        GetType(Control).GetMethod("OnClick", 方法).Invoke(控件, {EventArgs.Empty})
        GetType(Control).GetMethod("OnMouseClick", 方法).Invoke(控件, {New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
    End Sub

    Private Shared Function 像素(ByVal 图像 As Image) As Color
        ' Images are compared by one sampled colour rather than by reference.
        Return DirectCast(图像, Bitmap).GetPixel(2, 2)
    End Function

    <Fact>
    Public Sub 启动_写配置文件与倒计时()
        ' Deleting the config file checks that Main writes it again.
        IO.File.Delete(配置文件)
        Assert.True(启动(Sub() Assert.True(窗口.主窗口.Visible)))
        Assert.True(IO.File.Exists(配置文件))
        Assert.Equal(60, 程序辅助类.每次间隔剩余时间())
        Assert.Equal(120, 程序辅助类.连续空闲剩余时间())
        Assert.Equal(180, 程序辅助类.本次延迟剩余时间())
        ' Seconds left until 23:59:59 today, e.g. 3599 at 23:00:00; the range of two seconds
        ' allows for the clock moving between the two reads.
        Dim 剩余 As Integer = CInt((Today.AddSeconds(86399) - Now).TotalSeconds)
        Assert.InRange(程序辅助类.每天定时剩余时间(), 剩余 - 2, 剩余 + 2)
    End Sub

    <Fact>
    Public Sub 启动_有用户名时先登录()
        程序辅助类.写入用户名("管理员")
        程序辅助类.写入密码("123")
        ' With a stored user name Main shows the login window first; closing it without logging in
        ' means the main window never appears.
        Assert.False(启动(Sub()
                            Assert.True(窗口.登录窗口.Visible)
                            窗口.登录窗口.Close()
                        End Sub))
        Assert.True(启动(Sub()
                           窗口.登录窗口.原用户名框.Text = "管理员"
                           窗口.登录窗口.原始密码框.Text = "123"
                           窗口.登录窗口.登录系统()
                       End Sub))
    End Sub

    <Fact>
    Public Sub 登录系统_正确与错误()
        程序辅助类.写入用户名("管理员")
        程序辅助类.写入密码("123")
        Dim 登录 As New 登录窗口
        登录.Show()
        登录.原用户名框.Text = "管理员"
        ' Each wrong attempt returns its count, clears only the password box and reports 4 - 次
        ' chances left: 3, 2, then 1.
        For 次 As Integer = 1 To 3
            登录.原始密码框.Text = "错"
            Dim 说 As String = 输出(Sub() Assert.Equal(次, 登录.登录系统()))
            Assert.Contains("密码错误，您还有 " & (4 - 次) & " 次机会重新输入。", 说)
            Assert.Equal("", 登录.原始密码框.Text)
            Assert.Equal("管理员", 登录.原用户名框.Text)
        Next
        登录.原始密码框.Text = "错"
        ' The fourth failure reports the limit and hides the login window.
        Assert.Contains("4次输入用户名或密码错误", 输出(Sub() 登录.登录系统()))
        Assert.False(登录.Visible)
        Dim 再登录 As New 登录窗口
        再登录.Show()
        再登录.原用户名框.Text = "管理员"
        再登录.原始密码框.Text = "123"
        ' A correct login returns 0 and shows the main window.
        Assert.Equal(0, 再登录.登录系统())
        Assert.True(窗口.主窗口.Visible)
        窗口.主窗口.Close()
    End Sub

    <Fact>
    Public Sub 密码设置窗口_核对与保存()
        程序辅助类.写入用户名("旧名")
        程序辅助类.写入密码("旧密")
        Dim 设置 As New 密码设置窗口
        设置.Show()
        设置.原用户名框.Text = "旧名"
        设置.原始密码框.Text = "错"
        ' A wrong old password clears the box and leaves the stored password untouched.
        Assert.Contains("原始密码输入错误", 输出(Sub() 设置.确定按钮.PerformClick()))
        Assert.Equal("", 设置.原始密码框.Text)
        Assert.Equal("旧密", 程序辅助类.读取密码())
        设置.原始密码框.Text = "旧密"
        设置.新用户名框.Text = "新名"
        设置.新密码框.Text = "新密"
        设置.再次输入框.Text = "新密"
        Assert.Contains("用户名和密码修改成功", 输出(Sub() 设置.确定按钮.PerformClick()))
        Assert.Equal("新名", 程序辅助类.读取用户名())
        Assert.Equal("新密", 程序辅助类.读取密码())
        Dim 存储 As Object = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Dsq").GetValue("DsPass")
        ' The registry holds the 加密 form of the new password, not the plain text.
        Assert.Equal(程序辅助类.加密("新密"), 存储)
        Assert.NotEqual("新密", 存储)
        ' A successful save disposes the window.
        Assert.True(设置.IsDisposed)
    End Sub

    <Fact>
    Public Sub 皮肤设置窗口_缩略图换皮肤()
        Dim 皮肤 As New 皮肤设置窗口
        皮肤.Show()
        Assert.NotNull(皮肤.PictureBox3.Image)
        窗口.主窗口.Show()
        Dim 原色 As Color = 像素(窗口.主窗口.BackgroundImage)
        单击(皮肤.PictureBox3)
        Assert.Equal("让我们荡起双浆.jpg", 程序.读INI("系统配置", "窗口皮肤", "", 配置文件))
        Dim 新色 As Color = 像素(窗口.主窗口.BackgroundImage)
        Assert.NotEqual(原色, 新色)
        Assert.Equal(新色, 像素(窗口.软件设置窗口.BackgroundImage))
        Assert.InRange(新色.R, 200, 235)
        窗口.主窗口.Close()
        皮肤.Close()
    End Sub

    <Fact>
    Public Sub 修改命令窗口_拒绝空命令并保存新命令()
        Dim 修改 As New 修改命令窗口
        修改.Show()
        Dim 按键 As New KeyPressEventArgs("1"c)
        GetType(TextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(修改.新命令文本框.TextBox, {按键})
        ' The key '1' is marked handled, so the box swallows it.
        Assert.True(按键.Handled)
        修改.新命令文本框.Text = ""
        Assert.Contains("请输入一个运行命令", 输出(Sub() 修改.确定按钮.PerformClick()))
        ' An empty command leaves the stored command at the generated value.
        Assert.Equal("VaJbYEFXrIPJYlCtP7EkJQ==", 程序.读INI("系统配置", "程序运行命令", "", 配置文件))
        修改.新命令文本框.Text = "RunTest"
        Assert.Contains("程序运行命令修改成功", 输出(Sub() 修改.确定按钮.PerformClick()))
        ' Saving creates a shortcut named after the command; the next save removes the previous
        ' one.
        Assert.True(IO.File.Exists("C:\Windows\system32\RunTest.lnk"))
        Dim 存储 As String = 程序.读INI("系统配置", "程序运行命令", "", 配置文件)
        Assert.NotEqual("RunTest", 存储)
        ' The command is stored encrypted with the key "888".
        Assert.Equal("RunTest", 密法.解密(存储, "888"))
        Assert.Equal("RunTest", 窗口.软件设置窗口.运行命令文本框.Text)
        Dim 再改 As New 修改命令窗口
        再改.Show()
        再改.新命令文本框.Text = "RunNext"
        输出(Sub() 再改.确定按钮.PerformClick())
        Assert.False(IO.File.Exists("C:\Windows\system32\RunTest.lnk"))
        Assert.True(IO.File.Exists("C:\Windows\system32\RunNext.lnk"))
    End Sub

    <Fact>
    Public Sub 软件设置窗口_显示命令并打开对话框()
        程序.写INI("系统配置", "程序运行命令", 密法.加密("RunX", "888"), 配置文件)
        Dim 设置 As New 软件设置窗口
        设置.Show()
        Assert.Equal("RunX", 设置.运行命令文本框.Text)
        ' The command is shown decrypted and cannot be edited in place.
        Assert.True(设置.运行命令文本框.是否只读)
        设置.修改命令按钮.PerformClick()
        Assert.True(窗口.修改命令窗口.Visible)
        设置.密码设置按钮.PerformClick()
        Assert.True(窗口.密码设置窗口.Visible)
        窗口.修改命令窗口.Close()
        窗口.密码设置窗口.Close()
        设置.Close()
    End Sub

    <Fact>
    Public Sub 标题栏按钮()
        ' Not shown yet: without a window manager, X would keep a shown window's state.
        Dim 主 As New 主窗口
        单击(主.换皮肤1)
        Assert.True(窗口.皮肤设置窗口.Visible)
        单击(主.设置按钮1)
        Assert.True(窗口.软件设置窗口.Visible)
        ' The tooltip is read through a non-public property by reflection.
        Dim 提示 As ToolTip = GetType(最大化按钮).GetProperty("工具提示控件", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(主.最大化按钮1)
        单击(主.最大化按钮1)
        Assert.Equal(FormWindowState.Maximized, 主.WindowState)
        ' Once maximized, the button shows the restore image.
        Assert.Equal(像素(My.Resources.Resource1.向下还原), 像素(主.最大化按钮1.背景图片))
        单击(主.最大化按钮1)
        Assert.Equal(FormWindowState.Normal, 主.WindowState)
        ' The tooltip reads 向下还原 after the second click and 最大化 after the third.
        Assert.Equal("向下还原", 提示.GetToolTip(主.最大化按钮1))
        单击(主.最大化按钮1)
        Assert.Equal("最大化", 提示.GetToolTip(主.最大化按钮1))
        单击(主.最小化按钮1)
        Assert.Equal(FormWindowState.Minimized, 主.WindowState)
        主.Show()
        ' With no button held, the drag from MouseDown ends at once.
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(主, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        单击(主.关闭按钮1)
        ' The close button disposes the form.
        Assert.True(主.IsDisposed)
        窗口.皮肤设置窗口.Close()
        窗口.软件设置窗口.Close()
    End Sub

    <Fact>
    Public Sub 主窗口_按住拖动()
        Dim 主 As New 主窗口
        主.Show()
        等待(300)
        ' The drag is driven by an external tool: pressing 240,40 from the window's corner and
        ' releasing at 320,90 must move the window by exactly 80,50.
        Dim 起 As Point = 主.Location
        ' A press on the empty area between the title and the date, a move by 80,50, a release.
        Process.Start("xdotool", String.Format("mousemove {0} {1} mousedown 1 sleep 0.3 mousemove {2} {3} sleep 0.3 mouseup 1", 起.X + 240, 起.Y + 40, 起.X + 320, 起.Y + 90))
        等待(1500)
        Assert.Equal(New Point(起.X + 80, 起.Y + 50), 主.Location)
        主.Close()
    End Sub

    <Fact>
    Public Sub LCD数字_显示日期时间()
        Dim 主 As New 主窗口
        主.Show()
        等待(1200)
        ' The wait lets the display update; the label starts with the date, e.g. 2024年3月5日, then
        ' the weekday.
        Assert.StartsWith(Now.ToString("yyyy年M月d日 ") & 系统.星期(), 主.LCD数字1.Label1.Text)
        主.Close()
    End Sub

    <Fact>
    Public Sub 是否注册_未注册()
        ' With the registry key removed, the program counts as not registered.
        Assert.False(程序辅助类.是否注册())
    End Sub
End Class
