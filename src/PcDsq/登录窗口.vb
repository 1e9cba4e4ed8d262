Imports System.Xml.Serialization

Namespace PcDsq
Public Class 登录窗口
    ''' <summary>
    ''' Count of failed attempts; starts at 0 and is never reset.
    ''' </summary>
    Private 失败次数 As Integer
    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)

        MyBase.OnInvalidated(e)
        ' Rebuilt on every invalidation so the clipped outline of the borderless form follows its
        ' current size.
        程序辅助类.设置区域(Me, VelraTix.窗体.设置窗体菱角(Me, 3))
    End Sub

    Private Sub 登录窗口_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        原用户名框.Text = ""
        原始密码框.Text = ""
    End Sub

    Private Sub 登录窗口_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        PcDsq.程序辅助类.设置窗口皮肤(Me)
    End Sub

    Private Sub 拖动窗体(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        VelraTix.窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub
    ''' 登录系统 
    Private Sub 登录按钮_Click(sender As System.Object, e As System.EventArgs) Handles 登录按钮.Click
        登录系统()
    End Sub

    Private Sub 取消按钮_Click(sender As System.Object, e As System.EventArgs) Handles 取消按钮.Click
        Me.Close()
    End Sub

    Public Function 登录系统() As Integer


        Dim xmName = 程序辅助类.读取用户名()
        Dim xmPass As String
        xmPass = 程序辅助类.读取密码()

        ' Only failed input reaches the checks below. With 失败次数 = 0 the first message offers 3
        ' more chances. After three failures it is 3, so the fourth failure takes the 3 - 失败次数 < 1
        ' branch.
        If 原用户名框.Text = xmName And 原始密码框.Text = xmPass Then
            Me.Close()
            主窗口.Visible = True
        ElseIf 3 - 失败次数 < 1 Then

            程序辅助类.弹出消息(" 4次输入用户名或密码错误,登录失败！")
            原用户名框.Text = ""
            原始密码框.Text = ""
            ' This hides the form instead of closing it, so FormClosed does not clear the boxes,
            ' which is why they are cleared just above. 失败次数 is not incremented here.
            Me.Hide()
        ElseIf 原用户名框.Text <> xmName And 原始密码框.Text <> xmPass Then

            程序辅助类.弹出消息("用户名和密码都是错误的，您还有 " & 3 - 失败次数 & " 次机会重新输入。")
            原用户名框.Text = ""
            原始密码框.Text = ""
            原用户名框.Focus()
            失败次数 = 失败次数 + 1
        ElseIf 原用户名框.Text <> xmName Then
            程序辅助类.弹出消息("用户名错误，您还有 " & 3 - 失败次数 & " 次机会重新输入。")
            原用户名框.Text = ""
            原用户名框.Focus()
            失败次数 = 失败次数 + 1
        ElseIf 原始密码框.Text <> xmPass Then
            程序辅助类.弹出消息("密码错误，您还有 " & 3 - 失败次数 & " 次机会重新输入。")
            原始密码框.Text = ""
            原始密码框.Focus()
            失败次数 = 失败次数 + 1
        End If
        ' On success 失败次数 is returned unchanged.
        Return 失败次数
    End Function


    ''' 屏幕键盘
    Private Sub Lbl3_Click(sender As System.Object, e As System.EventArgs) Handles Lbl3.Click
        Dim osk As New VelraTix.大软键盘
        ' Bound to the inner TextBox handle so keyboard input lands in the password field.
        osk.kjjb = 原始密码框.TextBox.Handle    '键盘绑定控件
        osk.zfcd = 16
        Dim 屏幕坐标 As New RECT
        Dim hwnd As Integer = GetForegroundWindow()
        GetWindowRect(hwnd, 屏幕坐标)
        ' Position is the foreground window's top-left plus the password box's location, shifted
        ' 10 right and 5 down.
        VelraTix.窗体.在文本框附近B(屏幕坐标.Left + 原始密码框.Location.X + 10, 屏幕坐标.Top + 原始密码框.Location.Y + 5, 原始密码框.Width, 原始密码框.Height)
        osk.Show()
    End Sub

    Private Sub 控件获得焦点(sender As Object, e As System.EventArgs) Handles 登录按钮.MouseEnter, 取消按钮.MouseEnter
        PcDsq.程序辅助类.播放焦点声音()
    End Sub
 
    Private Sub 控件鼠标单击(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 取消按钮.MouseDown, 登录按钮.MouseDown
        PcDsq.程序辅助类.播放按下声音()
    End Sub
 

End Class
End Namespace
