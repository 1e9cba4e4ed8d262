Imports VelraTix

Public Class 系统Tests
    <Fact>
    Public Sub 数字转大写_元角分与单位()
        ' A zero between hundreds and units is written once as 零.
        Assert.Equal("壹佰零伍元", 系统.数字转大写("105", False, "元"))
        ' 壹 is dropped before a leading 拾, and a zero 角 becomes 零 before 分.
        Assert.Equal("拾贰元零伍分", 系统.数字转大写("12.05", False, "元"))
        Assert.Equal("伍角", 系统.数字转大写("0.50", False, "元"))
        Assert.Equal("叁元伍角", 系统.数字转大写("3.5", False, "元"))
        Assert.Equal("拾贰元", 系统.数字转大写("12", True, "元"))
        Assert.Equal("零元", 系统.数字转大写("0", False, "元"))
    End Sub

    <Fact>
    Public Sub 数字转大写_数位与零()
        Assert.Equal("壹仟零伍", 系统.数字转大写("1005", False))
        ' Trailing zero groups collapse into the group unit: 10000000 gives 壹仟万.
        Assert.Equal("壹仟万", 系统.数字转大写("10000000", False))
        Assert.Equal("壹万亿", 系统.数字转大写("1000000000000", False))
        Assert.Equal("负贰佰零伍", 系统.数字转大写("-205", False))
        Assert.Equal("负玖点伍", 系统.数字转大写("-9.5", False))
    End Sub

    <Fact>
    Public Sub 数字转大写_四舍五入()
        Assert.Equal("叁点伍", 系统.数字转大写("3.5", True))
        Assert.Equal("叁", 系统.数字转大写("3", True))
        Assert.Equal("叁点伍零", 系统.数字转大写("3.50", False))
        ' True rounds to two decimals, so 3.555 becomes 3.56; False keeps digits as given,
        ' trailing zero included.
        Assert.Equal("叁点伍陆个", 系统.数字转大写("3.555", True, "个"))
    End Sub

    <Fact>
    Public Sub 时间戳_往返()
        ' The second argument is an hour offset: 08:00 at +8 is 0, 01:00 at 0 is 3600.
        Assert.Equal(0, CInt(系统.标准时间转时间戳("1970-01-01 08:00:00", 8)))
        Assert.Equal(3600, CInt(系统.标准时间转时间戳("1970-01-01 01:00:00", 0)))
        Assert.Equal(#1/1/1970 8:00:00 AM#, CDate(系统.时间戳转标准时间(0, 8)))
        ' A non-numeric offset behaves like 0 here: 86400 seconds is midnight on 2 January 1970.
        Assert.Equal(#1/2/1970#, CDate(系统.时间戳转标准时间(86400, "x")))
    End Sub

    <Fact>
    Public Sub 星期_今天()
        Dim 名称 As String() = {"星期日", "星期一", "星期二", "星期三", "星期四", "星期五", "星期六"}
        ' The names are indexed by DayOfWeek, which starts at Sunday = 0.
        Assert.Equal(名称(Now.DayOfWeek), 系统.星期())
    End Sub

    <Fact>
    Public Sub 每个声音都已嵌入()
        Dim 名称 As String = "当声 咚声 嘀嘀嘀 叮咚 TIMENOW AM0 AM1 PM EM T00 T01 T02 T03 T04 T05 T06 T07 T08 T09 T10 T11 T12 T20 T30 T40 T50 POINT MIN 零 壹 贰 叁 肆 伍 陆 柒 捌 玖 拾 负 点 万 亿 仟 佰 获得焦点 鼠标按下"
        Dim 资源 As String() = GetType(系统).Assembly.GetManifestResourceNames()
        For Each n As String In 名称.Split(" "c)
            ' Each sound name must be embedded as VelraTix.<name>.wav.
            Assert.Contains("VelraTix." & n & ".wav", 资源)
        Next
    End Sub
End Class
