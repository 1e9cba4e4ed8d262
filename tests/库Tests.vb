Imports VelraTix

''' <summary>
''' The library jobs of 系统, 窗体, 字体, 图形图像, the controls and 右键菜单, run on this host.
''' </summary>
Public Class 库Tests
    ''' <summary>
    ''' Covers private, protected and shared members alike, so 字段 can read 系统's hidden state and 调用
    ''' can raise protected Control methods.
    ''' </summary>
    Private Const 非公开 As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    Private Shared Function 字段(ByVal 名称 As String) As Object
        Dim 属性 As Reflection.PropertyInfo = GetType(系统).GetProperty(名称, 非公开)
        ' A property of that name wins over a field; a name that is neither leaves GetField with
        ' Nothing, and the call throws.
        Return If(属性 IsNot Nothing, 属性.GetValue(Nothing), GetType(系统).GetField(名称, 非公开).GetValue(Nothing))
    End Function

    Private Shared Sub 调用(ByVal 对象 As Object, ByVal 名称 As String, ParamArray 参数 As Object())
        ' The method is looked up on Control, yet Invoke dispatches virtually, so the control's
        ' own override runs.
        GetType(Control).GetMethod(名称, 非公开).Invoke(对象, 参数)
    End Sub

    Private Shared Function 屏幕像素(ByVal 控件 As Control, ByVal x As Integer, ByVal y As Integer) As Color
        Dim 图 As New Bitmap(1, 1)
        Using g As Graphics = Graphics.FromImage(图)
            ' Copies what is really on screen at that client point, so zoom and clipping show, not
            ' the Image's own pixels.
            g.CopyFromScreen(控件.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
        End Using
        Return 图.GetPixel(0, 0)
    End Function

    <Fact>
    Public Sub 系统信息_本机所得()
        ' OSVersion reads "Unix …" and Mono has no WMI: the code's own fallbacks answer.
        Assert.Equal("", 系统.版本())
        Assert.Equal(32, 系统.位数())
        Assert.Equal("unknow", 系统.获取硬盘型号())
        Assert.Equal("unknow", 系统.获取硬盘ID())
        Assert.Equal("unknow", 系统.获取CPU序列号())
        系统.清理内存()
    End Sub

    <Fact>
    Public Sub 空闲时间与延时()
        系统.获取空闲时间()
        Dim 开始 As Date = Now
        系统.延时(1200)
        Assert.True((Now - 开始).TotalMilliseconds >= 1200)
        ' No key or mouse input came during the 1.2 s wait, so the idle count is at least 1; a
        ' count in milliseconds would be over 1000 and fail.
        Assert.InRange(系统.获取空闲时间(), 1, 1000)
    End Sub

    <Fact>
    Public Sub 语音报时与报数_一次一个()
        系统.语音报数("105")
        系统.语音报数("7")
        ' The 7 arrives while 105 is still being read out and is dropped: baoshu keeps 105 and the
        ' busy flag stays set.
        Assert.Equal("105", 字段("baoshu"))
        Assert.True(字段("sfksbshu"))
        系统.语音报时()
        Assert.True(字段("sfksbs"))
        Dim 止 As Date = Now.AddSeconds(15)
        Do While (字段("sfksbs") Or 字段("sfksbshu")) And Now < 止
            Threading.Thread.Sleep(100)
        Loop
        Assert.False(字段("sfksbs"))
        Assert.False(字段("sfksbshu"))
    End Sub

    <Fact>
    Public Sub 提示声音_按次数停止()
        系统.播放嘀嘀声(True, 2)
        系统.播放当声(True, 1)
        系统.播放咚声(True, 1)
        Dim 时钟 As String() = {"滴滴声时钟", "当声时钟", "咚声时钟"}
        ' The tick counts given, 2 and 1, are used up within the 2.8 s wait, after which each
        ' timer has switched itself off.
        Assert.All(时钟, Sub(n) Assert.True(DirectCast(字段(n), Timer).Enabled))
        等待(2800)
        Assert.All(时钟, Sub(n) Assert.False(DirectCast(字段(n), Timer).Enabled))
    End Sub

    <Fact>
    Public Sub 在文本框附近_放置键盘()
        Dim 窗口 As Form = 前台窗口(New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Size = New Size(300, 100)})
        窗体.在文本框附近A(100, 200, 20)
        等待(100)
        Assert.Equal(New Point(74, 252), 窗口.Location)
        窗体.在文本框附近B(600, 100, 300, 20)
        等待(100)
        Assert.Equal(New Point(173, 153), 窗口.Location)
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 活动窗口与程序名()
        Dim 窗口 As Form = 前台窗口(New Form With {.Text = "前台窗口"})
        Assert.Equal("前台窗口", 窗体.活动窗口标题())
        ' WindowsHost.Win32's GetClassName answers with the .NET type name, so a plain form reads
        ' as "Form".
        Assert.Equal("Form", 窗体.活动窗口类名())
        窗口.Close()
        ' 程序类名 and 程序名 map a program to its window class and back; a name or class they do not
        ' know gives "".
        Assert.Equal("TXGuiFoundation", 窗体.程序类名("QQ"))
        Assert.Equal("", 窗体.程序类名("记事本"))
        Assert.Equal("浏览器", 窗体.程序名("Chrome_WidgetWin_1"))
        Assert.Equal("QQ", 窗体.程序名(窗体.程序类名("QQ")))
        Assert.Equal("", 窗体.程序名("Unknown"))
    End Sub

    <Fact>
    Public Sub 窗口样式_穿透图形水印与拖动()
        Dim 窗口 As Form = 前台窗口()
        Dim 框 As New TextBox With {.Text = "文字"}
        窗口.Controls.Add(框)
        ' Off takes back what on added and keeps a tool window (&H80), and the layered style of a
        ' form with opacity.
        WindowsHost.Win32.SetWindowLong(窗口.Handle.ToInt32(), -20, &H80)
        窗体.鼠标穿透(窗口, True)
        ' On ORs &H80020 into the &H80 set just before, giving &H800A0; -20 is the extended-style
        ' slot that WindowsHost.Win32 keeps per handle.
        Assert.Equal(&H800A0, WindowsHost.Win32.GetWindowLong(窗口.Handle.ToInt32(), -20))
        窗体.鼠标穿透(窗口, False)
        Assert.Equal(&H80, WindowsHost.Win32.GetWindowLong(窗口.Handle.ToInt32(), -20))
        窗口.Opacity = 0.5
        窗体.鼠标穿透(窗口, True)
        窗体.鼠标穿透(窗口, False)
        Assert.Equal(&H80080, WindowsHost.Win32.GetWindowLong(窗口.Handle.ToInt32(), -20))
        窗体.设置图形窗体(窗口)
        Assert.Equal(&H80080, WindowsHost.Win32.GetWindowLong(窗口.Handle.ToInt32(), -20))
        ' 系统.版本 is "" here, so the watermark helpers take their error path and leave the box alone.
        窗体.设置水印文本(框, "提示")
        窗体.清除水印文本(框)
        Assert.Equal("文字", 框.Text)
        窗体.鼠标任意位置拖动窗体(窗口, True)
        窗体.鼠标拖动控件(框, True)
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 透明窗体_无合成时提示()
        For Each 设置 As Action(Of Form) In {New Action(Of Form)(AddressOf 窗体.设置窗体磨砂透明), AddressOf 窗体.设置窗体背景透明}
            Dim 窗口 As Form = 前台窗口()
            应答消息框(DialogResult.OK, Sub() 设置(窗口))
            ' Each helper shows a message box here, answered OK by 应答消息框, sets BackColor to (0, 0,
            ' 128) and uses it as TransparencyKey, so that color is drawn see-through.
            Assert.Equal(Color.FromArgb(0, 0, 128), 窗口.BackColor)
            Assert.Equal(窗口.BackColor, 窗口.TransparencyKey)
            窗口.Close()
        Next
    End Sub

    <Fact>
    Public Sub 圆角与菱角()
        Dim 窗口 As Form = 前台窗口(New Form With {.FormBorderStyle = FormBorderStyle.None, .Size = New Size(100, 50)})
        窗体.设置窗体圆角(窗口, 0, 0, 100, 50, 20, 20)
        ' With a 20×20 corner ellipse, (1, 1) falls outside the rounded top-left corner, while the
        ' centre (50, 25) stays in.
        Assert.False(窗口.Region.IsVisible(1, 1))
        Assert.True(窗口.Region.IsVisible(50, 25))
        Dim 菱角 As New Region(窗体.设置窗体菱角(窗口, 10))
        ' With a cut size of 10, (2, 2) near the corner is removed, while (10, 2) on the top edge
        ' is kept.
        Assert.False(菱角.IsVisible(2, 2))
        Assert.True(菱角.IsVisible(10, 2))
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 字体_文件资源与后备()
        Dim 文件 As String = "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"
        Dim 字 As Font = 字体.读取指定字体文件(文件, 12, FontStyle.Bold)
        Assert.Equal("DejaVu Sans", 字.FontFamily.Name)
        Assert.Equal(12, 字.Size)
        Assert.True(字.Bold)
        Assert.Equal("DejaVu Sans", 字体.读取资源字体(IO.File.ReadAllBytes(文件), 10).FontFamily.Name)
        Dim 后备 As Font = 字体.读取指定字体文件("/没有.ttf", 20)
        ' A missing file, like bytes that are no font, falls back to 宋体 at 9 points; the requested
        ' 20 is not used.
        Assert.Equal(New Font("宋体", 9).Name, 后备.Name)
        Assert.Equal(9, 后备.Size)
        Assert.Equal(9, 字体.读取资源字体({1, 2, 3}, 20).Size)
    End Sub

    <Fact>
    Public Sub 图形图像_旋转缩放剪裁()
        Dim 图 As New Bitmap(10, 10)
        Using g As Graphics = Graphics.FromImage(图)
            g.Clear(Color.Red)
        End Using
        图.SetPixel(0, 0, Color.Blue)
        Dim 窗口 As Form = 前台窗口(New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .Size = New Size(100, 100)})
        Dim 框 As New PictureBox With {.Image = 图, .BackColor = Color.White, .Size = New Size(50, 50)}
        窗口.Controls.Add(框)
        等待(100)
        图形图像.图像旋转或翻转(框, 1)
        Assert.Equal(Color.Blue.ToArgb(), DirectCast(框.Image, Bitmap).GetPixel(9, 9).ToArgb())
        图形图像.图像放大(框)
        Assert.Equal(Color.Red.ToArgb(), 屏幕像素(框, 5, 5).ToArgb())
        ' Unscaled, the 10×10 image leaves (11, 11) to the white back color; after 图像放大 the
        ' enlarged image covers it.
        Assert.NotEqual(Color.White.ToArgb(), 屏幕像素(框, 11, 11).ToArgb())
        图形图像.图像缩小(框)
        ' After 图像缩小 the image no longer reaches (11, 11), so white shows there again.
        Assert.Equal(Color.White.ToArgb(), 屏幕像素(框, 11, 11).ToArgb())
        图形图像.图像剪裁(框, 7, 7, 20, 20)
        ' Cropping from (7, 7) brings the blue pixel, now at (9, 9), to (2, 2); only 3 rows and
        ' columns of the 10-pixel image lie past 7, so (4, 4) shows the white back color.
        Assert.Equal(Color.Blue.ToArgb(), 屏幕像素(框, 2, 2).ToArgb())
        Assert.Equal(Color.White.ToArgb(), 屏幕像素(框, 4, 4).ToArgb())
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 按钮_图片跟随鼠标()
        Dim 窗口 As Form = 前台窗口()
        Dim 钮 As New 按钮
        窗口.Controls.Add(钮)
        ' Pixel (1, 1) of the background image is enough to tell the normal, hover and pressed
        ' images apart.
        Dim 色 As Func(Of Color) = Function() DirectCast(钮.BackgroundImage, Bitmap).GetPixel(1, 1)
        Dim 正常 As Color = 色()
        调用(钮, "OnMouseHover", EventArgs.Empty)
        Dim 悬浮 As Color = 色()
        调用(钮, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Dim 按下 As Color = 色()
        ' Hover and press each swap the background image; release returns to the hover image and
        ' leaving returns to the normal one.
        Assert.Equal(3, {正常, 悬浮, 按下}.Distinct().Count())
        调用(钮, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        Assert.Equal(悬浮, 色())
        调用(钮, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(正常, 色())
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 文本框_属性()
        Dim 窗口 As Form = 前台窗口()
        Dim 框 As New 文本框 With {.是否只读 = True, .是否显示多行 = True, .最大长度 = 5}
        窗口.Controls.Add(框)
        框.Text = "一二三"
        ' Each 文本框 property lands on the inner TextBox, and a later change, as to 是否只读 below,
        ' reaches it too.
        Assert.Equal("一二三", 框.TextBox.Text)
        Assert.True(框.TextBox.ReadOnly)
        Assert.True(框.TextBox.Multiline)
        Assert.Equal(5, 框.TextBox.MaxLength)
        框.是否只读 = False
        Assert.False(框.TextBox.ReadOnly)
        窗口.Close()
    End Sub

    <Fact>
    Public Sub 时钟_画出当前时间()
        For Each 钟 As Control In {New A型时钟(), New B型时钟()}
            ' A型时钟 is drawn through its PictureBox1 and B型时钟 on itself, so OnPaint is raised on
            ' that control with a bitmap's Graphics.
            Dim 目标 As Control = If(TypeOf 钟 Is A型时钟, DirectCast(钟, A型时钟).PictureBox1, 钟)
            Dim 图 As New Bitmap(目标.Width, 目标.Height)
            Using g As Graphics = Graphics.FromImage(图)
                调用(目标, "OnPaint", New PaintEventArgs(g, 目标.ClientRectangle))
            End Using
            Dim 颜色 As New HashSet(Of Integer)
            ' Every pixel: where the hour hand lies under the minute hand, only slivers stay red.
            For x As Integer = 0 To 图.Width - 1
                For y As Integer = 0 To 图.Height - 1
                    颜色.Add(图.GetPixel(x, y).ToArgb())
                Next
            Next
            Assert.Contains(Color.Red.ToArgb(), 颜色)
            Assert.True(颜色.Count > 3)
        Next
        ' Taller than wide: the twelve o'clock mark starts on the dial's rim, y = 200 - 146 = 54.
        Dim 高钟 As New B型时钟 With {.Size = New Size(300, 400)}
        Dim 高图 As New Bitmap(300, 400)
        Using g As Graphics = Graphics.FromImage(高图)
            调用(高钟, "OnPaint", New PaintEventArgs(g, 高钟.ClientRectangle))
        End Using
        ' Row 58 lies 4 pixels in from that rim, at the centre column 150 = 300 / 2, on the dark
        ' green mark.
        Assert.Equal(Color.DarkGreen.ToArgb(), 高图.GetPixel(150, 58).ToArgb())
    End Sub

    <Fact>
    Public Sub 右键菜单_文件夹桌面与复制路径()
        Dim 根 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
        右键菜单.在所有文件夹上("测试", "calc.exe")
        ' As for files, the command runs the target through cmd.exe /c start with an empty quoted
        ' title.
        Assert.Equal("cmd.exe /c start """" calc.exe", 根.OpenSubKey("Directory\shell\测试\command").GetValue(""))
        右键菜单.删除文件夹菜单("测试")
        Assert.Null(根.OpenSubKey("Directory\shell\测试"))
        右键菜单.添加复制文件路径()
        右键菜单.添加复制文件夹路径()
        Assert.Equal("复制文件路径", 根.OpenSubKey("*\shell\copypath").GetValue(""))
        Assert.Contains("clipboarddata.setdata", 根.OpenSubKey("Directory\shell\copypath\command").GetValue(""))
        右键菜单.删除复制文件路径()
        右键菜单.删除复制文件夹路径()
        Assert.Null(根.OpenSubKey("*\shell\copypath"))
        Assert.Null(根.OpenSubKey("Directory\shell\copypath"))
        ' The OS version text is not a number here, so the desktop menu shows its error box.
        应答消息框(DialogResult.OK, Sub() 右键菜单.在桌面空白处("测试", "calc.exe"))
        Assert.Null(根.OpenSubKey("Directory\Background\shell\测试"))
    End Sub
End Class
