' Lets the user choose one of four background images for the program's windows. A click stores the
' matching file name under 系统配置/窗口皮肤 in the INI file, and 设置窗口皮肤 then reads it back and loads that
' image from the 背景 folder beside the executable onto five windows.
Namespace PcDsq
Public Class 皮肤设置窗口

    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)
        ' Re-applies the rounded-corner region on every invalidation, so the shape follows any
        ' size change.
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, VelraTix.窗体.设置窗体菱角(Me, 3))
    End Sub


    Private Sub 皮肤设置窗口_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        VelraTix.窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub

    Private Sub 皮肤设置窗口_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub 皮肤设置窗口_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub 图片框_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click, PictureBox2.Click, PictureBox3.Click, PictureBox4.Click
        ' The clicked picture box's TabIndex, from 0 to 3, picks the file name; any other TabIndex
        ' writes nothing.
        Select Case sender.tabindex
            Case 0
                VelraTix.程序.写INI("系统配置", "窗口皮肤", "爱情竹林.jpg", 系统配置模块.配置文件路径)
                设置窗口皮肤()
            Case 1
                VelraTix.程序.写INI("系统配置", "窗口皮肤", "Tengxun185.jpg", 系统配置模块.配置文件路径)
                设置窗口皮肤()
            Case 2
                VelraTix.程序.写INI("系统配置", "窗口皮肤", "让我们荡起双浆.jpg", 系统配置模块.配置文件路径)
                设置窗口皮肤()
            Case 3
                VelraTix.程序.写INI("系统配置", "窗口皮肤", "xiaoya01.jpg", 系统配置模块.配置文件路径)
                设置窗口皮肤()
        End Select

    End Sub


    ''' <summary>
    ''' Shared, so it can be called without an instance of this form; each window gets its own Image
    ''' loaded from the file.
    ''' </summary>
    Public Shared Sub 设置窗口皮肤()
        ' A missing setting or image file makes FromFile throw; the exception is swallowed, and
        ' windows not yet reached keep their current background.
        Try
            Dim Bkjpg As String = VelraTix.程序.读INI("系统配置", "窗口皮肤", "", 系统配置模块.配置文件路径)
            主窗口.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", Bkjpg))
            登录窗口.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", Bkjpg))
            软件设置窗口.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", Bkjpg))
            密码设置窗口.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", Bkjpg))
            修改命令窗口.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", Bkjpg))

        Catch ex As Exception

        End Try
    End Sub


End Class
End Namespace
