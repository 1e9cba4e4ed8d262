' Paints a scalable analogue clock on the control's own surface, redrawn once a second when Timer1
' calls Invalidate. Each paint sizes the dial from the shorter client side and moves the origin to
' the centre. It fills the face, rotates through 60 ticks and 12 numbered hour marks, then draws
' the hour, minute and second hands from the current time with sine and cosine. The public colour
' properties only store values in the m_ fields the paint reads, so a change shows on the next
' repaint.
Imports System.Math
Namespace VelraTix
Public Class B型时钟
    Dim 画布 As Graphics
    ''' <summary>
    ''' Refreshed from ClientSize on every paint.
    ''' </summary>
    Dim 表盘宽, 表盘高 As Single
    Dim 背景颜色 As Color = Color.AliceBlue
    Dim 内圆颜色 As Color = Color.Gray
    Dim 刻度颜色 As Color = Color.Gray

    Dim 秒针颜色 As Color = Color.Red
    Dim 分针颜色 As Color = Color.Blue
    Dim 时针颜色 As Color = Color.Green

    Dim 半径 As Single

    ''' <summary>
    ''' Backing fields read by the paint handler on every redraw.
    ''' </summary>
    Private m_hourcolor As Color = Color.Red
    Private m_minutecolor As Color = Color.Green
    Private m_secondcolor As Color = Color.Blue
    Private m_BigScalecolor As Color = Color.DarkGreen
    Private m_LitterScalecolor As Color = Color.Green
    Private m_textcolor As Color = Color.White
    Private m_BigBackcolor As Color = Color.Black
    Private m_LitterBackcolor As Color = Color.Green

    ''' <summary>
    ''' Invalidate only queues a repaint; the double-buffered Paint handler does the drawing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Invalidate()
    End Sub



    Private Sub B型时钟_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Private Sub B型时钟_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        表盘宽 = Me.ClientSize.Width
        表盘高 = Me.ClientSize.Height
        ' The radius is the shorter side less 8 px, leaving a 4 px margin: 300×200 gives (200 −
        ' 8)/2 = 96.
        If 表盘宽 > 表盘高 Then
            半径 = (表盘高 - 8) / 2
        Else
            半径 = (表盘宽 - 8) / 2
        End If

        '设置画布
        画布 = e.Graphics
        画布.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        画布.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        画布.TranslateTransform(CSng(Me.Width / 2.0), CSng(Me.Height / 2.0))
        ' One brush serves the face, ticks, marks, text and hub by changing its Color, and it is
        ' disposed at the end.
        Dim 刷 As New SolidBrush(Me.m_BigBackcolor)
        画布.FillEllipse(刷, -半径, -半径, 半径 * 2, 半径 * 2)
        '内圆
        Dim penk As New Pen(Me.m_LitterBackcolor, 2)
        画布.DrawEllipse(penk, -半径, -半径, 半径 * 2, 半径 * 2)
        penk.Dispose()

        '小刻度
        刷.Color = Me.m_LitterScalecolor
        ' Each pass draws a 4×10 tick from the rim inward at the top, then turns 6°; 60 turns make
        ' 360°, so the frame is unchanged for the hour marks.
        For K As Integer = 0 To 59
            画布.FillRectangle(刷, -2, -半径, 4, 10)
            画布.RotateTransform(360 / 60)

        Next

        '写数字
        Dim Alb_num As Integer = 12
        Dim al_num As String
        Dim box As Rectangle
        Dim point As PointF
        Dim 字族 As New FontFamily("Times New Roman")
        Dim 字 As New Font(字族, 14, FontStyle.Bold, GraphicsUnit.Pixel)
        ' Starts with 12 at the top and turns −30° after each label, so 11, 10 and the rest land
        ' counter-clockwise; twelve turns total −360°, restoring the frame before the hands are
        ' drawn.
        Do While Alb_num >= 1

            al_num = Alb_num.ToString()
            ' The hour mark sits on the rim at −半径, as the small ticks do: −146 for 300 px.
            box = New Rectangle(-3, CInt(-半径), 6, 20)
            刷.Color = Me.m_BigScalecolor
            画布.FillRectangle(刷, box)
            ' Moves the label left 6 px per digit to roughly centre it, and 26 px inside the rim
            ' below the 20 px mark; labels turn with the face.
            point.X = al_num.Length * -6
            point.Y = -半径 + 26
            刷.Color = Me.m_textcolor
            画布.DrawString(al_num, 字, 刷, point)
            画布.RotateTransform(-30)
            Alb_num += -1
        Loop
        字.Dispose()
        字族.Dispose()


        ' The hands start at (Width/1000, Height/1000) in the centred frame, under 1 px from the
        ' centre for sizes below 1000.
        Dim 中心X, 长度X, 长度Y As Single
        ' Angles are radians measured clockwise from three o'clock, shifted a quarter turn so zero
        ' time points up. Second 0 gives −π/2, and 15:00:00 gives an hour angle of (15 − 15)/6·π =
        ' 0, three o'clock. The hour is not wrapped to 12, which only adds whole turns; minute and
        ' hour include seconds, so they move smoothly.
        Dim 秒角度, 分角度, 时角度, 秒偏角度 As Single
        ' 迹 values are unit directions used for each hand's tail; 头 values are tip points at the
        ' hand's length.
        Dim 时指针迹X, 时指针迹Y, 分指针迹X, 分指针迹Y, 秒指针迹X, 秒指针迹Y, 秒偏迹X, 秒偏迹Y As Single
        Dim 时指针头X, 时指针头Y, 分指针头X, 分指针头Y, 秒指针头X, 秒指针头Y, 秒偏头X, 秒偏头Y As Single
        Dim Second, Minute, Hour As Integer
        ' Hands are 0.9, 0.7 and 0.5 of the radius.
        Dim 秒长, 分长, 时长 As Single

        中心X = 表盘宽 / 2
        长度X = Me.Width() / 1000
        长度Y = Me.Height() / 1000

        Second = DateTime.Now.Second
        Minute = DateTime.Now.Minute
        Hour = DateTime.Now.Hour

        秒长 = 半径 * 0.9
        分长 = 半径 * 0.7
        时长 = 半径 * 0.5

        秒角度 = (Second - 15) / 30 * PI
        分角度 = (Minute + Second / 60 - 15) / 30 * PI
        时角度 = (Hour + Minute / 60 + Second / 3600 - 15) / 6 * PI

        秒偏角度 = 秒角度 - 2 / 180 * PI
        秒指针迹X = Cos(秒角度)
        秒指针迹Y = Sin(秒角度)
        分指针迹X = Cos(分角度)
        分指针迹Y = Sin(分角度)
        时指针迹X = Cos(时角度)
        时指针迹Y = Sin(时角度)
        秒偏迹X = Cos(秒偏角度)
        秒偏迹Y = Sin(秒偏角度)

        秒指针头X = 长度X + 秒长 * Cos(秒角度)
        秒指针头Y = 长度Y + 秒长 * Sin(秒角度)
        分指针头X = 长度X + 分长 * Cos(分角度)
        分指针头Y = 长度Y + 分长 * Sin(分角度)
        时指针头X = 长度X + 时长 * Cos(时角度)
        时指针头Y = 长度Y + 时长 * Sin(时角度)
        秒偏头X = 长度X + 秒长 * Cos(秒偏角度)
        秒偏头Y = 长度Y + 秒长 * Sin(秒偏角度)
        ' Pen widths scale with hand length: radius 96 gives 48 × 0.17 ≈ 8.2 px (hour), 67.2 ×
        ' 0.08 ≈ 5.4 (minute) and 86.4 × 0.025 ≈ 2.2 (second). Lines start 12, 14 or 16 px behind
        ' the origin, and the hub, 0.1 × radius across, is drawn last over them.
        Dim 时指针, 分指针, 秒指针 As Drawing.Pen '时针 分针 秒针笔

        时指针 = New Pen(Me.m_hourcolor, 时长 * 0.17)
        分指针 = New Pen(Me.m_minutecolor, 分长 * 0.08)
        秒指针 = New Pen(Me.m_secondcolor, 秒长 * 0.025)
        '画笔
        画布.DrawLine(时指针, 长度X - 12 * 时指针迹X, 长度Y - 12 * 时指针迹Y, 时指针头X, 时指针头Y)  '画时针
        画布.DrawLine(分指针, 长度X - 14 * 分指针迹X, 长度Y - 14 * 分指针迹Y, 分指针头X, 分指针头Y)  '画分针
        画布.DrawLine(秒指针, 长度X - 16 * 秒指针迹X, 长度Y - 16 * 秒指针迹Y, 秒指针头X, 秒指针头Y)   '画秒针
        刷.Color = Me.m_secondcolor
        画布.FillEllipse(刷, 长度X - CInt(半径 * 0.05), 长度Y - CInt(半径 * 0.05), CInt(半径 * 0.1), CInt(半径 * 0.1))
        刷.Dispose()
        时指针.Dispose()
        分指针.Dispose()
        秒指针.Dispose()

    End Sub

    ''' <summary>
    ''' These setters only store the colour and do not invalidate, so the timer's next paint, within
    ''' a second, picks it up.
    ''' </summary>
    Public Property Hourcolor() As Color
        Get
            Return m_hourcolor
        End Get
        Set(ByVal pHourcolor As Color)
            m_hourcolor = pHourcolor
        End Set
    End Property
    Public Property Minutecolor() As Color
        Get
            Return m_minutecolor
        End Get
        Set(ByVal pMinuteColor As Color)
            m_minutecolor = pMinuteColor
        End Set
    End Property
    Public Property Secondcolor() As Color
        Get
            Return m_secondcolor
        End Get
        Set(ByVal pSecondColor As Color)
            m_secondcolor = pSecondColor
        End Set
    End Property
    Public Property bigScalecolor() As Color
        Get
            Return m_BigScalecolor
        End Get
        Set(ByVal pbigScalecolor As Color)
            m_BigScalecolor = pbigScalecolor
        End Set
    End Property
    Public Property litterScalecolor() As Color
        Get
            Return m_LitterScalecolor
        End Get
        Set(ByVal plitterScalecolor As Color)
            m_LitterScalecolor = plitterScalecolor
        End Set
    End Property
    Public Property Textcolor() As Color
        Get
            Return m_textcolor
        End Get
        Set(ByVal pTxtcolor As Color)
            m_textcolor = pTxtcolor
        End Set
    End Property
    Public Property bigBackcolor() As Color
        Get
            Return m_BigBackcolor
        End Get
        Set(ByVal pbigBackcolor As Color)
            m_BigBackcolor = pbigBackcolor
        End Set
    End Property
    Public Property litterBackcolor() As Color
        Get
            Return m_LitterBackcolor
        End Get
        Set(ByVal plitterBackcolor As Color)
            m_LitterBackcolor = plitterBackcolor
        End Set
    End Property



    ''' <summary>
    ''' UserPaint with AllPaintingInWmPaint and OptimizedDoubleBuffer has the Paint handler draw
    ''' everything into an off-screen buffer.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True) '减少闪烁
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True) '双缓冲
        ' ResizeRedraw repaints the whole dial on resize, so the radius follows the new size.
        Me.SetStyle(ControlStyles.ResizeRedraw, True) '重绘
        Me.SetStyle(ControlStyles.Selectable, True)  '可选
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        ' Enabling the timer here starts the once-a-second Invalidate loop as soon as the control
        ' is created.
        Timer1.Interval = 1000
        Timer1.Enabled = True

    End Sub
End Class
End Namespace
