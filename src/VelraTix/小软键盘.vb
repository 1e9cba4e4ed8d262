' Shows a small on-screen keyboard whose key rows are rotated by a random offset each time it
' loads, and it types into another window by handle instead of sending keystrokes. The caller sets
' kjjb to the target's handle and zfcd to a length limit. Load shuffles str1 and str2 and writes
' them onto the form's controls by index. A timer then keeps the labels in step with the real Caps
' Lock and Shift state. Each click reads the target's text with GetWindowText and writes it back,
' extended or shortened, with WM_SETTEXT.
Imports System.Runtime.InteropServices

Namespace VelraTix
Public Class 小软键盘
    ''' <summary>
    ''' ANSI aliases are used, and the Space-filled String passed as lpString receives the text in
    ''' place, with cch giving the buffer size.
    ''' </summary>
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Function GetWindowTextLength Lib "user32" Alias "GetWindowTextLengthA" (ByVal hwnd As IntPtr) As Integer
    ''' <summary>
    ''' Both calls in this form send message &amp;HC (WM_SETTEXT), where lParam carries the complete
    ''' new text of the target, not just the change.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Private Declare Function SetWindowRgn Lib "user32" (ByVal hWnd As Integer, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer
    Private Declare Function CreateRoundRectRgn Lib "gdi32" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
    ''' <summary>
    ''' dwFlags 0 presses a key and 2 releases it; the code sends &amp;HA0 (left Shift) and 20 (Caps
    ''' Lock), which act system-wide, not only on this form.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' Handle of the window that receives the typed text; set by the caller and read on every
    ''' character or delete click.
    ''' </summary>
    Public kjjb As Integer                       '控件句柄
    ''' <summary>
    ''' Length limit for the target text. 0 means no limit, a positive value stops appending once
    ''' the text reaches it, and a negative value blocks every append in 获取字符.
    ''' </summary>
    Public zfcd As Integer                       '字符串长度
    ''' <summary>
    ''' Unshifted text of the four key rows, one character per key; Load rotates each row in place,
    ''' so afterwards it holds the shuffled layout that the other methods copy back onto the keys.
    ''' </summary>
    Private str1(3) As String                    '下标字符
    ''' <summary>
    ''' Shifted text for rows 0 and 1 only, kept position-for-position with str1 so one key shows
    ''' the paired symbol; letter rows get their shifted form from ToUpper instead.
    ''' </summary>
    Private str2(3) As String                    '上标字符
    ''' <summary>
    ''' Queried live for Caps Lock and Shift on load, on each timer tick, on toggle clicks and on
    ''' close.
    ''' </summary>
    Private 按键状态 As New Microsoft.VisualBasic.Devices.Keyboard

    Private Sub 小软键盘_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Lets the keyboard be dragged by pressing anywhere on its surface, through the shared
        ' helper.
        VelraTix.窗体.鼠标任意位置拖动窗体(Me, True)
    End Sub

    Private Sub 软键盘_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' Any loss of activation closes the keyboard, so it only stays open while it is the active
        ' window.
        Me.Close()
    End Sub

    Private Sub 软键盘_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Shift may still be down from the Shift key, which presses it without releasing; because
        ' that press is system-wide, it is released here before the form is disposed.
        If 按键状态.ShiftKeyDown Then
            keybd_event(&HA0, 0, 2, 0) 'Shift
        End If
        Me.Dispose()
    End Sub

    Private Sub 软键盘_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Num1 is the row being shuffled and Num2 its random start position.
        Dim Num1 As Int16, Num2 As Int16

        Me.Width = 363
        Me.Height = 110

        str1(0) = "`1234567890"
        str2(0) = "~!@#$%^＆*()"
        str1(1) = "-=\[];',./"
        str2(1) = "_+|{}:""<>?"
        str1(2) = "abcdefghijklm"
        str1(3) = "nopqrstuvwxyz"

        ' Seeds Rnd from the clock so each opening gets a different layout.
        Randomize()
        Num1 = 0
        Do
            Dim Num3 As Int16
            ' Rnd() is in [0,1) and assigning to Int16 rounds to even, so Num2 runs from 0 to the
            ' row length; for a 13-letter row a draw of 0.5 gives 6.5, which becomes 6.
            Num2 = Rnd() * Len(str1(Num1))
            ' A zero draw is discarded and the same row is retried, since Num1 only advances
            ' inside this branch. Mid from Num2 plus the first Num2-1 characters rotates left by
            ' Num2-1: "abcdefghijklm" with Num2 = 4 becomes "defghijklmabc", and Num2 = 1 leaves a
            ' row unchanged.
            If Num2 > 0 Then
                '每排字符随机摆放
                str1(Num1) = Mid(str1(Num1), Num2) + Strings.Left(str1(Num1), Num2 - 1)
                '下标字符赋予控件的标签属性
                For Num3 = 1 To Len(str1(Num1))
                    ' Keys are addressed by collection index, so the control order must be row 0
                    ' at 0-10, row 1 at 11-20, row 2 at 21-33 and row 3 at 34-46; the offsets here
                    ' and in the four relabelling methods below all depend on it.
                    If Num1 = 0 Then _
                     Me.Controls(Num3 - 1).Text = Mid(str1(Num1), Num3, 1)
                    If Num1 = 1 Then _
                     Me.Controls(Num3 + 10).Text = Mid(str1(Num1), Num3, 1)
                    If Num1 = 2 Then _
                     Me.Controls(Num3 + 20).Text = Mid(str1(Num1), Num3, 1)
                    If Num1 = 3 Then _
                     Me.Controls(Num3 + 33).Text = Mid(str1(Num1), Num3, 1)
                Next

                ' The shifted row is rotated by the same Num2 so each key's symbol stays paired
                ' with its unshifted character; rows 2 and 3 have no shifted text here.
                str2(Num1) = Mid(str2(Num1), Num2) + Strings.Left(str2(Num1), Num2 - 1)
                ' If Shift is already held when the form opens, the digit and punctuation rows
                ' start in their shifted form; letter case is left to the Caps Lock check below
                ' and to the timer.
                If 按键状态.ShiftKeyDown Then
                    '上标字符赋予控件的标签属性
                    For Num3 = 1 To Len(str2(Num1))
                        If Num1 = 0 Then _
                         Me.Controls(Num3 - 1).Text = Mid(str2(Num1), Num3, 1)
                        If Num1 = 1 Then _
                         Me.Controls(Num3 + 10).Text = Mid(str2(Num1), Num3, 1)
                    Next
                End If
                ' Advancing only after a nonzero draw and leaving after row 3 gives exactly four
                ' successful passes, one per row.
                Num1 += 1
                If Num1 > 3 Then Exit Do
            End If
        Loop

        ' Upper-cases the letter keys at once when Caps Lock is already on, before the first timer
        ' tick.
        If 按键状态.CapsLock Then
            '单独测试是否字母大写
            大写字母()
        End If

    End Sub

    '监视大小写(为什么间隔为1否则欠佳？)
    Private Sub 大小写监视时钟_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 大小写监视时钟.Tick
        ' Redraws every key label and both toggle buttons on each tick, so the labels also follow
        ' Shift or Caps Lock changed on the physical keyboard. Letters are upper case whenever
        ' Caps Lock or Shift is down, including when both are; the symbol rows follow Shift alone.
        ' Flat style marks an active toggle and Standard an inactive one.
        If 按键状态.CapsLock And 按键状态.ShiftKeyDown Then
            大写字母()
            上标字符()
            大小写按钮.FlatStyle = FlatStyle.Flat
            Shift按钮.FlatStyle = FlatStyle.Flat
        ElseIf 按键状态.CapsLock And Not 按键状态.ShiftKeyDown Then
            大写字母()
            下标字符()
            大小写按钮.FlatStyle = FlatStyle.Flat
            Shift按钮.FlatStyle = FlatStyle.Standard
        ElseIf Not 按键状态.CapsLock And 按键状态.ShiftKeyDown Then
            大写字母()
            上标字符()
            大小写按钮.FlatStyle = FlatStyle.Standard
            Shift按钮.FlatStyle = FlatStyle.Flat
        ElseIf Not 按键状态.CapsLock And Not 按键状态.ShiftKeyDown Then
            小写字母()
            下标字符()
            大小写按钮.FlatStyle = FlatStyle.Standard
            Shift按钮.FlatStyle = FlatStyle.Standard
        End If
    End Sub

