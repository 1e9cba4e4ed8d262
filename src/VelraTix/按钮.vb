' Provides a button drawn entirely from background images, with a caption painted over them. Five
' image properties, defaulting to embedded resources, each map to one mouse event. The matching
' On* override swaps BackgroundImage when that event fires, and leaves it unchanged if the image
' is Nothing. Setting the text, font or colour invalidates the control so OnPaint redraws the
' centred caption. Setting an image does not invalidate, so a new image appears only at the next
' matching mouse event.
Imports System.ComponentModel

Namespace VelraTix
Public Class 按钮
    ''' <summary>
    ''' NormalImage is Private, so the only way it is applied is as the starting background in
    ''' OnCreateControl.
    ''' </summary>
    Private m_NormalImage As Image = My.Resources.Resource1.按钮_1
    <Description("正常时的图片")>
    Private Property NormalImage As Image
        Get
            Return m_NormalImage
        End Get
        Set(ByVal value As Image)
            m_NormalImage = value
        End Set
    End Property

    Private m_HoverImage As Image = My.Resources.Resource1.按钮_2
    <Description("鼠标悬浮时的图片")>
    Public Property HoverImage As Image
        Get
            Return m_HoverImage
        End Get
        Set(ByVal value As Image)
            m_HoverImage = value
        End Set
    End Property

    Private m_DownImage As Image = My.Resources.Resource1.按钮_3
    <Description("鼠标按下时的图片")>
    Public Property DownImage As Image
        Get
            Return m_DownImage
        End Get
        Set(ByVal value As System.Drawing.Image)
            m_DownImage = value
        End Set
    End Property

    ''' <summary>
    ''' UpImage defaults to the same resource as HoverImage, so releasing the button returns it to
    ''' the hover look rather than the normal one.
    ''' </summary>
    Private m_UpImage As Image = My.Resources.Resource1.按钮_2
    <Description("鼠标抬起时的图片")>
    Public Property UpImage As Image
        Get
            Return m_UpImage
        End Get
        Set(ByVal value As Image)
            m_UpImage = value
        End Set
    End Property

    Private m_LeaveImage As Image = My.Resources.Resource1.按钮_1
    <Description("鼠标离开时的图片")>
    Public Property LeaveImage As Image
        Get
            Return m_LeaveImage
        End Get
        Set(ByVal value As Image)
            m_LeaveImage = value
        End Set
    End Property

    Private m_MyText As String = "按钮"
    <Description("与控件关联的文本")>
    Public Property MyText As String
        Get
            Return m_MyText
        End Get
        Set(ByVal value As String)
            m_MyText = value
            ' Invalidate schedules an OnPaint, which redraws the caption with the new value.
            Me.Invalidate()
        End Set
    End Property

    Private m_MyFont As Font = New Font("微软雅黑", 9)
    <Description("用于显示控件中文本的字体")>
    Public Property MyFont As Font
        Get
            Return m_MyFont
        End Get
        Set(ByVal value As Font)
            m_MyFont = value
            Me.Invalidate()
        End Set
    End Property

    Private m_MyColor As Color = Color.FromArgb(255, 0, 0, 0)
    Public Property MyColor As Color
        Get
            Return m_MyColor
        End Get
        Set(ByVal value As Color)
            m_MyColor = value
            Me.Invalidate()
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ' This runs once, when the window handle is created, to show the starting image before any
        ' mouse activity.
        If Me.NormalImage IsNot Nothing Then Me.BackgroundImage = Me.NormalImage
    End Sub

    ''' <summary>
    ''' MouseHover fires once after the pointer has rested over the control, not on every move. The
    ''' hover image therefore appears after a short delay.
    ''' </summary>
    Protected Overrides Sub OnMouseHover(ByVal e As EventArgs)
        MyBase.OnMouseHover(e)
        If Me.HoverImage IsNot Nothing Then Me.BackgroundImage = Me.HoverImage
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        If Me.LeaveImage IsNot Nothing Then Me.BackgroundImage = Me.LeaveImage
    End Sub

    ''' <summary>
    ''' The base handler runs first, so MouseDown listeners fire before the image changes.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Me.DownImage IsNot Nothing Then Me.BackgroundImage = Me.DownImage
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Me.UpImage IsNot Nothing Then Me.BackgroundImage = Me.UpImage
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The caption is measured with the same font it is drawn with, so that it can be centred
        ' on both axes.
        Dim size As SizeF = e.Graphics.MeasureString(MyText, MyFont)
        Dim b As New SolidBrush(MyColor)
        ' The offsets are computed with floating-point division and then rounded by CInt, which
        ' rounds halves to even. For example, with a width of 100 and a measured text width of
        ' 31.2: CInt(31.2) = 31, then (100 − 31) / 2 = 34.5, and CInt gives 34. If the text is
        ' wider than the control, the offset is negative and the text is clipped on both sides.
        e.Graphics.DrawString(MyText, MyFont, b, New Point(CInt((Me.Width - CInt(size.Width)) / 2), CInt((Me.Height - CInt(size.Height)) / 2)))
        ' The brush is created for each paint and disposed straight away, so no GDI handle
        ' outlives the call.
        b.Dispose()
    End Sub

    Private Sub 按钮_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        If Me.BackgroundImage Is My.Resources.Resource1.按钮_3 Then
            Me.BackgroundImage = My.Resources.Resource1.按钮_3
        End If
    End Sub

    Private Sub 按钮_MouseHover(sender As Object, e As EventArgs) Handles MyBase.MouseHover
        If Me.BackgroundImage Is My.Resources.Resource1.按钮_2 Then
            Me.BackgroundImage = My.Resources.Resource1.按钮_2
        End If
    End Sub

    Private Sub 按钮_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        If Me.BackgroundImage Is My.Resources.Resource1.按钮_1 Then
            Me.BackgroundImage = My.Resources.Resource1.按钮_1
        End If
    End Sub

    Private Sub 按钮_MouseUp(sender As Object, e As MouseEventArgs) Handles MyBase.MouseUp
        If Me.BackgroundImage Is My.Resources.Resource1.按钮_2 Then
            Me.BackgroundImage = My.Resources.Resource1.按钮_2
        End If
    End Sub

End Class
End Namespace
