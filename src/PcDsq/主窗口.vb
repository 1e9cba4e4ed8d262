Namespace PcDsq
Public Class 主窗口
    ''' <summary>
    ''' Runs on each invalidation, so the cut-corner region is recomputed from the form as it is at
    ''' that moment.
    ''' </summary>
    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, VelraTix.窗体.设置窗体菱角(Me, 3))
    End Sub

    Private Sub 主窗口_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        VelraTix.窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub

    Private Sub 主窗口_Load(sender As Object, e As EventArgs) Handles Me.Load
        程序辅助类.设置窗口皮肤(Me)
    End Sub

    ''' <summary>
    ''' Both buttons use VB's default form instances, so clicking again shows the same open form,
    ''' not a new one.
    ''' </summary>
    Private Sub 换皮肤1_Click(sender As Object, e As EventArgs) Handles 换皮肤1.Click
        皮肤设置窗口.Show()
    End Sub

    Private Sub 设置按钮1_Click(sender As Object, e As EventArgs) Handles 设置按钮1.Click
        软件设置窗口.Show()
    End Sub
End Class
End Namespace
