Imports VelraTix

''' <summary>
''' Methods 读INI, 写INI, 加密 and 解密 come from the VelraTix import, while 程序辅助类 and 登录窗口 are reached
''' through PcDsq.
''' </summary>
Public Class 程序Tests
    <Fact>
    Public Sub 写INI读INI_生成的配置文件()
        ' A new directory under the temp path for each run, so the generated ini never meets
        ' another test's file or a file left by an earlier run.
        Dim 目录 As String = IO.Path.Combine(IO.Path.GetTempPath(), "ini" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(目录)
        PcDsq.程序辅助类.生成配置文件(目录)
        Dim 文件 As String = IO.Path.Combine(目录, "定时配置.ini")
        ' The original lines are read with the system default encoding, the same one the final
        ' comparison uses, so the expected list can be built line for line from them.
        Dim 原行 As String() = IO.File.ReadAllLines(文件, System.Text.Encoding.Default)

        Assert.Equal("False|60|截图|", 程序.读INI("系统配置", "每次间隔", "", 文件))
        程序.写INI("系统配置", "每次间隔", "True|90|截图|", 文件)
        程序.写INI("系统配置", "新键", "新值", 文件)
        程序.写INI("新节", "键", "值", 文件)

        Assert.Equal("True|90|截图|", 程序.读INI("系统配置", "每次间隔", "", 文件))
        Assert.Equal("新值", 程序.读INI("系统配置", "新键", "", 文件))
        Assert.Equal("值", 程序.读INI("新节", "键", "", 文件))
        ' A missing key, a missing section and a missing file each give back the default passed
        ' in.
        Assert.Equal("默认", 程序.读INI("系统配置", "没有的键", "默认", 文件))
        Assert.Equal("默认", 程序.读INI("没有的节", "每次间隔", "默认", 文件))
        Assert.Equal("默认", 程序.读INI("系统配置", "每次间隔", "默认", 文件 & ".无"))
        ' Only index 6 changes in place, keeping its leading spaces; the new key of the existing
        ' section and then the new section follow in write order after the original last line.
        Dim 期望 As New List(Of String)(原行)
        期望(6) = "                每次间隔=True|90|截图|"
        期望.AddRange({"新键=新值", "[新节]", "键=值"})
        Assert.Equal(期望, IO.File.ReadAllLines(文件, System.Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub 加密解密()
        ' Both keys must change the text and give it back unchanged.
        For Each 密钥 As String In {"888", "ENCRYPTION_KEY_PLACEHOLDER"}
            Dim 密文 As String = 密法.加密("RunPCSC 用户", 密钥)
            Assert.NotEqual("RunPCSC 用户", 密文)
            Assert.Equal("RunPCSC 用户", 密法.解密(密文, 密钥))
        Next
        ' Nothing, an empty string, a fixed Base64 text, non-Base64 text and text encrypted with
        ' another key each decrypt to an empty string rather than throwing.
        Assert.Equal("", 密法.解密(Nothing, "888"))
        Assert.Equal("", 密法.解密("", "888"))
        Assert.Equal("", 密法.解密("VaJbYEFXrIPJYlCtP7EkJQ==", "888"))
        Assert.Equal("", 密法.解密("不是密文", "888"))
        Assert.Equal("", 密法.解密(密法.加密("文本", "888"), "999"))
    End Sub

    <Fact>
    Public Sub 密码框_文本与密码字符()
        Dim 窗口 As New PcDsq.登录窗口
        Dim 框 As 密码框 = 窗口.原始密码框
        框.Text = "abc"
        Assert.Equal("abc", 框.Text)
        ' Text set on the wrapper is mirrored into the inner TextBox, which masks it.
        Assert.Equal("abc", 框.TextBox.Text)
        Assert.Equal(ChrW(9679), 框.TextBox.PasswordChar)
        框.Text = Nothing
        Assert.Equal("", 框.Text)
        Dim 属性 As New Hashtable From {{"BackColor", 1}, {"TabIndex", 2}, {"Text", 3}}
        ' PreFilterProperties is protected, so it is invoked by reflection; it must keep Text and
        ' remove BackColor and TabIndex from the table.
        GetType(DSTextBoxDesigner).GetMethod("PreFilterProperties", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(New DSTextBoxDesigner, {属性})
        Assert.True(属性.ContainsKey("Text"))
        Assert.False(属性.ContainsKey("BackColor") Or 属性.ContainsKey("TabIndex"))
        窗口.Dispose()
    End Sub
End Class