#Region "按钮事件"
    ''' <summary>
    ''' Every key, delete, Shift, Caps Lock and the form itself share this handler, which dispatches
    ''' on the sender's TabIndex by late binding: 1-47 are Btn1-Btn47, 48 deletes, 49 is Shift and
    ''' 50 is Caps Lock, so those tab indexes must stay in that order.
    ''' </summary>
    Private Sub 按钮单击(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Me.Click, Shift按钮.Click, 大小写按钮.Click, _
      Btn12.Click, Btn13.Click, Btn14.Click, Btn15.Click, Btn16.Click, Btn17.Click, _
      Btn18.Click, Btn19.Click, Btn20.Click, Btn21.Click, Btn22.Click, Btn23.Click, _
      Btn24.Click, Btn25.Click, Btn26.Click, Btn27.Click, Btn28.Click, Btn29.Click, _
      Btn30.Click, Btn31.Click, Btn32.Click, Btn33.Click, Btn34.Click, Btn35.Click, _
      Btn36.Click, Btn37.Click, Btn38.Click, Btn39.Click, Btn40.Click, Btn41.Click, _
      Btn42.Click, Btn43.Click, Btn44.Click, Btn45.Click, Btn46.Click, Btn47.Click, _
      Btn1.Click, Btn2.Click, Btn3.Click, Btn4.Click, Btn5.Click, Btn6.Click, _
      Btn7.Click, Btn8.Click, Btn9.Click, Btn10.Click, Btn11.Click, 删除按钮.Click

        Dim Text As String, zf As String
        ' Each key passes its own current label, so whatever shuffle and case are on display is
        ' exactly what gets typed.
        Select Case sender.tabIndex
            Case 1
                获取字符(Btn1.Text)
            Case 2
                获取字符(Btn2.Text)
            Case 3
                获取字符(Btn3.Text)
            Case 4
                获取字符(Btn4.Text)
            Case 5
                获取字符(Btn5.Text)
            Case 6
                获取字符(Btn6.Text)
            Case 7
                获取字符(Btn7.Text)
            Case 8
                获取字符(Btn8.Text)
            Case 9
                获取字符(Btn9.Text)
            Case 10
                获取字符(Btn10.Text)
            Case 11
                获取字符(Btn11.Text)
            Case 12
                获取字符(Btn12.Text)
            Case 13
                获取字符(Btn13.Text)
            Case 14
                获取字符(Btn14.Text)
            Case 15
                获取字符(Btn15.Text)
            Case 16
                获取字符(Btn16.Text)
            Case 17
                获取字符(Btn17.Text)
            Case 18
                获取字符(Btn18.Text)
            Case 19
                获取字符(Btn19.Text)
            Case 20
                获取字符(Btn20.Text)
            Case 21
                获取字符(Btn21.Text)
            Case 22
                获取字符(Btn22.Text)
            Case 23
                获取字符(Btn23.Text)
            Case 24
                获取字符(Btn24.Text)
            Case 25
                获取字符(Btn25.Text)
            Case 26
                获取字符(Btn26.Text)
            Case 27
                获取字符(Btn27.Text)
            Case 28
                获取字符(Btn28.Text)
            Case 29
                获取字符(Btn29.Text)
            Case 30
                获取字符(Btn30.Text)
            Case 31
                获取字符(Btn31.Text)
            Case 32
                获取字符(Btn32.Text)
            Case 33
                获取字符(Btn33.Text)
            Case 34
                获取字符(Btn34.Text)
            Case 35
                获取字符(Btn35.Text)
            Case 36
                获取字符(Btn36.Text)
            Case 37
                获取字符(Btn37.Text)
            Case 38
                获取字符(Btn38.Text)
            Case 39
                获取字符(Btn39.Text)
            Case 40
                获取字符(Btn40.Text)
            Case 41
                获取字符(Btn41.Text)
            Case 42
                获取字符(Btn42.Text)
            Case 43
                获取字符(Btn43.Text)
            Case 44
                获取字符(Btn44.Text)
            Case 45
                获取字符(Btn45.Text)
            Case 46
                获取字符(Btn46.Text)
            Case 47
                获取字符(Btn47.Text)
            Case 48
                ' The buffer is one longer than the text because GetWindowText counts the
                ' terminating null in cch; the extra trailing character is cut off afterwards.
                Text = Space(GetWindowTextLength(kjjb) + 1)
                GetWindowText(kjjb, Text, Text.Length)
                zf = Strings.Left(Text, Text.Length - 1)
                ' Empty text sends nothing; otherwise the text minus its last character replaces
                ' the whole contents, so "abc" becomes "ab".
                If zf.Length > 0 Then
                    SendMessage(kjjb, &HC, 0, Strings.Left(zf, zf.Length - 1))
                End If
            Case 49
                ' Works as a latch. While Btn1 or Btn2 shows a digit, Shift is not in effect, so
                ' it is pressed and left down; once the row shows symbols, the next click releases
                ' it. Two keys are checked because after the shuffle one of them may be the
                ' backquote, which is not numeric. The timer then relabels the keys.
                If IsNumeric(Btn1.Text) Or IsNumeric(Btn2.Text) Then
                    keybd_event(&HA0, 0, 0, 0) 'Shift
                Else
                    keybd_event(&HA0, 0, 2, 0) 'Shift
                End If
            Case 50
                ' A press followed by a release toggles Caps Lock; clicking it also releases any
                ' Shift left down by the Shift key.
                keybd_event(20, 0, 0, 0)       'CapsLock 键
                keybd_event(20, 0, 2, 0)
                If 按键状态.ShiftKeyDown Then
                    keybd_event(&HA0, 0, 2, 0)  'Shift
                End If
        End Select
        焦点按钮.Focus()

        ' The click sound plays after every handled click, including delete and both toggles.
        VelraTix.鼠标.鼠标按下声音()
    End Sub

    ''' <summary>
    ''' Highlights the key under the mouse with Popup style and a blue background. Shift and Caps
    ''' Lock have tab indexes 49 and 50, which match no case, so their look stays under the timer's
    ''' control.
    ''' </summary>
    Private Sub 按钮获得焦点(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Shift按钮.MouseEnter, 大小写按钮.MouseEnter, _
      Btn12.MouseEnter, Btn13.MouseEnter, Btn14.MouseEnter, Btn15.MouseEnter, Btn16.MouseEnter, Btn17.MouseEnter, _
      Btn18.MouseEnter, Btn19.MouseEnter, Btn20.MouseEnter, Btn21.MouseEnter, Btn22.MouseEnter, Btn23.MouseEnter, _
      Btn24.MouseEnter, Btn25.MouseEnter, Btn26.MouseEnter, Btn27.MouseEnter, Btn28.MouseEnter, Btn29.MouseEnter, _
      Btn30.MouseEnter, Btn31.MouseEnter, Btn32.MouseEnter, Btn33.MouseEnter, Btn34.MouseEnter, Btn35.MouseEnter, _
      Btn36.MouseEnter, Btn37.MouseEnter, Btn38.MouseEnter, Btn39.MouseEnter, Btn40.MouseEnter, Btn41.MouseEnter, _
      Btn42.MouseEnter, Btn43.MouseEnter, Btn44.MouseEnter, Btn45.MouseEnter, Btn46.MouseEnter, Btn47.MouseEnter, _
      Btn1.MouseEnter, Btn2.MouseEnter, Btn3.MouseEnter, Btn4.MouseEnter, Btn5.MouseEnter, Btn6.MouseEnter, _
      Btn7.MouseEnter, Btn8.MouseEnter, Btn9.MouseEnter, Btn10.MouseEnter, Btn11.MouseEnter, 删除按钮.MouseEnter

        Select Case sender.tabIndex
            Case 1
                Btn1.FlatStyle = FlatStyle.Popup
                Btn1.BackColor = Color.FromArgb(0, 180, 255)
            Case 2
                Btn2.FlatStyle = FlatStyle.Popup
                Btn2.BackColor = Color.FromArgb(0, 180, 255)
            Case 3
                Btn3.FlatStyle = FlatStyle.Popup
                Btn3.BackColor = Color.FromArgb(0, 180, 255)
            Case 4
                Btn4.FlatStyle = FlatStyle.Popup
                Btn4.BackColor = Color.FromArgb(0, 180, 255)
            Case 5
                Btn5.FlatStyle = FlatStyle.Popup
                Btn5.BackColor = Color.FromArgb(0, 180, 255)
            Case 6
                Btn6.FlatStyle = FlatStyle.Popup
                Btn6.BackColor = Color.FromArgb(0, 180, 255)
            Case 7
                Btn7.FlatStyle = FlatStyle.Popup
                Btn7.BackColor = Color.FromArgb(0, 180, 255)
            Case 8
                Btn8.FlatStyle = FlatStyle.Popup
                Btn8.BackColor = Color.FromArgb(0, 180, 255)
            Case 9
                Btn9.FlatStyle = FlatStyle.Popup
                Btn9.BackColor = Color.FromArgb(0, 180, 255)
            Case 10
                Btn10.FlatStyle = FlatStyle.Popup
                Btn10.BackColor = Color.FromArgb(0, 180, 255)
            Case 11
                Btn11.FlatStyle = FlatStyle.Popup
                Btn11.BackColor = Color.FromArgb(0, 180, 255)
            Case 12
                Btn12.FlatStyle = FlatStyle.Popup
                Btn12.BackColor = Color.FromArgb(0, 180, 255)
            Case 13
                Btn13.FlatStyle = FlatStyle.Popup
                Btn13.BackColor = Color.FromArgb(0, 180, 255)
            Case 14
                Btn14.FlatStyle = FlatStyle.Popup
                Btn14.BackColor = Color.FromArgb(0, 180, 255)
            Case 15
                Btn15.FlatStyle = FlatStyle.Popup
                Btn15.BackColor = Color.FromArgb(0, 180, 255)
            Case 16
                Btn16.FlatStyle = FlatStyle.Popup
                Btn16.BackColor = Color.FromArgb(0, 180, 255)
            Case 17
                Btn17.FlatStyle = FlatStyle.Popup
                Btn17.BackColor = Color.FromArgb(0, 180, 255)
            Case 18
                Btn18.FlatStyle = FlatStyle.Popup
                Btn18.BackColor = Color.FromArgb(0, 180, 255)
            Case 19
                Btn19.FlatStyle = FlatStyle.Popup
                Btn19.BackColor = Color.FromArgb(0, 180, 255)
            Case 20
                Btn20.FlatStyle = FlatStyle.Popup
                Btn20.BackColor = Color.FromArgb(0, 180, 255)
            Case 21
                Btn21.FlatStyle = FlatStyle.Popup
                Btn21.BackColor = Color.FromArgb(0, 180, 255)
            Case 22
                Btn22.FlatStyle = FlatStyle.Popup
                Btn22.BackColor = Color.FromArgb(0, 180, 255)
            Case 23
                Btn23.FlatStyle = FlatStyle.Popup
                Btn23.BackColor = Color.FromArgb(0, 180, 255)
            Case 24
                Btn24.FlatStyle = FlatStyle.Popup
                Btn24.BackColor = Color.FromArgb(0, 180, 255)
            Case 25
                Btn25.FlatStyle = FlatStyle.Popup
                Btn25.BackColor = Color.FromArgb(0, 180, 255)
            Case 26
                Btn26.FlatStyle = FlatStyle.Popup
                Btn26.BackColor = Color.FromArgb(0, 180, 255)
            Case 27
                Btn27.FlatStyle = FlatStyle.Popup
                Btn27.BackColor = Color.FromArgb(0, 180, 255)
            Case 28
                Btn28.FlatStyle = FlatStyle.Popup
                Btn28.BackColor = Color.FromArgb(0, 180, 255)
            Case 29
                Btn29.FlatStyle = FlatStyle.Popup
                Btn29.BackColor = Color.FromArgb(0, 180, 255)
            Case 30
                Btn30.FlatStyle = FlatStyle.Popup
                Btn30.BackColor = Color.FromArgb(0, 180, 255)
            Case 31
                Btn31.FlatStyle = FlatStyle.Popup
                Btn31.BackColor = Color.FromArgb(0, 180, 255)
            Case 32
                Btn32.FlatStyle = FlatStyle.Popup
                Btn32.BackColor = Color.FromArgb(0, 180, 255)
            Case 33
                Btn33.FlatStyle = FlatStyle.Popup
                Btn33.BackColor = Color.FromArgb(0, 180, 255)
            Case 34
                Btn34.FlatStyle = FlatStyle.Popup
                Btn34.BackColor = Color.FromArgb(0, 180, 255)
            Case 35
                Btn35.FlatStyle = FlatStyle.Popup
                Btn35.BackColor = Color.FromArgb(0, 180, 255)
            Case 36
                Btn36.FlatStyle = FlatStyle.Popup
                Btn36.BackColor = Color.FromArgb(0, 180, 255)
            Case 37
                Btn37.FlatStyle = FlatStyle.Popup
                Btn37.BackColor = Color.FromArgb(0, 180, 255)
            Case 38
                Btn38.FlatStyle = FlatStyle.Popup
                Btn38.BackColor = Color.FromArgb(0, 180, 255)
            Case 39
                Btn39.FlatStyle = FlatStyle.Popup
                Btn39.BackColor = Color.FromArgb(0, 180, 255)
            Case 40
                Btn40.FlatStyle = FlatStyle.Popup
                Btn40.BackColor = Color.FromArgb(0, 180, 255)
            Case 41
                Btn41.FlatStyle = FlatStyle.Popup
                Btn41.BackColor = Color.FromArgb(0, 180, 255)
            Case 42
                Btn42.FlatStyle = FlatStyle.Popup
                Btn42.BackColor = Color.FromArgb(0, 180, 255)
            Case 43
                Btn43.FlatStyle = FlatStyle.Popup
                Btn43.BackColor = Color.FromArgb(0, 180, 255)
            Case 44
                Btn44.FlatStyle = FlatStyle.Popup
                Btn44.BackColor = Color.FromArgb(0, 180, 255)
            Case 45
                Btn45.FlatStyle = FlatStyle.Popup
                Btn45.BackColor = Color.FromArgb(0, 180, 255)
            Case 46
                Btn46.FlatStyle = FlatStyle.Popup
                Btn46.BackColor = Color.FromArgb(0, 180, 255)
            Case 47
                Btn47.FlatStyle = FlatStyle.Popup
                Btn47.BackColor = Color.FromArgb(0, 180, 255)
            Case 48
                删除按钮.FlatStyle = FlatStyle.Popup
                删除按钮.BackColor = Color.FromArgb(0, 180, 255)
        End Select
    End Sub

    ''' <summary>
    ''' Undoes the hover highlight by restoring Standard style and the grey background, then returns
    ''' focus to 焦点按钮 so no key keeps it after the mouse leaves.
    ''' </summary>
    Private Sub 按钮失去焦点(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles Shift按钮.MouseLeave, 大小写按钮.MouseLeave, _
      Btn12.MouseLeave, Btn13.MouseLeave, Btn14.MouseLeave, Btn15.MouseLeave, Btn16.MouseLeave, Btn17.MouseLeave, _
      Btn18.MouseLeave, Btn19.MouseLeave, Btn20.MouseLeave, Btn21.MouseLeave, Btn22.MouseLeave, Btn23.MouseLeave, _
      Btn24.MouseLeave, Btn25.MouseLeave, Btn26.MouseLeave, Btn27.MouseLeave, Btn28.MouseLeave, Btn29.MouseLeave, _
      Btn30.MouseLeave, Btn31.MouseLeave, Btn32.MouseLeave, Btn33.MouseLeave, Btn34.MouseLeave, Btn35.MouseLeave, _
      Btn36.MouseLeave, Btn37.MouseLeave, Btn38.MouseLeave, Btn39.MouseLeave, Btn40.MouseLeave, Btn41.MouseLeave, _
      Btn42.MouseLeave, Btn43.MouseLeave, Btn44.MouseLeave, Btn45.MouseLeave, Btn46.MouseLeave, Btn47.MouseLeave, _
      Btn1.MouseLeave, Btn2.MouseLeave, Btn3.MouseLeave, Btn4.MouseLeave, Btn5.MouseLeave, Btn6.MouseLeave, _
      Btn7.MouseLeave, Btn8.MouseLeave, Btn9.MouseLeave, Btn10.MouseLeave, Btn11.MouseLeave, 删除按钮.MouseLeave

        Select Case sender.tabIndex
            Case 1
                Btn1.FlatStyle = FlatStyle.Standard
                Btn1.BackColor = Color.FromArgb(218, 218, 218)
            Case 2
                Btn2.FlatStyle = FlatStyle.Standard
                Btn2.BackColor = Color.FromArgb(218, 218, 218)
            Case 3
                Btn3.FlatStyle = FlatStyle.Standard
                Btn3.BackColor = Color.FromArgb(218, 218, 218)
            Case 4
                Btn4.FlatStyle = FlatStyle.Standard
                Btn4.BackColor = Color.FromArgb(218, 218, 218)
            Case 5
                Btn5.FlatStyle = FlatStyle.Standard
                Btn5.BackColor = Color.FromArgb(218, 218, 218)
            Case 6
                Btn6.FlatStyle = FlatStyle.Standard
                Btn6.BackColor = Color.FromArgb(218, 218, 218)
            Case 7
                Btn7.FlatStyle = FlatStyle.Standard
                Btn7.BackColor = Color.FromArgb(218, 218, 218)
            Case 8
                Btn8.FlatStyle = FlatStyle.Standard
                Btn8.BackColor = Color.FromArgb(218, 218, 218)
            Case 9
                Btn9.FlatStyle = FlatStyle.Standard
                Btn9.BackColor = Color.FromArgb(218, 218, 218)
            Case 10
                Btn10.FlatStyle = FlatStyle.Standard
                Btn10.BackColor = Color.FromArgb(218, 218, 218)
            Case 11
                Btn11.FlatStyle = FlatStyle.Standard
                Btn11.BackColor = Color.FromArgb(218, 218, 218)
            Case 12
                Btn12.FlatStyle = FlatStyle.Standard
                Btn12.BackColor = Color.FromArgb(218, 218, 218)
            Case 13
                Btn13.FlatStyle = FlatStyle.Standard
                Btn13.BackColor = Color.FromArgb(218, 218, 218)
            Case 14
                Btn14.FlatStyle = FlatStyle.Standard
                Btn14.BackColor = Color.FromArgb(218, 218, 218)
            Case 15
                Btn15.FlatStyle = FlatStyle.Standard
                Btn15.BackColor = Color.FromArgb(218, 218, 218)
            Case 16
                Btn16.FlatStyle = FlatStyle.Standard
                Btn16.BackColor = Color.FromArgb(218, 218, 218)
            Case 17
                Btn17.FlatStyle = FlatStyle.Standard
                Btn17.BackColor = Color.FromArgb(218, 218, 218)
            Case 18
                Btn18.FlatStyle = FlatStyle.Standard
                Btn18.BackColor = Color.FromArgb(218, 218, 218)
            Case 19
                Btn19.FlatStyle = FlatStyle.Standard
                Btn19.BackColor = Color.FromArgb(218, 218, 218)
            Case 20
                Btn20.FlatStyle = FlatStyle.Standard
                Btn20.BackColor = Color.FromArgb(218, 218, 218)
            Case 21
                Btn21.FlatStyle = FlatStyle.Standard
                Btn21.BackColor = Color.FromArgb(218, 218, 218)
            Case 22
                Btn22.FlatStyle = FlatStyle.Standard
                Btn22.BackColor = Color.FromArgb(218, 218, 218)
            Case 23
                Btn23.FlatStyle = FlatStyle.Standard
                Btn23.BackColor = Color.FromArgb(218, 218, 218)
            Case 24
                Btn24.FlatStyle = FlatStyle.Standard
                Btn24.BackColor = Color.FromArgb(218, 218, 218)
            Case 25
                Btn25.FlatStyle = FlatStyle.Standard
                Btn25.BackColor = Color.FromArgb(218, 218, 218)
            Case 26
                Btn26.FlatStyle = FlatStyle.Standard
                Btn26.BackColor = Color.FromArgb(218, 218, 218)
            Case 27
                Btn27.FlatStyle = FlatStyle.Standard
                Btn27.BackColor = Color.FromArgb(218, 218, 218)
            Case 28
                Btn28.FlatStyle = FlatStyle.Standard
                Btn28.BackColor = Color.FromArgb(218, 218, 218)
            Case 29
                Btn29.FlatStyle = FlatStyle.Standard
                Btn29.BackColor = Color.FromArgb(218, 218, 218)
            Case 30
                Btn30.FlatStyle = FlatStyle.Standard
                Btn30.BackColor = Color.FromArgb(218, 218, 218)
            Case 31
                Btn31.FlatStyle = FlatStyle.Standard
                Btn31.BackColor = Color.FromArgb(218, 218, 218)
            Case 32
                Btn32.FlatStyle = FlatStyle.Standard
                Btn32.BackColor = Color.FromArgb(218, 218, 218)
            Case 33
                Btn33.FlatStyle = FlatStyle.Standard
                Btn33.BackColor = Color.FromArgb(218, 218, 218)
            Case 34
                Btn34.FlatStyle = FlatStyle.Standard
                Btn34.BackColor = Color.FromArgb(218, 218, 218)
            Case 35
                Btn35.FlatStyle = FlatStyle.Standard
                Btn35.BackColor = Color.FromArgb(218, 218, 218)
            Case 36
                Btn36.FlatStyle = FlatStyle.Standard
                Btn36.BackColor = Color.FromArgb(218, 218, 218)
            Case 37
                Btn37.FlatStyle = FlatStyle.Standard
                Btn37.BackColor = Color.FromArgb(218, 218, 218)
            Case 38
                Btn38.FlatStyle = FlatStyle.Standard
                Btn38.BackColor = Color.FromArgb(218, 218, 218)
            Case 39
                Btn39.FlatStyle = FlatStyle.Standard
                Btn39.BackColor = Color.FromArgb(218, 218, 218)
            Case 40
                Btn40.FlatStyle = FlatStyle.Standard
                Btn40.BackColor = Color.FromArgb(218, 218, 218)
            Case 41
                Btn41.FlatStyle = FlatStyle.Standard
                Btn41.BackColor = Color.FromArgb(218, 218, 218)
            Case 42
                Btn42.FlatStyle = FlatStyle.Standard
                Btn42.BackColor = Color.FromArgb(218, 218, 218)
            Case 43
                Btn43.FlatStyle = FlatStyle.Standard
                Btn43.BackColor = Color.FromArgb(218, 218, 218)
            Case 44
                Btn44.FlatStyle = FlatStyle.Standard
                Btn44.BackColor = Color.FromArgb(218, 218, 218)
            Case 45
                Btn45.FlatStyle = FlatStyle.Standard
                Btn45.BackColor = Color.FromArgb(218, 218, 218)
            Case 46
                Btn46.FlatStyle = FlatStyle.Standard
                Btn46.BackColor = Color.FromArgb(218, 218, 218)
            Case 47
                Btn47.FlatStyle = FlatStyle.Standard
                Btn47.BackColor = Color.FromArgb(218, 218, 218)
            Case 48
                删除按钮.FlatStyle = FlatStyle.Standard
                删除按钮.BackColor = Color.FromArgb(218, 218, 218)
        End Select

        焦点按钮.Focus()
    End Sub
#End Region

    '向句柄控件传送字符串
    Private Sub 获取字符(ByVal zf As String)
        ' Reads the target's current text and writes it back with the character added. Because
        ' WM_SETTEXT replaces the whole contents, the character always lands at the end, not at
        ' the caret.
        Dim Text As String, zfc As String
        ' The symbol row shows a full-width ampersand because Windows Forms treats a plain "&" in
        ' a control's text as a mnemonic marker by default; it is mapped back to ASCII before
        ' sending.
        If zf = "＆" Then zf = "&"
        Text = Space(GetWindowTextLength(kjjb) + 1)
        GetWindowText(kjjb, Text, Text.Length)
        zfc = Strings.Left(Text, Text.Length - 1)

        ' With zfcd = 6, current text "abc123" gets nothing added, while "abc12" receives the
        ' character as its sixth.
        If zfcd = 0 Then
            SendMessage(kjjb, &HC, 0, zfc + zf)
        ElseIf zfcd > 0 Then
            If zfc.Length < zfcd Then SendMessage(kjjb, &HC, 0, zfc + zf)
        End If
    End Sub

    '控件上标标签为上标字符
    Private Sub 上标字符()
        ' Copies the shuffled shifted rows onto the first two key rows, using the same control
        ' offsets as Load (0 and 11).
        Dim Num1 As Int16
        For Num1 = 1 To Len(str2(0))
            Me.Controls(Num1 - 1).Text = Mid(str2(0), Num1, 1)
        Next
        For Num1 = 1 To Len(str2(1))
            Me.Controls(Num1 + 10).Text = Mid(str2(1), Num1, 1)
        Next
    End Sub

    '控件上标标签为下标字符
    Private Sub 下标字符()
        ' Restores the unshifted digits and punctuation from str1; the letter rows are left alone
        ' and keep whatever case was last applied.
        Dim Num1 As Int16
        For Num1 = 1 To Len(str1(0))
            Me.Controls(Num1 - 1).Text = Mid(str1(0), Num1, 1)
        Next
        For Num1 = 1 To Len(str1(1))
            Me.Controls(Num1 + 10).Text = Mid(str1(1), Num1, 1)
        Next
    End Sub

    '指定控件上标标签为大写字母
    Private Sub 大写字母()
        ' Upper-cases the current labels of controls 21-46, the two letter rows, in place, so the
        ' shuffled order survives.
        Dim Num1 As Integer
        For Num1 = 21 To 46
            Me.Controls(Num1).Text = _
             Me.Controls(Num1).Text.ToUpper
        Next
    End Sub

    '指定控件上标标签为小写字母
    Private Sub 小写字母()
        ' Lower-cases the same 21-46 range in place, undoing 大写字母 without touching the order.
        Dim Num1 As Integer
        For Num1 = 21 To 46
            Me.Controls(Num1).Text = _
             Me.Controls(Num1).Text.ToLower
        Next
    End Sub

    ''' <summary>
    ''' Recolours the close label while the mouse is over it; 关闭_MouseLeave puts the other colour
    ''' back.
    ''' </summary>
    Private Sub 关闭_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭.MouseEnter
        关闭.ForeColor = Color.FromArgb(0, 64, 64, 64)
    End Sub

    Private Sub 关闭_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭.MouseLeave
        关闭.ForeColor = Color.FromArgb(0, 192, 192, 255)
    End Sub

    ''' <summary>
    ''' Closing through this label runs the same FormClosed path as deactivation, so any held Shift
    ''' is released here too.
    ''' </summary>
    Private Sub 关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭.Click
        Me.Close()
    End Sub

End Class
End Namespace
