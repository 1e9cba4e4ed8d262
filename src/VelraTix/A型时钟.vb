' Draws an analogue clock inside PictureBox1 and redraws it about once a second. Each timer tick
' forces an immediate repaint. Each paint fills the hour and minute hands as kite-shaped polygons
' in DrawHands, then lays 60 dots round the rim in DrawFaceMeasure, and last draws the second hand
' by rotating the paint Graphics. Every dial position goes through clockDrawX and clockDrawY,
' which map a value on a 0–60 scale to an offset from the box centre. Sizes follow
' PictureBox1.Width, and the centre is at half its width and height.
Namespace VelraTix
Public Class A型时钟
    ''' <summary>
    ''' Set from e.Graphics at the start of each paint, so it is only usable while that Paint event
    ''' runs.
    ''' </summary>
    Dim 画布 As Graphics
    Dim isChanged As Boolean = False
    Dim NumericUpDownHour

    Public Sub New()
        InitializeComponent()
    End Sub

    '绘画方法
    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        '设置画布
        画布 = e.Graphics
        画布.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias
        画布.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality

        ' With isChanged False the hands come from the system clock; when it is True the flag is
        ' cleared and that paint shows no hour or minute hand.
        If isChanged Then
            isChanged = False
        Else
            DrawHands(PictureBox1, DateTime.Now.Hour, DateTime.Now.Minute, DateTime.Now.Second, e)
        End If

        ' Tick dots use plain box coordinates, so they must be drawn before the second hand below
        ' moves the origin to the centre and turns the axes 6° per second (15 s gives 90°,
        ' pointing right); that line runs from 10 px behind the centre to 0.9 of the half width.
        DrawFaceMeasure(PictureBox1, 4, e)

        '画秒针
        Dim secPen As New Pen(Color.Black, 2)
        画布.TranslateTransform(CSng(PictureBox1.Width / 2.0), CSng(PictureBox1.Height / 2.0))
        画布.RotateTransform(6 * DateTime.Now.Second)
        画布.DrawLine(secPen, 0, 10, 0, -1 * CSng((PictureBox1.Width / 2.0) * 0.9))
        画布.FillEllipse(Brushes.Black, -3, -3, 6, 6)
        secPen.Dispose()
    End Sub

    '画指针
    Private Sub DrawHands(ByVal pictureBox As PictureBox, _
                          ByVal 时数 As Integer, _
                          ByVal 分数 As Integer, _
                          ByVal 秒数 As Integer, _
                          ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim taV As Integer
        Dim tbV As Integer
        Dim thV As Integer
        Dim tmV As Integer
        Dim toV As Integer
        Dim twV As Integer
        Dim txV As Integer
        Dim tyV As Integer

        Dim tAlenth As Integer = CInt(pictureBox.Width / 2)
        Dim tAheight As Integer = CInt(pictureBox.Height / 2)


        Dim tArodius As Integer = CInt((pictureBox.Width / 2) * 0.9)
        ' The hour hand is 0.5 and the minute hand 0.8 of the half width, so a 200 px wide box
        ' gives 50 and 80 px.
        Dim taremX As Integer = CInt((pictureBox.Width / 2) * 0.8)
        Dim taremY As Integer = CInt((pictureBox.Width / 2) * 0.5)
        Dim BrushRed As New SolidBrush(Color.Red)
        Dim BrushGray As SolidBrush


        Dim taturn1((3)) As Point 'x,y,顶点1，顶点2,顶点3,顶点4
        Dim taturn2((3)) As Point 'x,y,顶点1，顶点2,顶点3,顶点4

        Dim taret As Integer
        Dim tarnd As Integer = 0
        Dim secrnd As Integer = 0
        Dim svex As Integer
        Dim svey As Integer


        'Red下   
        taret = CInt(((时数 Mod 12) + (分数 / 60)) * 5)
        ' taret puts the hour on the 0–60 scale, 5 per hour plus the minute fraction: 3:30 gives
        ' (3 + 0.5) × 5 = 17.5, which CInt rounds to 18. The tip is at taret, the tail 30 steps
        ' round (opposite) at 0.2 of the length, and one side 15 steps ahead at 0.1.
        txV = tAlenth + clockDrawX(taret, taremY)
        tyV = tAheight + clockDrawY(taret, taremY)
        twV = tAlenth + clockDrawX((taret + 30) Mod 60, CInt(taremY * 0.2))
        toV = tAheight + clockDrawY((taret + 30) Mod 60, CInt(taremY * 0.2))
        thV = tAlenth + clockDrawX((taret + 15) Mod 60, CInt(taremY * 0.1))
        taV = tAheight + clockDrawY((taret + 15) Mod 60, CInt(taremY * 0.1))

        secrnd = 0
        ' secrnd is taret − 15 wrapped into range, the side 90° behind the tip: taret 5 gives 60 +
        ' 5 − 15 = 50.
        If taret >= 15 Then
            secrnd = taret - 15
        Else
            secrnd = 60 + taret - 15
        End If

        tbV = tAlenth + clockDrawX(secrnd, CInt(taremY * 0.1))
        tmV = tAheight + clockDrawY(secrnd, CInt(taremY * 0.1))

        ' Corners run tip, ahead side, tail, behind side, so FillPolygon traces a kite instead of
        ' a crossed shape; the array order matters, not the order the slots are filled.
        taturn1(0).X = txV
        taturn1(0).Y = tyV

        taturn1(2).X = twV
        taturn1(2).Y = toV

        taturn1(3).X = tbV
        taturn1(3).Y = tmV

        taturn1(1).X = thV
        taturn1(1).Y = taV

        e.Graphics.FillPolygon(BrushRed, taturn1)

        BrushGray = New SolidBrush(Color.DarkGreen)


        ' The minute hand is built the same way straight from 分数, which is already on the 0–60
        ' scale. It is longer (taremX) and narrower (sides at 0.05), and it ignores 秒数, so it
        ' steps once a minute.
        svex = tAlenth + clockDrawX(分数, taremX)
        svey = tAheight + clockDrawY(分数, taremX)
        twV = tAlenth + clockDrawX((分数 + 30) Mod 60, CInt(taremX * 0.2))
        toV = tAheight + clockDrawY((分数 + 30) Mod 60, CInt(taremX * 0.2))
        thV = tAlenth + clockDrawX((分数 + 15) Mod 60, CInt(taremX * 0.05))
        taV = tAheight + clockDrawY((分数 + 15) Mod 60, CInt(taremX * 0.05))



        tarnd = 0
        ' Same wrap as secrnd: 分数 10 gives 55.
        If 分数 >= 15 Then
            tarnd = 分数 - 15
        Else
            tarnd = 60 + 分数 - 15
        End If

        txV = tAlenth + clockDrawX(tarnd, CInt(taremX * 0.05))
        tyV = tAheight + clockDrawY(tarnd, CInt(taremX * 0.05))

        taturn2(0).X = svex
        taturn2(0).Y = svey

        taturn2(2).X = twV
        taturn2(2).Y = toV

        taturn2(3).X = txV
        taturn2(3).Y = tyV

        taturn2(1).X = thV
        taturn2(1).Y = taV


        e.Graphics.FillPolygon(BrushGray, taturn2)
        BrushRed.Dispose()
        BrushGray.Dispose()
    End Sub

    '画刻度
    Private Sub DrawFaceMeasure(ByVal pictureBox As PictureBox, _
                                ByVal dotRadius As Integer, _
                                ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim mTemp As Integer = 0
        Dim alen As Integer
        Dim ah As Integer
        Dim tarradius As Integer
        Dim atx As Integer
        Dim aty As Integer


        Dim powder1 As New SolidBrush(Color.DarkGreen)
        Dim powder2 As New SolidBrush(Color.PaleGreen)

        alen = CInt(pictureBox.Width / 2)
        ah = CInt(pictureBox.Height / 2)
        ' Dots sit at 0.96 of the half width; positions divisible by 5 (the hours) get a full
        ' dotRadius circle, the rest two-thirds of it.
        tarradius = CInt(pictureBox.Width / 2 * 0.96)


        While mTemp < 60
            atx = alen + clockDrawX(mTemp, tarradius)
            aty = ah + clockDrawY(mTemp, tarradius)

            If ((mTemp Mod 5) = 0) Then
                ' Centred on the rim point: with dotRadius 4 an hour dot is 4 px wide, offset by
                ' 2. A minute dot is offset by CInt(1.33) = 1 and sized CInt(2.67) = 3.
                Dim rect As New Rectangle(CInt(atx - dotRadius / 2), CInt(aty - dotRadius / 2), dotRadius, dotRadius)
                e.Graphics.FillEllipse(powder1, rect)
            Else
                Dim rect As New Rectangle(CInt(atx - dotRadius / 3), CInt(aty - dotRadius / 3), CInt(dotRadius / 3 * 2), CInt(dotRadius / 3 * 2))
                e.Graphics.FillEllipse(powder2, rect)
            End If
            mTemp += 1
        End While
        powder1.Dispose()
        powder2.Dispose()

    End Sub


    ''' <summary>
    ''' 2π·m/60 turns a dial position into radians, and subtracting π/2 puts 0 at twelve o'clock: m
    ''' 15 with radius 100 gives 100 (right), and m 0 gives 0.
    ''' </summary>
    Private Function clockDrawX(ByVal minuteVal As Integer, ByVal radius As Integer)
        Dim ele As Double
        ele = 6.2831853 * minuteVal / 60 - 1.570796325
        Return CInt(radius * Math.Cos(ele))
    End Function

    ''' <summary>
    ''' Same angle as clockDrawX; screen Y grows downward, so m 0 gives −radius (up) and m 30 gives
    ''' +radius.
    ''' </summary>
    Private Function clockDrawY(ByVal minuteVal As Integer, ByVal radius As Integer)
        Dim pi As Double = 3.14159265
        Dim ele As Double
        ele = pi * 2 * minuteVal / 60 - (pi / 2)
        Return CInt(radius * Math.Sin(ele))
    End Function

    ''' <summary>
    ''' Refreshing here draws the clock when it is first shown instead of waiting for the first
    ''' tick.
    ''' </summary>
    Private Sub A型时钟_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Timer1.Start()
        Me.PictureBox1.Refresh()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The one-second interval is set inside the handler, so only ticks after the first run at
        ' 1000 ms; Refresh repaints PictureBox1 at once rather than queuing it.
        Me.Timer1.Interval = 1000
        '模拟
        Me.PictureBox1.Refresh()
    End Sub

End Class
End Namespace
