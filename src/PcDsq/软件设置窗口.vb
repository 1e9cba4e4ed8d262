Namespace PcDsq
Public Class 软件设置窗口
    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, VelraTix.窗体.设置窗体菱角(Me, 3))
    End Sub

    Private Sub 软件设置窗口_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        VelraTix.窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub

    ''' <summary>
    ''' A missing file, section or key makes 读INI give "", which 解密 turns into "", so the box starts
    ''' empty.
    ''' </summary>
    Private Sub 软件设置窗口_Load(sender As Object, e As EventArgs) Handles Me.Load
        程序辅助类.设置窗口皮肤(Me)
        ' Deciphered with the same 888 that 修改命令窗口 stores it with.
        运行命令文本框.Text = VelraTix.密法.解密(读INI("系统配置", "程序运行命令", "", 配置文件路径), 888)
    End Sub

    ''' <summary>
    ''' 修改命令窗口 and 密码设置窗口 are default instances, so repeated clicks show the same form.
    ''' </summary>
    Private Sub 修改命令按钮_Click(sender As Object, e As EventArgs) Handles 修改命令按钮.Click
        修改命令窗口.Show()
    End Sub

    Private Sub 密码设置按钮_Click(sender As Object, e As EventArgs) Handles 密码设置按钮.Click
        密码设置窗口.Show()
    End Sub
End Class
End Namespace
