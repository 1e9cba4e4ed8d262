' Stand-in for the Win32 window, input and power calls that libwinhost.so forwards here under Mono:
' it acts on the program's own windows (Control.FromHandle, Form.ActiveForm), keeps what has no
' visible effect here, and prints what it is asked to do with the machine instead of doing it.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace WindowsHost
    Public Class Win32
        Implements IMessageFilter

        Private Shared ReadOnly windowLongs As New Dictionary(Of String, Integer)
        Private Shared ReadOnly regions As New List(Of Region)
        Private Shared lastInput As Integer = Environment.TickCount

        Shared Sub New()
            Application.AddMessageFilter(New Win32)
        End Sub

        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' WM_KEYFIRST..WM_KEYLAST and WM_MOUSEFIRST..WM_MOUSELAST
            If (m.Msg >= &H100 And m.Msg <= &H109) Or (m.Msg >= &H200 And m.Msg <= &H20E) Then lastInput = Environment.TickCount
            Return False
        End Function

        Private Shared Sub Report(ByVal text As String)
            Console.WriteLine("[Windows stand-in] " & text)
        End Sub

        Private Shared Function Window(ByVal h As Integer) As Control
            Return Control.FromHandle(New IntPtr(h))
        End Function

        ''' <summary>
        ''' Without a window manager Mono knows no active form, so the newest form that is modal or
        ''' holds the focus stands in.
        ''' </summary>
        Public Shared Function GetForegroundWindow() As Integer
            Dim f As Form = Form.ActiveForm
            If f Is Nothing Then f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Modal OrElse o.ContainsFocus)
            Return If(f Is Nothing, 0, f.Handle.ToInt32())
        End Function

        Public Shared Function GetWindowRect(ByVal h As Integer, ByVal rect As IntPtr) As Integer
            Dim c As Control = Window(h)
            If c Is Nothing Then Return 0
            Dim r As Rectangle = If(c.Parent Is Nothing, c.Bounds, c.Parent.RectangleToScreen(c.Bounds))
            Marshal.WriteInt32(rect, 0, r.Left)
            Marshal.WriteInt32(rect, 4, r.Top)
            Marshal.WriteInt32(rect, 8, r.Right)
            Marshal.WriteInt32(rect, 12, r.Bottom)
            Return 1
        End Function

        ''' <summary>
        ''' Always moves the control: SWP_NOSIZE is the only flag read, so SWP_NOMOVE and the
        ''' z-order flags have no effect, unlike in Windows.
        ''' </summary>
        Public Shared Function SetWindowPos(ByVal h As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal flags As Integer) As Integer
            Dim c As Control = Window(h)
            If c Is Nothing Then Return 0
            c.Location = New Point(x, y)
            If (flags And &H1) = 0 Then c.Size = New Size(cx, cy) ' SWP_NOSIZE
            Return 1
        End Function

        ''' <summary>
        ''' Counts UTF-8 bytes, not characters as Windows does, so a Chinese title reports about
        ''' three per character.
        ''' </summary>
        Public Shared Function GetWindowTextLength(ByVal h As Integer) As Integer
            Dim c As Control = Window(h)
            Return If(c Is Nothing, 0, System.Text.Encoding.UTF8.GetByteCount(c.Text))
        End Function

        ''' <summary>
        ''' Writes the text into the caller's buffer without a closing null, so the buffer keeps its
        ''' last character, which the callers drop.
        ''' </summary>
        Private Shared Function WriteText(ByVal value As String, ByVal buffer As IntPtr, ByVal size As Integer) As Integer
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(value)
            Dim n As Integer = Math.Min(bytes.Length, size - 1)
            If n > 0 Then Marshal.Copy(bytes, 0, buffer, n)
            Return Math.Max(n, 0)
        End Function

        Public Shared Function GetWindowText(ByVal h As Integer, ByVal buffer As IntPtr, ByVal size As Integer) As Integer
            Dim c As Control = Window(h)
            Return If(c Is Nothing, 0, WriteText(c.Text, buffer, size))
        End Function

        ''' <summary>
        ''' Gives the .NET type name, where Windows gives the registered window class name.
        ''' </summary>
        Public Shared Function GetClassName(ByVal h As Integer, ByVal buffer As IntPtr, ByVal size As Integer) As Integer
            Dim c As Control = Window(h)
            Return If(c Is Nothing, 0, WriteText(c.GetType().Name & ChrW(0), buffer, size))
        End Function

        ''' <summary>
        ''' Acts on these two messages only and ignores every other; it returns 1 whatever Windows
        ''' would have answered.
        ''' </summary>
        Public Shared Function SendMessage(ByVal h As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
            Dim c As Control = Window(h)
            If c IsNot Nothing And msg = &HC Then c.Text = Marshal.PtrToStringAnsi(lParam) ' WM_SETTEXT
            If c IsNot Nothing And msg = &H112 And wParam = &HF012 Then MoveWithMouse(c) ' WM_SYSCOMMAND, SC_MOVE | HTCAPTION
            Return 1
        End Function

        ''' <summary>
        ''' Windows' move loop: while the left button is held, the window or control follows the mouse.
        ''' </summary>
        Private Shared Sub MoveWithMouse(ByVal c As Control)
            Dim start As Point = Control.MousePosition, origin As Point = c.Location
            Do While (Control.MouseButtons And MouseButtons.Left) <> 0
                Dim p As Point = Control.MousePosition
                c.Location = New Point(origin.X + p.X - start.X, origin.Y + p.Y - start.Y)
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        End Sub

        ''' <summary>
        ''' Returns only what SetWindowLong stored for this handle and index, or 0, not the window's
        ''' real style bits.
        ''' </summary>
        Public Shared Function GetWindowLong(ByVal h As Integer, ByVal index As Integer) As Integer
            Dim value As Integer
            windowLongs.TryGetValue(h & ":" & index, value)
            Return value
        End Function

        Public Shared Function SetWindowLong(ByVal h As Integer, ByVal index As Integer, ByVal value As Integer) As Integer
            Dim old As Integer = GetWindowLong(h, index)
            windowLongs(h & ":" & index) = value
            Return old
        End Function

        Public Shared Function CreateRoundRectRgn(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal w As Integer, ByVal h As Integer) As Integer
            Dim path As New GraphicsPath
            path.AddArc(x1, y1, w, h, 180, 90)
            path.AddArc(x2 - w, y1, w, h, 270, 90)
            path.AddArc(x2 - w, y2 - h, w, h, 0, 90)
            path.AddArc(x1, y2 - h, w, h, 90, 90)
            path.CloseFigure()
            regions.Add(New Region(path))
            Return regions.Count
        End Function

        Public Shared Function SetWindowRgn(ByVal h As Integer, ByVal rgn As Integer) As Integer
            Dim c As Control = Window(h)
            If c Is Nothing Or rgn < 1 Or rgn > regions.Count Then Return 0
            c.Region = regions(rgn - 1)
            Return 1
        End Function

        Public Shared Function GetLastInputInfo(ByVal info As IntPtr) As Integer
            Marshal.WriteInt32(info, 4, lastInput)
            Return 1
        End Function

        Public Shared Function ExitWindowsEx(ByVal flags As Integer, ByVal reason As Integer) As Integer
            Report("ExitWindowsEx flags=&H" & Hex(flags) & " reason=" & reason)
            Return 1
        End Function

        ''' <summary>
        ''' Opens nothing and returns a fixed 42; ShellExecute results above 32 mean success.
        ''' </summary>
        Public Shared Function ShellExecute(ByVal operation As IntPtr, ByVal file As IntPtr) As Integer
            Report("ShellExecute " & Marshal.PtrToStringAnsi(operation) & " " & Marshal.PtrToStringAnsi(file))
            Return 42
        End Function
    End Class
End Namespace
