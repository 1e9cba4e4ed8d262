' Lets the user change the program's run command. Confirming creates a shortcut named after the
' typed text in the system directory, pointing at this executable. It then deletes the shortcut
' for the previously stored command, saves the new name to the config file, and copies it into
' 软件设置窗口's text box. The form also loads its background skin from the config, reshapes its region
' whenever it is invalidated, and can be dragged from any point.
Namespace PcDsq
Public Class 修改命令窗口
    Dim KeyAscii As Integer
    Private Sub 修改命令窗口_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        VelraTix.窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub

    Protected Overrides Sub OnInvalidated(e As System.Windows.Forms.InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, VelraTix.窗体.设置窗体菱角(Me, 3))
    End Sub

    Private Sub 修改命令窗口_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub 修改命令窗口_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only when the version string is "5.1" does the box get example text and focus; for every
        ' other version this branch does nothing.
        If VelraTix.系统.版本() <> "5.1" Then

        Else
            新命令文本框.Focus()
            新命令文本框.Text = "例如：" & "RunPCSC"
            新命令文本框.Focus()
        End If
        BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "背景", VelraTix.程序.读INI("系统配置", "窗口皮肤", "", 配置文件路径)))
    End Sub

    Private Sub 确定按钮_Click(sender As Object, e As EventArgs) Handles 确定按钮.Click
        ' SysNative lets a 32-bit process on 64-bit Windows reach the real system32 instead of the
        ' redirected folder.
        If VelraTix.系统.位数() = 32 Then
            xtlj = "C:\Windows\system32\"
        Else
            xtlj = "C:\Windows\SysNative\"
        End If

        Dim 原命令, newcmd As String
        原命令 = VelraTix.密法.解密(VelraTix.程序.读INI("系统配置", "程序运行命令", "", 配置文件路径), 888)
        newcmd = 新命令文本框.Text

        If newcmd = "" Then
            程序辅助类.弹出消息("请输入一个运行命令！" & vbCrLf &
                     "如：RunPCSC（但不要输入.exe这样的后缀）。")
            Exit Sub
        End If

        Try
            ' The old shortcut goes only once the new one is made, and not when both have one name.
            VelraTix.程序.指定目录快捷方式(newcmd, xtlj, Application.ExecutablePath)
            ' LCase makes the comparison ignore case, so "RunPCSC" and "runpcsc" count as one
            ' name.
            If System.IO.File.Exists(xtlj & 原命令 & ".lnk") = True And LCase(原命令) <> LCase(newcmd) Then
                System.IO.File.Delete(xtlj & 原命令 & ".lnk")
            End If
            VelraTix.程序.写INI("系统配置", "程序运行命令", VelraTix.密法.加密(新命令文本框.Text, 888), 配置文件路径)
            软件设置窗口.运行命令文本框.Text = newcmd
            新命令文本框.Text = ""
            Close()
            程序辅助类.弹出消息("程序运行命令修改成功！")
        Catch ex As Exception
            程序辅助类.弹出消息("程序运行命令修改失败！" & ex.Message)
        End Try

    End Sub

    Private Sub 取消按钮_Click(sender As Object, e As EventArgs) Handles 取消按钮.Click
        Close()
    End Sub

    Private Sub 新命令文本框_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles 新命令文本框.TextBox.KeyPress
        KeyAscii = Asc(e.KeyChar)
        ' Only A–Z, a–z and backspace (8) get through, so '.' (46) or '1' (49) are swallowed and a
        ' ".exe" suffix cannot be typed.
        If (KeyAscii < 65 Or (KeyAscii > 90 And KeyAscii < 97) _
            Or KeyAscii > 122) And KeyAscii <> 8 Then e.Handled = True
    End Sub

    Private Sub 控件获得焦点(sender As Object, e As EventArgs) Handles 确定按钮.MouseEnter, 取消按钮.MouseEnter
        程序辅助类.播放焦点声音()
    End Sub

    Private Sub 控件鼠标单击(sender As Object, e As MouseEventArgs) Handles 确定按钮.MouseDown, 取消按钮.MouseDown
        程序辅助类.播放按下声音()
    End Sub
End Class
End Namespace
