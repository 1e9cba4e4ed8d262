' Draws a caption-style button that minimizes its parent form when clicked, with a blue gradient
' that fades behind its icon as the mouse enters, presses and leaves. The fades share one counter,
' tmpalpha, stepped by three 10 ms timers. Only the timer matching the latest mouse event is left
' enabled. Each tick copies the counter into alpha and repaints, and OnPaint draws from alpha and
' mousestate.
Imports System.Drawing.Drawing2D
Imports System.Math
Namespace PcDsq
Public Class 最小化按钮
    Dim Bcolor As Color = Color.Transparent
    Dim img As Bitmap = My.Resources.Resource1.最小化
    ''' <summary>
    ''' mousestate is 0 when the mouse is outside, 1 when hovering and 2 when pressed. tmpalpha is
    ''' the fade counter, and alpha is the copy that gets painted.
    ''' </summary>
    Dim alpha, tmpalpha, mousestate As Integer
    Dim w As Integer = 13
    ''' <summary>
    ''' The icon is drawn 13 by 4 by default, whatever the bitmap's own size is.
    ''' </summary>
    Dim h As Integer = 4
    Dim _mini As Boolean = False

    Sub New()
        '此调用是设计器所必需的。
        InitializeComponent()
        '在 InitializeComponent() 调用之后添加任何初始化。
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.UserPaint, True)
        ' Each fade timer ticks every 10 ms, so a full hover fade from 0 takes about ten ticks.
        max_tmrHover.Interval = 10
        max_tmrDown.Interval = 10
        max_tmrLeave.Interval = 10
    End Sub
    ''' <summary>
    ''' Get or Set the Icon width
    ''' </summary>
   Public Property 图片宽() As Integer
        Get
            Return w
        End Get
        Set(ByVal value As Integer)
            w = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Get or Set the Icon Height
    ''' </summary>
   Public Property 图片高() As Integer
        Get
            Return h
        End Get
        Set(ByVal value As Integer)
            h = value
            Me.Refresh()
        End Set
    End Property

   Public Property 背景图片() As Bitmap
        Get
            Return img
        End Get
        Set(ByVal value As Bitmap)
            img = value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Returns a closed rectangular path that reaches one pixel outside the control on every side.
    ''' OnPaint fills it, and OnInvalidated passes it on.
    ''' </summary>
    Private Function GetBorder() As GraphicsPath

        Dim gp As New GraphicsPath()
        With gp
            .AddLine(-1, -1, Me.Width, -1)
            .AddLine(Me.Width, -1, Me.Width, Me.Height)
            .AddLine(Me.Width, Me.Height, -1, Me.Height)
            .AddLine(-1, Me.Height, -1, -1)
            .CloseFigure()
        End With
        Return gp

    End Function

    Private Sub ChkMouseState(ByVal n As Integer)
        mousestate = n
        Me.Refresh()
    End Sub
    Private Sub GetAlpha(ByVal al As Integer)
        alpha = al
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Passes the border path on every time the control is invalidated, so a change in size is
    ''' picked up.
    ''' </summary>
    Protected Overrides Sub OnInvalidated(ByVal e As System.Windows.Forms.InvalidateEventArgs)

        MyBase.OnInvalidated(e)
        程序辅助类.设置区域(Me, GetBorder)

    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)

        MyBase.OnMouseEnter(e)
        ChkMouseState(1)
        max_tmrHover.Enabled = True
        max_tmrDown.Enabled = False
        max_tmrLeave.Enabled = False

    End Sub

    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)

        MyBase.OnMouseHover(e)
        ChkMouseState(1)
        ' Since the counter never leaves 0 to 240, this condition is always true, and hovering
        ' re-enables the hover fade.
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

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)

        MyBase.OnMouseLeave(e)
        ChkMouseState(0)
        max_tmrHover.Enabled = False
        max_tmrDown.Enabled = False
        max_tmrLeave.Enabled = True

    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)
        ' Any click minimizes the parent form at once. No icon or state is changed here.
        Me.ParentForm.WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)
        Dim r As Rectangle = Me.ClientRectangle
        ' The position is centred using the bitmap's size, while the drawn size is w by h. A
        ' 20-high control with a 4-high bitmap gives y = (20 - 4) / 2 = 8.
        Dim rect As Rectangle = New Rectangle(CInt((Me.Width - img.Width) / 2), CInt((Me.Height - img.Height) / 2), w, h)

        ' The gradient and icon are composed off-screen and copied in one draw, and all temporary
        ' objects are disposed afterwards.
        Dim bufImg As Bitmap = New Bitmap(Me.Width, Me.Height)

        Dim g As Graphics = Graphics.FromImage(bufImg)

        ' The blue's opacity comes from alpha and fades to transparent toward the bottom.
        Dim myb As Drawing2D.LinearGradientBrush = _
            New Drawing2D.LinearGradientBrush(r, Color.FromArgb(alpha, 38, 155, 193), Color.Transparent, 90.0F)
        ' The icon moves one pixel down-right when pressed and one pixel up-left when hovered.
        If mousestate = 2 Then
            rect.Offset(1, 1)
        End If
        If mousestate = 1 Then
            rect.Offset(-1, -1)
        End If
        Dim 边框 As GraphicsPath = GetBorder()
        With g
            .FillPath(myb, 边框)
            .DrawImage(img, rect)
        End With
        e.Graphics.DrawImage(bufImg, 0, 0)
        边框.Dispose()
        myb.Dispose()
        g.Dispose()
        bufImg.Dispose()
    End Sub

    Private Sub max_tmrHover_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles max_tmrHover.Tick
        ' Adds 20 per tick while the counter is at most 160, then stops and settles on 180.
        ' Entering straight after a press brings it down from 240 to 180 on the first tick.
        If tmpalpha < 160 Or tmpalpha = 160 Then
            tmpalpha += 20
        Else
            max_tmrHover.Enabled = False
            tmpalpha = 180
        End If
        GetAlpha(tmpalpha)
    End Sub
    Private Sub max_tmrDown_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles max_tmrDown.Tick
        ' Rises by 20 per tick until it passes 220, then stops at 240, the highest value any fade
        ' reaches.
        If tmpalpha < 220 Or tmpalpha = 220 Then
            tmpalpha += 20
        Else
            max_tmrDown.Enabled = False
            tmpalpha = 240
        End If
        GetAlpha(tmpalpha)
    End Sub
    Private Sub max_tmrLeave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles max_tmrLeave.Tick
        ' Falls by 20 per tick and stops at 0, so a counter at 180 takes nine steps plus a
        ' stopping tick.
        If tmpalpha > 20 Or tmpalpha = 20 Then
            tmpalpha -= 20
        Else
            max_tmrLeave.Enabled = False
            tmpalpha = 0
        End If
        GetAlpha(tmpalpha)
    End Sub

End Class
End Namespace
