' Draws an image button with a blue tint that fades in on hover, deepens on press and fades out on
' leave, using the same three-timer, 20-per-tick alpha animation as 关闭按钮. Unlike that button, the
' image and the size it is drawn at can be set through properties, and the outline is a plain
' rectangle. A release keeps the strongest tint in place. Each invalidation passes the outline
' from GetBorder to 程序辅助类.设置区域, and OnPaint fills it with the tint before drawing the image.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Text

Namespace PcDsq
Public Class 换皮肤
    Private Bcolor As Color = Color.Transparent
    ''' <summary>
    ''' Defaults to the 换肤 resource and can be replaced through 背景图片.
    ''' </summary>
    Private img As Bitmap = My.Resources.Resource1.换肤
    Dim alpha As Integer = 0
    ''' <summary>
    ''' alpha is what OnPaint draws with; tmpalpha is the running animation value, moved in steps of
    ''' 20 within 0 to 240.
    ''' </summary>
    Dim tmpalpha As Integer = 0
    ''' <summary>
    ''' The states are 0 away, 1 over (icon moved up-left), 2 pressed (moved down-right) and 3
    ''' released (centered).
    ''' </summary>
    Private mousestate As Integer = 0
    ''' <summary>
    ''' Sets the size the image is drawn at, not the bitmap's own size; 图片宽 and 图片高 change these
    ''' values.
    ''' </summary>
    Dim w As Integer = 16
    Dim h As Integer = 12
    Dim _mini As Boolean = False
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()


        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        ' User painting with double buffering keeps all drawing in OnPaint, and repaint-on-resize
        ' recomputes the outline and centering at each size.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

        max_tmrHover.Interval = 10
        max_tmrDown.Interval = 10
        max_tmrLeave.Interval = 10
    End Sub
    ''' <summary>
    ''' Each setter repaints immediately, so a change shows without a separate Invalidate.
    ''' </summary>
    Public Property 图片宽 As Integer
        Set(value As Integer)
            w = value
            Refresh()
        End Set
        Get
            Return w
        End Get
    End Property
    Public Property 图片高 As Integer
        Set(value As Integer)
            h = value
            Refresh()
        End Set
        Get
            Return h
        End Get
    End Property
    Public Property 背景图片 As Bitmap
        Set(value As Bitmap)
            img = value
            Refresh()
        End Set
        Get
            Return img
        End Get
    End Property
    Private Function GetBorder() As GraphicsPath
        Dim g As New GraphicsPath
        With g
            ' The rectangle lies one pixel outside each edge, so unlike the close button no corner
            ' is cut.
            .AddLine(-1, -1, Me.Width, -1)
            .AddLine(Me.Width, -1, Me.Width, Me.Height)
            .AddLine(Me.Width, Me.Height, -1, Me.Height)
            .AddLine(-1, Me.Height, -1, -1)
            .CloseFigure()
        End With
        Return g
    End Function

    Private Sub ChkMouseState(ByVal n As Integer)
        mousestate = n
        Refresh()

    End Sub
    Private Sub GetAlpha(ByVal al As Integer)
        alpha = al
        Refresh()
    End Sub
    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, GetBorder())
    End Sub
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        ChkMouseState(1)
        max_tmrHover.Enabled = True
        max_tmrDown.Enabled = False
        max_tmrLeave.Enabled = False
    End Sub
    Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
        MyBase.OnMouseHover(e)
        ChkMouseState(1)
        ' tmpalpha never exceeds 240, so this always restarts the hover timer; a value above 160
        ' is set to 180 on its next tick.
        If (tmpalpha < 240) Or (tmpalpha = 240) Then
            max_tmrHover.Enabled = True
            max_tmrDown.Enabled = False
            max_tmrLeave.Enabled = False
        End If
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        ChkMouseState(2)
        max_tmrHover.Enabled = False
        max_tmrDown.Enabled = True
        max_tmrLeave.Enabled = False

    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' A release restarts the press timer, which at 240 stops again and keeps the full tint
        ' until the mouse leaves. State 3 matches neither offset branch, so the icon returns to
        ' center.
        ChkMouseState(3)
        max_tmrHover.Enabled = False
        max_tmrDown.Enabled = True
        max_tmrLeave.Enabled = False


    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        ChkMouseState(0)
        max_tmrHover.Enabled = False
        max_tmrDown.Enabled = False
        max_tmrLeave.Enabled = True

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim b As Rectangle = Me.ClientRectangle
        ' Centering uses the bitmap's own width and height, but the drawn box is w by h; Width 24
        ' with a 16 px image gives x = 4, and at the default w the image spans 4 to 20.
        Dim r As New Rectangle((Me.Width - img.Width) / 2, (Me.Height - img.Height) / 2, w, h)
        Dim img1 As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim g1 As Graphics = Graphics.FromImage(img1)

        ' The tint fades vertically from blue at the current alpha at the top to transparent at
        ' the bottom.
        Dim tmpBrush As New LinearGradientBrush(b, Color.FromArgb(alpha, 38, 155, 193), Color.Transparent, 90.0F)

        If mousestate = 2 Then
            r.Offset(1, 1)
        End If
        If mousestate = 1 Then
            r.Offset(-1, -1)
        End If
        Dim 边框 As GraphicsPath = GetBorder()
        With g1
            .FillPath(tmpBrush, 边框)
            .DrawImage(img, r)
        End With

        e.Graphics.DrawImage(img1, 0, 0)
        边框.Dispose()
        tmpBrush.Dispose()
        g1.Dispose()
        img1.Dispose()
    End Sub

    Private Sub max_tmrHover_Tick(sender As Object, e As EventArgs) Handles max_tmrHover.Tick
        ' From 0 the value climbs to 180, and the tick that finds it above 160 stops the timer at
        ' 180.
        If (tmpalpha < 160) Or (tmpalpha = 160) Then
            tmpalpha += 20
        Else
            max_tmrHover.Enabled = False
            tmpalpha = 180
        End If
        GetAlpha(tmpalpha)
    End Sub


    Private Sub max_tmrDown_Tick(sender As Object, e As EventArgs) Handles max_tmrDown.Tick
        ' Climbs to 240 and stops; a tick that starts at 240 only stops the timer, which is why a
        ' release leaves the value unchanged.
        If (tmpalpha < 220) Or (tmpalpha = 220) Then
            tmpalpha += 20
        Else
            max_tmrDown.Enabled = False
            tmpalpha = 240
        End If
        GetAlpha(tmpalpha)

    End Sub

    Private Sub max_tmrLeave_Tick(sender As Object, e As EventArgs) Handles max_tmrLeave.Tick

        ' Falls by 20 per tick until a tick finds it below 20, then stops at 0.
        If (tmpalpha > 20) Or (tmpalpha = 20) Then
            tmpalpha -= 20
        Else
            max_tmrLeave.Enabled = False
            tmpalpha = 0
        End If
        GetAlpha(tmpalpha)

    End Sub

End Class
End Namespace
