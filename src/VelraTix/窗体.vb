' Re-centres or repositions whatever window is in the foreground, and adds helpers for the
' foreground window, for dragging and click-through, and for the shape and transparency of forms.
' Callers pass anchor geometry to one of the three public positioning methods. That method stores
' the geometry in shared fields and starts a one-shot timer. About 10 ms later the matching Tick
' handler reads those fields and moves the then-foreground window, clamped to the primary screen,
' then turns its timer off. The other members are independent Win32, DWM and GDI+ wrappers that
' share no state.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.ToolStripStatusLabel
Imports System.Management
Imports System.Reflection


Namespace VelraTix
Public Class 窗体

    ''' <summary>
    ''' Sequential layout and the Left, Right, Top, Bottom field order make this marshal as the
    ''' margins argument of DwmExtendFrameIntoClientArea.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure Margins
        Public Left As Integer
        Public Right As Integer
        Public Top As Integer
        Public Bottom As Integer
    End Structure
    ''' <summary>
    ''' The field order Left, Top, Right, Bottom matches the rectangle GetWindowRect fills, so width
    ''' is Right - Left and height is Bottom - Top.
    ''' </summary>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' These fields carry the geometry from the public positioning methods to the timer handlers.
    ''' They are shared by all three pairs, so a second call before a tick overwrites the first.
    ''' </summary>
    Private Shared 左 As Integer
    Private Shared 右 As Integer
    Private Shared 顶 As Integer
    Private Shared 底 As Integer
    Private Shared 高 As Integer
    Private Shared 顶2 As Integer
    ''' <summary>
    ''' Each timer fires once: the positioning method enables it, and its Tick handler disables it
    ''' after moving the window.
    ''' </summary>
    Private Shared WithEvents Timer1 As New Timer, Timer2 As New Timer, Timer3 As New Timer
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (
 ByVal hWnd As Integer,
 ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Function GetWindowTextLength Lib "user32" Alias "GetWindowTextLengthA" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" () As Integer
    Private Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function GetWindowRect Lib "user32" Alias "GetWindowRect" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
    Private Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Boolean
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetLayeredWindowAttributes Lib "user32" Alias "SetLayeredWindowAttributes" (ByVal hWnd As Integer, ByVal crKey As Integer, ByVal bAlpha As Byte, ByVal dwFlags As Integer) As Integer
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Declare Auto Function DwmIsCompositionEnabled Lib "dwmapi.dll" (ByRef pfEnabled As Boolean) As Integer
    Declare Auto Function DwmExtendFrameIntoClientArea Lib "dwmapi.dll" (
    ByVal hWnd As IntPtr, ByRef pMargin As Margins) As Integer
    Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer,
ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer,
ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
    Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer,
ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer

    ''' <summary>
    ''' Centres the foreground window over the rectangle stored by 在父窗口中间. For a parent of
    ''' (100,50)-(900,650) and a 400x300 window: x = 100 + (400 - 200) = 300 and y = 50 + (300 -
    ''' 150) = 200. The result is clamped so the window stays inside the primary screen.
    ''' </summary>
    Private Shared Sub 移动窗口() Handles Timer1.Tick '隐藏函数4        '用法：移动窗口()
        Dim 窗口宽度 As Integer, 窗口高度 As Integer
        Dim 屏幕宽度 As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim 屏幕高度 As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim rect As RECT, x As Integer, y As Integer, hWnd As Integer = GetForegroundWindow
        Dim 父宽度 As Integer, 父高度 As Integer
        If hWnd <> 0 Then
            GetWindowRect(hWnd, rect) : 窗口宽度 = rect.Right - rect.Left : 窗口高度 = rect.Bottom - rect.Top
            父宽度 = 右 - 左 : 父高度 = 底 - 顶
            x = 左 + (父宽度 \ 2 - 窗口宽度 \ 2) : y = 顶 + (父高度 \ 2 - 窗口高度 \ 2)
            If x < 0 Then x = 0
            If y < 0 Then y = 0
            If x > 屏幕宽度 - 窗口宽度 Then x = 屏幕宽度 - 窗口宽度
            If y > 屏幕高度 - 窗口高度 Then y = 屏幕高度 - 窗口高度
            ' Flags &H4 Or &H1 keep the current z-order and size, so the zero width and height are
            ' ignored and only x and y apply.
            SetWindowPos(hWnd, 0, x, y, 0, 0, &H4 Or &H1)
        End If
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Places the foreground window from the anchors stored by 在文本框附近A at (左 - 32, 顶 + 28). If it
    ''' would run off the bottom of the primary screen, it is moved to 顶2 + 2 instead.
    ''' </summary>
    Private Shared Sub 移动小软键盘() Handles Timer2.Tick
        Dim 窗体宽度 As Integer, 窗体高度 As Integer, 屏幕宽度 As Integer = Screen.PrimaryScreen.Bounds.Width, 屏幕高度 As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim rect As RECT, x As Integer, y As Integer, hWnd As Integer = GetForegroundWindow

        If hWnd <> 0 Then
            GetWindowRect(hWnd, rect) : 窗体宽度 = rect.Right - rect.Left : 窗体高度 = rect.Bottom - rect.Top
            x = 左 - 32 : y = 顶 + 28
            If x < 0 Then x = 0
            If y < 0 Then y = 0
            If x > 屏幕宽度 - 窗体宽度 Then x = 屏幕宽度 - 窗体宽度
            If y > 屏幕高度 - 窗体高度 Then y = 顶2 + 2
        End If
        SetWindowPos(hWnd, 0, x, y, 0, 0, &H4 Or &H1)
        Timer2.Enabled = False
    End Sub
    ''' <summary>
    ''' Like 移动小软键盘, but uses the anchors from 在文本框附近B with no x offset and a +37 y offset; the
    ''' bottom-overflow fallback is 顶2.
    ''' </summary>
    Private Shared Sub 移动大软键盘() Handles Timer3.Tick
        Dim 窗体宽度 As Integer, 窗体高度 As Integer, 屏幕宽度 As Integer = Screen.PrimaryScreen.Bounds.Width, 屏幕高度 As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim rect As RECT, x As Integer, y As Integer, hWnd As Integer = GetForegroundWindow
        If hWnd <> 0 Then
            GetWindowRect(hWnd, rect) : 窗体宽度 = rect.Right - rect.Left : 窗体高度 = rect.Bottom - rect.Top
            x = 左 : y = 顶 + 37
            If x < 0 Then x = 0
            If y < 0 Then y = 0
            If x > 屏幕宽度 - 窗体宽度 Then x = 屏幕宽度 - 窗体宽度
            If y > 屏幕高度 - 窗体高度 Then y = 顶2
            SetWindowPos(hWnd, 0, x, y, 0, 0, &H4 Or &H1)
        End If
        Timer3.Enabled = False
    End Sub

    ''' <summary>
    ''' Only stores the parent rectangle; the move happens on the next Timer1 tick, against
    ''' whichever window is foreground then.
    ''' </summary>
    Public Shared Sub 在父窗口中间(left As Integer, right As Integer, top As Integer, bottom As Integer)
        左 = left : 右 = right : 顶 = top : 底 = bottom
        Timer1.Enabled = True : Timer1.Interval = 10

    End Sub
    ''' <summary>
    ''' For left=200, top=300, height=20: 左=206, 顶=324 and 顶2 = 300 - 110 + 26 = 216, so the window
    ''' lands at (174,352), or at y=218 if it would overflow the screen.
    ''' </summary>
    Public Shared Sub 在文本框附近A(left As Integer, top As Integer, height As Integer)
        高 = height : 左 = left + 6 : 顶 = top + 高 + 4 : 顶2 = top - (720 - 610) + 26
        Timer2.Enabled = True : Timer2.Interval = 10
    End Sub
    ''' <summary>
    ''' The "/" gives a Double, which is rounded to even when stored in the Integer field. With
    ''' left=500 and width=300: 500 - 435 + 8 = 73. With width=301 the result is 73.5, which rounds
    ''' to 74.
    ''' </summary>
    Public Shared Sub 在文本框附近B(left As Integer, top As Integer, width As Integer, height As Integer)
        高 = height : 左 = left - (1170 - width) / 2 + 8
        顶 = top + 高 - 4
        顶2 = top - (1025 - 610) + 26
        Timer3.Enabled = True : Timer3.Interval = 10
    End Sub
    ''' <summary>
    ''' The buffer holds one extra character for the terminating null written by GetWindowText; the
    ''' last character is then cut off. A window with no title gives a length of 1 and returns "",
    ''' as does any exception.
    ''' </summary>
    Public Shared Function 活动窗口标题() As String
        活动窗口标题 = ""
        Try
            Dim hWnd As Integer, Caption As String
            hWnd = GetForegroundWindow()
            Caption = Space(GetWindowTextLength(hWnd) + 1)
            GetWindowText(hWnd, Caption, Caption.Length)
            If Caption.Length - 1 > 0 Then 活动窗口标题 = Microsoft.VisualBasic.Left(Caption, Caption.Length - 1)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Reads the class name into a fixed 100-character buffer. Returns "" when the trimmed length
    ''' leaves nothing or the call throws.
    ''' </summary>
    Public Shared Function 活动窗口类名() As String
        活动窗口类名 = ""
        Try
            Dim hWnd As Integer, Cassname As String
            hWnd = GetForegroundWindow()
            Cassname = Space(100)
            GetClassName(hWnd, Cassname, 100)
            If Len(RTrim(Cassname)) - 1 > 0 Then 活动窗口类名 = Microsoft.VisualBasic.Left(Cassname, Len(RTrim(Cassname)) - 1)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Maps a display name to one window class name; unknown names give "".
    ''' </summary>
    Public Shared Function 程序类名(exeName As String) As String
        程序类名 = ""
        Select Case exeName
            Case "QQ"
                程序类名 = "TXGuiFoundation"
            Case "YY"
                程序类名 = "QWidget"
            Case "微信"
                程序类名 = "WeChatMainWndForPC"
            Case "旺旺"
                程序类名 = "StandardFrame"
            Case Else
                程序类名 = ""
        End Select
    End Function
    ''' <summary>
    ''' Reverse lookup that also groups several class names into one category, such as the browser
    ''' classes. So 程序类名(程序名(x)) returns x only for the four chat-client classes.
    ''' </summary>
    Public Shared Function 程序名(ClassName As String) As String
        Select Case ClassName
            Case "TXGuiFoundation"
                程序名 = "QQ"
            Case "QWidget"
                程序名 = "YY"
            Case "WeChatMainWndForPC"
                程序名 = "微信"
            Case "StandardFrame"
                程序名 = "旺旺"
            Case "Notepad", "Notepad2"
                程序名 = "记事本"
            Case "IEFrame", "QQBrowser_WidgetWin_1", "360se6_Frame", "BRMainFrameGUI", "Chrome_WidgetWin_1", "MozillaWindowClass", "Maxthon3Cls_MainFrm", "Ruibin", "SE_SogouExplorerFrame"
                程序名 = "浏览器"
            Case "LaunchUnrealUWindowsClient", "TWINCONTROL"
                程序名 = "游戏"
            Case Else
                程序名 = ""
        End Select
    End Function
    ''' <summary>
    ''' Compares names case-insensitively and ignoring surrounding spaces, against the public
    ''' instance and static properties returned by GetProperties. Any exception returns False.
    ''' </summary>
    Private Shared Function 存在属性(CT As Control, 属性名称 As String) As Boolean
        Try
            Dim [CType] As Type
            Dim ctlPTY As PropertyInfo
            [CType] = CT.GetType() '获取控件 的类
            For Each ctlPTY In [CType].GetProperties '获取控件在类里面的所有共有属性
                If ctlPTY.Name.ToLower.Trim() = 属性名称.ToLower.Trim() Then
                    存在属性 = True
                    Return 存在属性
                End If
            Next
            存在属性 = False
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            存在属性 = False
        End Try
    End Function
    ''' <summary>
    ''' Meant for a MouseDown handler. Releasing the mouse capture first lets the system-command
    ''' message start a move loop that follows the mouse until the button is released.
    ''' </summary>
    Public Shared Sub 鼠标任意位置拖动窗体(ctm As Form, sftd As Boolean)
        If sftd Then                        '（任意处）拖动窗体
            ReleaseCapture()
            Call SendMessage(ctm.Handle, &H112, &HF012, 0)
        End If
    End Sub
    ''' <summary>
    ''' Same technique as 鼠标任意位置拖动窗体, applied to a control's own window handle.
    ''' </summary>
    Public Shared Sub 鼠标拖动控件(kjm As Control, sftd As Boolean)
        If sftd Then                        '（任意处）拖动窗体
            ReleaseCapture()
            Call SendMessage(kjm.Handle, &H112, &HF012, 0)
        End If
    End Sub
    ''' <summary>
    ''' Index -20 selects the extended style. Adding &amp;H20 together with the layered style makes
    ''' mouse input pass through to whatever is beneath the form.
    ''' </summary>
    Public Shared Sub 鼠标穿透(ct As Form, sfct As Boolean)
        Try
            If sfct Then
                SetWindowLong(ct.Handle, -20, GetWindowLong(ct.Handle, -20) Or &H80000 Or &H20)    '鼠标穿透
            Else
                ' Clears the two added above and keeps the other extended styles; WS_EX_LAYERED
                ' stays when the form's own opacity or transparency key needs it.
                SetWindowLong(ct.Handle, -20, GetWindowLong(ct.Handle, -20) And Not (&H20 Or If(ct.AllowTransparency, 0, &H80000)))
            End If
        Catch ex As Exception

        End Try

    End Sub
    Public Shared Sub 设置图形窗体(ctm As Form)
        ' Adds WS_EX_LAYERED to the existing extended style.
        SetWindowLong(ctm.Handle, -20, GetWindowLong(ctm.Handle, -20) Or &H80000)            '样式：窗体透明
        ' Colour-key mode (&H1) makes pixels matching the key passed here transparent; the alpha
        ' argument is ignored in this mode.
        SetLayeredWindowAttributes(ctm.Handle, 0, 0, &H1)  '按色透明
    End Sub

    Public Shared Sub 设置水印文本(wbk As TextBox, ts As String)
        Try
            ' Takes the text before the first dot of 系统.版本 as the major version. Below 6 nothing
            ' is sent, and parse errors are swallowed.
            Dim xtv As Integer = Split(系统.版本, ".")(0)

            If xtv >= 6 Then SendMessage(wbk.Handle, &H1501, 0, ts)
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub 清除水印文本(wbk As TextBox)
        Try
            Dim xtv As Integer = Split(系统.版本, ".")(0)

            ' Sending an empty string replaces the hint text, which removes the watermark.
            If xtv >= 6 Then SendMessage(wbk.Handle, &H1501, 0, String.Empty)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing below major version 6. Setting the top and left margins to the form's full
    ''' height and width extends the glass frame over the client area. Painting the background in
    ''' the transparency key colour (0,0,128) lets that area show through.
    ''' </summary>
    Public Shared Sub 设置窗体磨砂透明(ct As Form)
        If Environment.OSVersion.Version.Major >= 6 Then
            Dim mar As New Margins
            Dim isEnabled As Boolean
            mar.Top = ct.Height
            mar.Left = ct.Width
            mar.Right = 0
            mar.Bottom = 0
            ct.TransparencyKey = Color.FromArgb(0, 0, 128)
            ct.BackColor = ct.TransparencyKey
            isEnabled = False
            DwmIsCompositionEnabled(isEnabled)
            If isEnabled Then
                DwmExtendFrameIntoClientArea(ct.Handle, mar)
            Else
                ' A message box appears when composition is off, and the form keeps the
                ' key-coloured background.
                MessageBox.Show("Desktop Composition is Disabled!")
            End If

        End If
    End Sub
    '设置边缘为全部的磨砂透明颜色，常用于设置窗体为全部(任意)透明
    Public Shared Sub 设置窗体背景透明(ct As Form)
        ' Same steps as 设置窗体磨砂透明, but with zero margins, so no frame is extended.
        If Environment.OSVersion.Version.Major >= 6 Then
            Dim mar As New Margins
            Dim isEnabled As Boolean
            mar.Top = 0
            mar.Left = 0
            mar.Right = 0
            mar.Bottom = 0
            ct.TransparencyKey = Color.FromArgb(0, 0, 128)
            ct.BackColor = ct.TransparencyKey
            isEnabled = False
            DwmIsCompositionEnabled(isEnabled)
            If isEnabled Then
                DwmExtendFrameIntoClientArea(ct.Handle, mar)
            Else
                MessageBox.Show("Desktop Composition is Disabled!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' CreateRoundRectRgn takes corner coordinates, so w and h are the right and bottom edges, not
    ''' sizes, while rx and ry are the corner ellipse's width and height. Errors are ignored.
    ''' </summary>
    Public Shared Sub 设置窗体圆角(控件 As Control, x As Integer, y As Integer, w As Integer, h As Integer, rx As Integer, ry As Integer)
        Try
            Dim dl As Integer = CreateRoundRectRgn(x, y, w, h, rx, ry)
            SetWindowRgn(控件.Handle, dl, True)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds an octagon by cutting each corner off diagonally by xy pixels. For 200x100 with
    ''' xy=10, the top edge runs from (10,0) to (190,0) and the right edge from (200,10) to
    ''' (200,90). Values above half the width or height make the edges cross.
    ''' </summary>
    Public Shared Function 设置窗体菱角(ct As Control, xy As Integer) As GraphicsPath
        Try
            Dim RoundingPath As New Drawing2D.GraphicsPath()   '创建圆角图形路径
            With RoundingPath             ' 圆角的度数        
                .AddLine(xy, 0, ct.Width - xy, 0)    '上边直线          
                .AddLine(ct.Width - xy, 0, ct.Width, xy)   '右上直线       
                .AddLine(ct.Width, xy, ct.Width, ct.Height - xy)    '右边直线         
                .AddLine(ct.Width, ct.Height - xy, ct.Width - xy, ct.Height)    '右下直线         
                .AddLine(ct.Width - xy, ct.Height, xy, ct.Height)    '下边直线     
                .AddLine(xy, ct.Height, 0, ct.Height - xy)    '左下直线         
                .AddLine(0, ct.Height - xy, 0, xy)    '左边直线       
                .AddLine(0, xy, xy, 0)    '左上直线      
                .CloseFigure()    ' libgdiplus clips to nothing with an open figure
            End With
            Return RoundingPath
        Catch ex As Exception

        End Try
    End Function

End Class
End Namespace
