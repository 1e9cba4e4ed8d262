' Wraps an inner TextBox, TB, in a container that stores its own settings and pushes them onto TB
' at set moments. ReadOnly and Text pass straight through to TB. Multiline is applied on Resize,
' Load and every text change. Maximum length is applied only on text change. Each Paint resizes
' and repositions TB for the current BorderStyle. When BorderStyle is None, Paint also draws a
' one-pixel border, whose colour switches between the two border-colour properties as the mouse
' enters or leaves. Watermark handling is also done during Paint, depending on 是否显示水印 and whether
' TB is empty.
Namespace VelraTix
Public Class 文本框
    '增加属性:
    '有焦点时边框颜色
    '无焦点时边框颜色
    '重写属性:
    '最大长度
    '是否只读
    '是否为多行输入
    '文本
    '增加属性
    '是否显示水印
    '水印文本

    Private _TextHeader As String = ""
    ''' <summary>
    ''' This value is only stored; nothing in this class reads it.
    ''' </summary>
    Public Property TextHeader As String
        Get
            Return _TextHeader
        End Get
        Set(value As String)
            _TextHeader = value
        End Set
    End Property


    Private _是否只读 As Boolean
    ''' <summary>
    ''' The state lives in TB.ReadOnly, so both reads and writes go straight to the inner text box.
    ''' </summary>
    Public Property 是否只读 As Boolean
        Get
            Return TB.ReadOnly
        End Get
        Set(value As Boolean)
            If value = True Then
                TB.ReadOnly = True
            Else
                TB.ReadOnly = False
            End If
        End Set
    End Property


    Private _有焦点边框颜色 As Color = Color.Blue
    Public Property 有焦点边框颜色 As Color
        Get
            Return _有焦点边框颜色
        End Get
        Set(value As Color)
            _有焦点边框颜色 = value
        End Set
    End Property
    Private _无焦点边框颜色 As Color = Color.DarkGray
    Public Property 无焦点边框颜色 As Color
        Get
            Return _无焦点边框颜色
        End Get
        Set(value As Color)
            _无焦点边框颜色 = value
        End Set
    End Property

#Region "重写"
    ''' <summary>
    ''' The default is Int16.MaxValue, which is 32767. The value reaches TB.MaxLength only in
    ''' TB_TextChanged, so a change takes effect after the next text change.
    ''' </summary>
    Private _最大长度 As Integer = Int16.MaxValue
    Public Property 最大长度 As Integer
        Get
            Return _最大长度
        End Get
        Set(value As Integer)
            _最大长度 = value
        End Set
    End Property


    ''' <summary>
    ''' The value is copied to TB.Multiline on Resize, on Load and on each text change, not when
    ''' this property is set.
    ''' </summary>
    Private _是否显示多行 As Boolean
    Public Property 是否显示多行 As Boolean
        Get
            Return _是否显示多行
        End Get
        Set(value As Boolean)
            _是否显示多行 = value
        End Set
    End Property
    Private _是否显示水印 As Boolean
    Public Property 是否显示水印 As Boolean
        Get
            Return _是否显示水印
        End Get
        Set(value As Boolean)
            _是否显示水印 = value
        End Set
    End Property
    Private _水印文本 As String = ""
    Public Property 水印文本 As String
        Get
            Return _水印文本
        End Get
        Set(value As String)
            _水印文本 = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' This handler runs on both Resize and Load. It resets the border to the no-focus colour, and
    ''' Refresh forces an immediate Paint so that TB is re-laid out.
    ''' </summary>
    Private Sub 文本框_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize, MyBase.Load
        If 是否显示多行 = False Then
            TB.Multiline = False
        Else
            TB.Multiline = True
        End If

        边框颜色 = 无焦点边框颜色
        Me.Refresh()
    End Sub

    Private 边框颜色 As Color = Color.DarkGray
    Private Sub 文本框_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' TB is resized on every paint. For example, a 200×30 control gives TB a size of 194×23.
        TB.Width = Me.Width - 6
        TB.Height = Me.Height - 7

        ' Only the None style has the border drawn by this class. Drawing a rectangle of Width − 1
        ' by Height − 1 keeps the right and bottom edges inside the control. For example, with a
        ' width of 200, the lines run at x = 0 and x = 199.
        If Me.BorderStyle = Windows.Forms.BorderStyle.None Then
            Dim g As Graphics = Me.CreateGraphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Dim p As Pen = New Pen(边框颜色, 1)
            Dim r As Rectangle = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
            g.DrawRectangle(p, r)
            p.Dispose()
            g.Dispose()
            ' The vertical offset of TB depends on the style: 3 for None, 2 for FixedSingle and 1
            ' for Fixed3D. The horizontal offset is always 3.
            TB.Location = New Point(3, 3)
        ElseIf Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle Then
            TB.Location = New Point(3, 2)
        ElseIf Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
            TB.Location = New Point(3, 1)
        End If

        ' The watermark is set only while TB is empty. When the option is off, it is cleared on
        ' every paint.
        If 是否显示水印 = True Then
            If TB.Text = "" Then
                窗体.设置水印文本(TB, 水印文本)
            End If
        Else
            窗体.清除水印文本(TB)
        End If
    End Sub

    ''' <summary>
    ''' The highlight follows the mouse over either the container or TB, not keyboard focus. Refresh
    ''' repaints the border at once.
    ''' </summary>
    Private Sub 文本框_MouseEnter(sender As Object, e As EventArgs) Handles MyBase.MouseEnter, TB.MouseEnter
        边框颜色 = 有焦点边框颜色
        Me.Refresh()
    End Sub

    Private Sub 文本框_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave, TB.MouseLeave
        边框颜色 = 无焦点边框颜色
        Me.Refresh()
    End Sub

    Private Sub TB_GotFocus(sender As Object, e As EventArgs) Handles TB.GotFocus
        If 是否只读 = False Then
            TB.ReadOnly = False
        Else
            TB.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Multiline and MaxLength are re-applied after every edit or programmatic Text assignment, so
    ''' changes to their properties take effect then.
    ''' </summary>
    Private Sub TB_TextChanged(sender As Object, e As EventArgs) Handles TB.TextChanged
        If 是否显示多行 = False Then
            TB.Multiline = False
        Else
            TB.Multiline = True
        End If
        TB.MaxLength = _最大长度
    End Sub

    ''' <summary>
    ''' These attributes show Text in the property grid and IntelliSense and serialize it into the
    ''' form code, even though it is redirected to TB. Nothing is stored as an empty string.
    ''' </summary>
    <System.ComponentModel.Browsable(True)>
    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Always)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return Me.TB.Text
        End Get
        Set(value As String)
            If Not value Is Nothing Then
                Me.TB.Text = value
            Else
                Me.TB.Text = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Content setting makes the designer serialize TB's own properties through this property,
    ''' while Browsable(False) keeps it out of the property grid.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>
    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property TextBox As System.Windows.Forms.TextBox
        Get
            Return Me.TB
        End Get
    End Property

End Class
End Namespace
