' Draws an image over a vertical gradient whose opacity animates with the mouse. Mouse events set
' a state code and choose which one of three 10 ms timers runs. Each tick moves tmpalpha by 20
' toward that timer's target and copies it into alpha, which OnPaint uses as the gradient's top
' opacity. The state code also nudges the image by one pixel. Every invalidation passes the path
' from GetBorder to 程序辅助类.设置区域.
Namespace PcDsq
Public Class 设置按钮

#Region "Fields"

    Dim Bcolor As Color = Color.Transparent   '透明色
    Dim img As Bitmap = My.Resources.Resource1.设置  '图片
    ''' <summary>
    ''' Opacity that OnPaint actually uses; only GetAlpha writes it.
    ''' </summary>
    Dim alpha As Integer = 0
    ''' <summary>
    ''' Animation counter stepped by the tick handlers, kept between 0 and 240.
    ''' </summary>
    Dim tmpalpha As Integer = 0
    ''' <summary>
    ''' 0 outside, 1 over, 2 pressed, 3 released; 1 shifts the image up-left, 2 down-right, 0 and 3
    ''' leave it centered.
    ''' </summary>
    Dim mousestate As Integer = 0
    ''' <summary>
    ''' Size the image is drawn at, independent of the bitmap's own size.
    ''' </summary>
    Dim w As Integer = 13
    Dim h As Integer = 13
    Dim _mini As Boolean = False

#End Region

    Public Sub New()
        InitializeComponent()

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True) '禁止擦除背景.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)  '双缓冲
        Me.SetStyle(ControlStyles.ResizeRedraw, True) '缩放调整
        Me.SetStyle(ControlStyles.UserPaint, True) '控件自绘
        ' Every fade timer ticks each 10 ms, so a full hover fade from 0 to 180 takes ten ticks.
        max_tmrHover.Interval = 10
        max_tmrDown.Interval = 10
        max_tmrLeave.Interval = 10
    End Sub

    '公开属性

    Property 图片宽() As Integer
        Get
            Return w
        End Get
        Set(ByVal value As Integer)
            w = value
            ' Refresh repaints at once, so each property change shows immediately.
            Me.Refresh()
        End Set
    End Property

    Property 图片高() As Integer
        Get
            Return h
        End Get
        Set(ByVal value As Integer)
            h = value
            Me.Refresh()
        End Set
    End Property

    Property 背景图片() As Bitmap
        Get
            Return img
        End Get
        Set(ByVal Value As Bitmap)
            img = Value
            Me.Refresh()
        End Set
    End Property

    '公开属性结束


    Private Function GetBorder() As Drawing2D.GraphicsPath
        Dim g As New Drawing2D.GraphicsPath
        With g
            ' The rectangle runs one pixel outside the client area on every side, so the fill
            ' reaches the edge pixels.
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
        Me.Refresh()

    End Sub

    Private Sub GetAlpha(ByVal al As Integer)
        alpha = al
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)
        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, GetBorder)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        ChkMouseState(1)
        ' Only one timer runs at a time, and entering resumes the fade from wherever tmpalpha
        ' currently is.
        max_tmrHover.Enabled = True
        max_tmrDown.Enabled = False
        max_tmrLeave.Enabled = False
    End Sub

    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        MyBase.OnMouseHover(e)
        ChkMouseState(1)
        If tmpalpha < 240 Or tmpalpha = 240 Then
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
        ChkMouseState(3)
        max_tmrHover.Enabled = False
        ' Release keeps the pressed fade climbing toward 240 rather than dropping back to the
        ' hover level.
        max_tmrDown.Enabled = True
        max_tmrLeave.Enabled = False
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        ChkMouseState(0)
        max_tmrHover.Enabled = False
        max_tmrDown.Enabled = False
        max_tmrLeave.Enabled = True
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim mrec As Rectangle = Me.ClientRectangle
        ' Position is centered from the bitmap's own size while the size comes from w and h; Width
        ' 20 with a 13-pixel image gives x = CInt(3.5) = 4.
        Dim drec As New Rectangle(CInt((Me.Width - img.Width) / 2), _
                                  CInt((Me.Height - img.Height) / 2), w, h)

        ' Drawing goes to an off-screen bitmap that is copied in one step, after which each GDI
        ' object is disposed.
        Dim b As New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(b)
        ' Angle 90 runs the gradient top to bottom, from the alpha-tinted blue to transparent.
        Dim brsh As New Drawing2D.LinearGradientBrush(mrec, _
    Color.FromArgb(alpha, 38, 155, 193), _
    Color.Transparent, 90.0F)

        If mousestate = 2 Then
            drec.Offset(1, 1)
        End If

        If mousestate = 1 Then

            drec.Offset(-1, -1)

        End If

        Dim 边框 As Drawing2D.GraphicsPath = GetBorder()
        With g
            .FillPath(brsh, 边框)
            .DrawImage(img, drec)
        End With

        e.Graphics.DrawImage(b, 0, 0)
        边框.Dispose()
        brsh.Dispose()
        g.Dispose()
        b.Dispose()

    End Sub

    Private Sub max_tmrHover_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles max_tmrHover.Tick

        ' From 0 the values go 20, 40 … 180; the next tick sees 180 above 160, stops the timer and
        ' pins 180.
        If tmpalpha < 160 Or tmpalpha = 160 Then
            tmpalpha = tmpalpha + 20
        Else
            max_tmrHover.Enabled = False
            tmpalpha = 180
        End If

        GetAlpha(tmpalpha)

    End Sub

    Private Sub max_tmrDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles max_tmrDown.Tick

        ' Same stepping with a ceiling of 240: 220 becomes 240, then the following tick stops the
        ' timer.
        If tmpalpha < 220 Or tmpalpha = 220 Then
            tmpalpha = tmpalpha + 20
        Else
            max_tmrDown.Enabled = False
            tmpalpha = 240
        End If

        GetAlpha(tmpalpha)

    End Sub

    Private Sub max_tmrLeave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles max_tmrLeave.Tick

        ' Fades down by 20 per tick; once below 20 the timer stops and the value is clamped to 0.
        If tmpalpha > 20 Or tmpalpha = 20 Then
            tmpalpha = tmpalpha - 20
        Else
            max_tmrLeave.Enabled = False
            tmpalpha = 0
        End If

        GetAlpha(tmpalpha)

    End Sub

End Class
End Namespace
