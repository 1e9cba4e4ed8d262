' Lets the user replace the stored username and password after confirming the current ones. Load
' reads the stored pair into the two fields that the OK handler compares against, and disables 框架1
' when both are empty. Closing the form by any route disposes it.
Imports VelraTix

Namespace PcDsq
Public Class 密码设置窗口
    Private Sub 密码设置窗口_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub

    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, 窗体.设置窗体菱角(Me, 3))
    End Sub

    Private Sub 密码设置窗口_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    Dim 原名称, 原密码 As String
    Private Sub 密码设置窗口_Load(sender As Object, e As EventArgs) Handles Me.Load
        原名称 = 读取用户名()
        原密码 = 读取密码()
        If 原名称 = "" And 原密码 = "" Then
            框架1.Enabled = False
        End If
        Me.BackgroundImage = Bitmap.FromFile(IO.Path.Combine(Application.StartupPath, "背景", 读INI("系统配置", "窗口皮肤", "", 配置文件路径)))
    End Sub

    Private Sub 确定按钮_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 确定按钮.Click
        ' Each check clears only its own failing box and exits, so any earlier correct entries
        ' stay filled in.
        If 原用户名框.Text <> 原名称 Then
            原用户名框.Text = ""
            原用户名框.Focus()
            弹出消息("原用户名输入错误，请重新输入！")
            Exit Sub
        End If
        If 原始密码框.Text <> 原密码 Then
            原始密码框.Text = ""
            原始密码框.Focus()
            弹出消息("原始密码输入错误，请重新输入！")
            Exit Sub
        End If
        ' Both new fields must be non-empty before the confirmation box is compared with the new
        ' password.
        If 新用户名框.Text <> "" And 新密码框.Text <> "" Then
            If 再次输入框.Text <> 新密码框.Text Then
                再次输入框.Text = ""
                再次输入框.Focus()
                弹出消息("两次输入的密码不一样，请检查！")
                Exit Sub
            End If
            '修改成功
            写入用户名(新用户名框.Text)
            写入密码(新密码框.Text)
            原用户名框.Text = ""
            原始密码框.Text = ""
            新用户名框.Text = ""
            新密码框.Text = ""
            再次输入框.Text = ""
            原用户名框.Enabled = True
            原始密码框.Enabled = True
            弹出消息("用户名和密码修改成功！")
            ' Closing raises FormClosed, whose handler disposes this form.
            Me.Close()
        Else
            弹出消息("新用户名或密码不能为空！")
        End If
    End Sub


    Private Sub 取消按钮_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 取消按钮.Click
        Me.Close()
    End Sub


    Private Sub 控件获得焦点(sender As Object, e As EventArgs) Handles 取消按钮.MouseEnter, 确定按钮.MouseEnter
        播放焦点声音()
    End Sub


    Private Sub 控件鼠标单击(sender As Object, e As MouseEventArgs) Handles 取消按钮.MouseDown, 确定按钮.MouseDown
        播放按下声音()
    End Sub
End Class
End Namespace
