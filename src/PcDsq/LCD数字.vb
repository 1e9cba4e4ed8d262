' Each Timer1 tick rewrites Label1 with the date, the 星期() text and the 24-hour time.
Namespace PcDsq
Public Class LCD数字

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Label1.Text = Now.ToString("yyyy年M月d日 ") & VelraTix.系统.星期() & Now.ToString(" HH:mm:ss")
    End Sub
End Class
End Namespace
