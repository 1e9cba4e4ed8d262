' Draws a close button with a red tint that fades in and out, and closes its parent form when
' clicked. Mouse events record a state (0 away, 1 over, 2 pressed) and switch to one of three 10
' ms timers. Each tick moves tmpalpha by 20 toward that timer's target and copies it into alpha
' through GetAlpha, whose Refresh repaints. Every invalidation passes the chamfered GetBorder
' outline to 程序辅助类.设置区域, and OnPaint fills the same outline with the tint before drawing the icon.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Text

Namespace PcDsq
Public Class 关闭按钮
    Private Bcolor As Color = Color.Transparent
    ''' <summary>
    ''' Icon drawn near the center of the button; OnPaint scales it to a fixed 12 by 10 box.
    ''' </summary>
    Private img As Bitmap = My.Resources.Resource1.关闭
    ''' <summary>
    ''' OnPaint reads alpha, while tmpalpha is the animation's running value; it moves in steps of
    ''' 20 between 0 and 240 and is copied into alpha on every tick.
    ''' </summary>
    Dim alpha As Integer = 0
    Dim tmpalpha As Integer = 0
    Private mousestate As Integer = 0

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()


        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

        close_tmrHover.Interval = 10
        close_tmrDown.Interval = 10
        close_tmrLeave.Interval = 10
    End Sub

    Private Function GetBorder() As GraphicsPath
        Dim g As New GraphicsPath
        With g
            ' The top edge stops 3 px short of the right side and then runs diagonally down,
            ' cutting off the top-right corner; with Width 28 the cut runs from (25,-1) to (28,3).
            .AddLine(-1, -1, Me.Width - 3, -1)
            .AddLine(Me.Width - 3, -1, Me.Width, 3)
            .AddLine(Me.Width, 3, Me.Width, Me.Height)
            .AddLine(Me.Width, Me.Height, -1, Me.Height)
            .AddLine(-1, Me.Height, -1, -1)
            .CloseFigure()
        End With
        Return g
    End Function

    Private Sub ChkMouseState(ByVal n As Integer)
        mousestate = n
        ' Refresh invalidates and repaints at once, so the region and icon offset are updated
        ' before the mouse handler returns.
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
        close_tmrHover.Enabled = True
        close_tmrDown.Enabled = False
        close_tmrLeave.Enabled = False
    End Sub
    Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
        MyBase.OnMouseHover(e)
        ChkMouseState(1)
        ' tmpalpha never exceeds 240, so this always restarts the hover timer; if a press had
        ' raised it above 160, the next hover tick sets it to 180.
        If (tmpalpha < 240) Or (tmpalpha = 240) Then
            close_tmrHover.Enabled = True
            close_tmrDown.Enabled = False
            close_tmrLeave.Enabled = False
        End If
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        ChkMouseState(2)
        close_tmrHover.Enabled = False
        close_tmrDown.Enabled = True
        close_tmrLeave.Enabled = False

    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        ChkMouseState(0)
        close_tmrHover.Enabled = False
        close_tmrDown.Enabled = False
        close_tmrLeave.Enabled = True

    End Sub
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)
        ParentForm.Close()

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim b As Rectangle = Me.ClientRectangle
        ' The / yields a Double that is rounded to an Integer, and the result is shifted 2 px
        ' left; Width 28 with a 12 px icon gives x = 16 / 2 - 2 = 6.
        Dim r As New Rectangle((Me.Width - img.Width) / 2 - 2, (Me.Height - img.Height) / 2, 12, 10)
        Dim img1 As Bitmap = New Bitmap(Me.Width, Me.Height)
        Dim g1 As Graphics = Graphics.FromImage(img1)

        ' The gradient runs vertically, from red at the current alpha at the top to transparent at
        ' the bottom.
        Dim tmpBrush As New LinearGradientBrush(b, Color.FromArgb(alpha, 255, 0, 0), Color.Transparent, 90.0F)

        ' Pressed moves the icon 1 px down-right and hovering moves it 1 px up-left.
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

        ' The fill and icon are composed in an off-screen bitmap and copied to the screen in a
        ' single draw.
        e.Graphics.DrawImage(img1, 0, 0)
        边框.Dispose()
        tmpBrush.Dispose()
        g1.Dispose()
        img1.Dispose()
    End Sub


    Private Sub close_tmrHover_Tick(sender As Object, e As EventArgs) Handles close_tmrHover.Tick
        ' From 0 the value climbs 20, 40 … 180; the tick that finds it above 160 stops the timer
        ' and fixes it at 180, which also pulls a pressed value of 240 back down.
        If (tmpalpha < 160) Or (tmpalpha = 160) Then
            tmpalpha += 20
        Else
            close_tmrHover.Enabled = False
            tmpalpha = 180
        End If
        GetAlpha(tmpalpha)
    End Sub

    Private Sub close_tmrDown_Tick(sender As Object, e As EventArgs) Handles close_tmrDown.Tick
        ' Climbs to 240 and stops; from 180 that takes three steps plus one stopping tick.
        If (tmpalpha < 220) Or (tmpalpha = 220) Then
            tmpalpha += 20
        Else
            close_tmrDown.Enabled = False
            tmpalpha = 240
        End If
        GetAlpha(tmpalpha)

    End Sub

    Private Sub close_tmrLeave_Tick(sender As Object, e As EventArgs) Handles close_tmrLeave.Tick

        ' Falls by 20 per tick and then stops at 0; from 240 that takes 12 steps.
        If (tmpalpha > 20) Or (tmpalpha = 20) Then
            tmpalpha -= 20
        Else
            close_tmrLeave.Enabled = False
            tmpalpha = 0
        End If
        GetAlpha(tmpalpha)

    End Sub
End Class
End Namespace
