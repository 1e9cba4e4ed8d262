' Provides shared helpers for a desktop utility. It can shut down, log off, restart, hibernate or
' lock the machine, either at once or after a countdown with warning sounds. It also queries
' hardware and the OS, speaks the time or a number from embedded wav clips, repeats alert sounds,
' converts Unix timestamps, measures idle time and writes numbers as Chinese financial numerals.
' The power wrappers and the alert-sound methods store their settings in shared fields and start a
' Windows Forms timer; the matching Tick handler counts ticks, plays a clip, and acts or stops
' once its count is reached. The two voice read-outs each run on a new thread guarded by a shared
' busy flag, and the number reader and the numeral converter use the same place-value walk over
' the digits.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace VelraTix
''' <summary>
''' Every member is Shared, so timers, counters and busy flags are process-wide: there is one
''' countdown per power action and one read-out of each kind at a time for the whole program.
''' </summary>
Public Class 系统
#Region "电源操作"
#Region "关机相关API"
    ''' <summary>
    ''' Returns a pseudo-handle for this process, used in DoExitWin only to open the process token.
    ''' </summary>
    <DllImport("kernel32.dll", ExactSpelling:=True)>
    Friend Shared Function GetCurrentProcess() As IntPtr
    End Function

    <DllImport("advapi32.dll", ExactSpelling:=True, SetLastError:=True)>
    Friend Shared Function OpenProcessToken(ByVal h As IntPtr, ByVal acc As Integer, ByRef phtok As IntPtr) As Boolean
    End Function

    <DllImport("advapi32.dll", SetLastError:=True)>
    Friend Shared Function LookupPrivilegeValue(ByVal host As String, ByVal name As String, ByRef pluid As Long) As Boolean
    End Function

    ''' <summary>
    ''' Mirrors the native structure holding a privilege count followed by one LUID and attribute
    ''' pair; Pack=1 keeps the 8-byte Luid at offset 4, right after the 4-byte Count, instead of the
    ''' offset 8 that default alignment would give.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, pack:=1)> Friend Structure TokPriv1Luid
        Dim Count As Integer
        Dim Luid As Long
        Dim Attr As Integer
    End Structure


    ''' <summary>
    ''' DoExitWin passes len 0 and null prev and relen pointers, so the previous privilege state is
    ''' never asked for.
    ''' </summary>
    <DllImport("advapi32.dll", ExactSpelling:=True, SetLastError:=True)>
    Friend Shared Function AdjustTokenPrivileges(ByVal htok As IntPtr, ByVal disall As Boolean,
    ByRef newst As TokPriv1Luid, ByVal len As Integer, ByVal prev As IntPtr, ByVal relen As IntPtr) As Boolean
    End Function

    <DllImport("kernel32.dll", ExactSpelling:=True)>
    Friend Shared Function CloseHandle(ByVal h As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' The second argument is the reason code, which DoExitWin always passes as 0; flg comes from
    ''' the caller.
    ''' </summary>
    <DllImport("user32.dll", ExactSpelling:=True, SetLastError:=True)>
    Friend Shared Function ExitWindowsEx(ByVal flg As Integer, ByVal rea As Integer) As Boolean
    End Function
#End Region

    ''' <summary>
    ''' Enables the shutdown privilege on this process's token and then asks Windows to end the
    ''' session with flg. 关机, 注销 and 重启 and their timer handlers all come here, with &amp;HC,
    ''' &amp;H4 and &amp;H6. No native result is checked, so ExitWindowsEx is attempted even if
    ''' opening or adjusting the token failed, and the caller is told nothing either way.
    ''' </summary>
    Private Shared Sub DoExitWin(ByVal flg As Integer)
        Dim h As IntPtr = GetCurrentProcess()
        Dim phtok As IntPtr = IntPtr.Zero
        ' phtok is needed only until AdjustTokenPrivileges returns, which is why the handle is
        ' closed before ExitWindowsEx is called.
        OpenProcessToken(h, &H20 Or &H8, phtok)
        Dim tkp As TokPriv1Luid
        ' Count must be 1 because the structure holds exactly one LUID and attribute pair; Luid
        ' starts at 0 until the lookup below fills it.
        tkp.Count = 1
        tkp.Luid = 0
        tkp.Attr = &H2
        ' Passing Nothing as the host looks the privilege up on the local system, and the LUID is
        ' written straight into tkp.Luid by reference.
        LookupPrivilegeValue(Nothing, "SeShutdownPrivilege", tkp.Luid)
        AdjustTokenPrivileges(phtok, False, tkp, 0, IntPtr.Zero, IntPtr.Zero)
        CloseHandle(phtok)
        ExitWindowsEx(flg, 0)
    End Sub

#Region "清理内存"

    <DllImport("kernel32.dll", EntryPoint:="SetProcessWorkingSetSize")>
    Private Shared Function SetProcessWorkingSetSize(ByVal process As IntPtr, ByVal minSize As Integer, ByVal maxSize As Integer) As Integer
    End Function
#End Region

#Region "电源定时"
    ''' <summary>
    ''' Each power action has its own Windows Forms timer, which raises Tick on the UI thread.
    ''' Different actions can count down at the same time, and a second call for the same action
    ''' re-arms the same timer.
    ''' </summary>
    Private Shared WithEvents 关机时钟 As New Timer()

    Private Shared WithEvents 注销时钟 As New Timer()
    Private Shared WithEvents 重启时钟 As New Timer()
    Private Shared WithEvents 睡眠时钟 As New Timer()
    Private Shared WithEvents 锁定时钟 As New Timer()

    ''' <summary>
    ''' Countdown length in seconds for each action, stored by the public wrapper and halved into a
    ''' tick count by the Tick handler.
    ''' </summary>
    Private Shared 关机提醒时间 As Integer
    Private Shared 注销提醒时间 As Integer
    Private Shared 重启提醒时间 As Integer
    Private Shared 睡眠提醒时间 As Integer
    Private Shared 锁定提醒时间 As Integer

    ''' <summary>
    ''' Sound choice for each action: 0, 1 and 2 pick one of three embedded clips, and any other
    ''' value makes the countdown silent.
    ''' </summary>
    Private Shared 关机提醒声音 As Integer
    Private Shared 注销提醒声音 As Integer
    Private Shared 重启提醒声音 As Integer
    Private Shared 睡眠提醒声音 As Integer
    Private Shared 锁定提醒声音 As Integer

    Private Shared Sub 关机时钟_Tick(sender As Object, e As EventArgs) Handles 关机时钟.Tick
        ' Static keeps the count between Tick calls. It is reset only when the action fires, so
        ' re-arming the timer mid-countdown does not restart the count.
        Static 计数1睡 As Integer
        计数1睡 += 1
        ' The sound plays before the threshold check, so the last warning starts on the same tick
        ' as the action.
        Select Case 关机提醒声音
            Case 0
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.当声.wav"), AudioPlayMode.Background)
            Case 1
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.咚声.wav"), AudioPlayMode.Background)
            Case 2
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.嘀嘀嘀.wav"), AudioPlayMode.Background)
        End Select
        ' Ticks arrive every 2000 ms, so the action runs on tick 关机提醒时间 \ 2, or on the first
        ' tick when that is 0 or already passed by a re-arm. For example, 61 seconds gives 30
        ' ticks, about 60 s after start, with a warning sound on every tick including the last.
        If 计数1睡 >= 关机提醒时间 \ 2 Then
            DoExitWin(&HC)
            关机时钟.Stop()
            计数1睡 = 0
        End If
    End Sub

    ''' <summary>
    ''' Log-off countdown, following the shutdown handler's pattern with its own static counter and
    ''' the &amp;H4 flag.
    ''' </summary>
    Private Shared Sub 注销时钟_Tick(sender As Object, e As EventArgs) Handles 注销时钟.Tick
        Static 计数2睡 As Integer
        计数2睡 += 1
        Select Case 注销提醒声音
            Case 0
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.当声.wav"), AudioPlayMode.Background)
            Case 1
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.咚声.wav"), AudioPlayMode.Background)
            Case 2
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.嘀嘀嘀.wav"), AudioPlayMode.Background)
        End Select
        ' Integer division gives the tick count: 注销提醒时间 of 10 fires on tick 5, about 10 seconds
        ' after the timer starts, and 11 also gives 5 ticks.
        If 计数2睡 >= 注销提醒时间 \ 2 Then
            DoExitWin(&H4)
            注销时钟.Stop()
            计数2睡 = 0
        End If
    End Sub

    ''' <summary>
    ''' Restart countdown, the same pattern with its own counter and the &amp;H6 flag.
    ''' </summary>
    Private Shared Sub 重启时钟_Tick(sender As Object, e As EventArgs) Handles 重启时钟.Tick
        Static 计数3睡 As Integer
        计数3睡 += 1
        Select Case 重启提醒声音
            Case 0
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.当声.wav"), AudioPlayMode.Background)
            Case 1
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.咚声.wav"), AudioPlayMode.Background)
            Case 2
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.嘀嘀嘀.wav"), AudioPlayMode.Background)
        End Select
        If 计数3睡 >= 重启提醒时间 \ 2 Then
            DoExitWin(&H6)
            重启时钟.Stop()
            计数3睡 = 0
        End If
    End Sub

    ''' <summary>
    ''' Hibernate countdown. The action is a rundll32 command rather than ExitWindowsEx, so no token
    ''' privilege is adjusted on this path.
    ''' </summary>
    Private Shared Sub 睡眠时钟_Tick(sender As Object, e As EventArgs) Handles 睡眠时钟.Tick
        Static 计数4睡 As Integer
        计数4睡 += 1
        Select Case 睡眠提醒声音
            Case 0
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.当声.wav"), AudioPlayMode.Background)
            Case 1
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.咚声.wav"), AudioPlayMode.Background)
            Case 2
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.嘀嘀嘀.wav"), AudioPlayMode.Background)
        End Select
        If 计数4睡 >= 睡眠提醒时间 \ 2 Then
            Dim sleepcmd As String = "powrprof.dll,SetSuspendState Hibernate"
            ' Shell starts rundll32 and returns without waiting. The timer is therefore stopped as
            ' soon as the command is launched, not after the machine suspends.
            Shell("rundll32.exe " + sleepcmd, AppWinStyle.MinimizedFocus)
            睡眠时钟.Stop()
            计数4睡 = 0
        End If
    End Sub

    ''' <summary>
    ''' Lock countdown through LockWorkStation. The session and this program keep running after the
    ''' lock, so a later call can arm the timer again.
    ''' </summary>
    Private Shared Sub 锁定时钟_Tick(sender As Object, e As EventArgs) Handles 锁定时钟.Tick
        Static 计数5睡 As Integer
        计数5睡 += 1
        Select Case 锁定提醒声音
            Case 0
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.当声.wav"), AudioPlayMode.Background)
            Case 1
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.咚声.wav"), AudioPlayMode.Background)
            Case 2
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.嘀嘀嘀.wav"), AudioPlayMode.Background)
        End Select
        If 计数5睡 >= 锁定提醒时间 \ 2 Then
            Dim LockWorkStation As String = "user32.dll,LockWorkStation"
            Shell("rundll32.exe " + LockWorkStation, AppWinStyle.MinimizedFocus)
            锁定时钟.Stop()
            计数5睡 = 0
        End If
    End Sub
#End Region

#Region "关机"
    ''' <summary>
    ''' 执行关机操作
    ''' </summary>
    ''' <param name="sftx">是否提醒</param>
    ''' <param name="txsy">选择提醒声音</param>
    ''' <param name="txsj">提醒一次的时间（秒）</param>
    Public Shared Sub 关机(ByVal sftx As Boolean, ByVal txsj As Integer, ByVal txsy As Integer)
        ' With sftx True the method only stores the settings, arms the timer and returns; the
        ' shutdown comes later from the UI thread's Tick. With False it shuts down at once and
        ' ignores txsj and txsy.
        If sftx Then
            关机提醒时间 = txsj
            关机提醒声音 = txsy
            关机时钟.Interval = 2000
            关机时钟.Enabled = True
        Else
            DoExitWin(&HC)
        End If
    End Sub
#End Region

#Region "注销"
    ''' <summary>
    ''' 执行注销操作
    ''' </summary>
    ''' <param name="sftx">是否提醒</param>
    ''' <param name="txsy">选择提醒声音</param>
    ''' <param name="txsj">提醒一次的时间（秒）</param>
    Public Shared Sub 注销(ByVal sftx As Boolean, ByVal txsj As Integer, ByVal txsy As Integer)

        ' Same split as 关机: a delayed log-off through 注销时钟, or an immediate DoExitWin(&H4).
        If sftx Then
            注销提醒时间 = txsj
            注销提醒声音 = txsy
            注销时钟.Interval = 2000
            注销时钟.Enabled = True
        Else
            DoExitWin(&H4)
        End If
    End Sub
#End Region

#Region "重启"
    ''' <summary>
    ''' 执行重启操作
    ''' </summary>
    ''' <param name="sftx">是否提醒</param>
    ''' <param name="txsy">选择提醒声音</param>
    ''' <param name="txsj">提醒一次的时间（秒）</param>
    Public Shared Sub 重启(ByVal sftx As Boolean, ByVal txsj As Integer, ByVal txsy As Integer)
        ' Same split for restart: delayed through 重启时钟, or an immediate DoExitWin(&H6).
        If sftx Then
            重启提醒时间 = txsj
            重启提醒声音 = txsy
            重启时钟.Interval = 2000
            重启时钟.Enabled = True
        Else
            DoExitWin(&H6)
        End If
    End Sub
#End Region

#Region "睡眠"
    ''' <summary>
    ''' 执行睡眠操作
    ''' </summary>
    ''' <param name="sftx">是否提醒</param>
    ''' <param name="txsy">选择提醒声音</param>
    ''' <param name="txsj">提醒一次的时间（秒）</param>
    Public Shared Sub 睡眠(ByVal sftx As Boolean, ByVal txsj As Integer, ByVal txsy As Integer)
        ' The delayed path runs the same rundll32 command later from 睡眠时钟_Tick.
        If sftx Then
            睡眠提醒时间 = txsj
            睡眠提醒声音 = txsy
            睡眠时钟.Interval = 2000
            睡眠时钟.Enabled = True
        Else
            Dim sleepcmd As String = "powrprof.dll,SetSuspendState Hibernate"
            Shell("rundll32.exe " + sleepcmd, AppWinStyle.MinimizedFocus)
        End If
    End Sub
#End Region

#Region "锁定电脑"
    ''' <summary>
    ''' 执行锁定电脑
    ''' </summary>
    ''' <param name="sftx">是否提醒</param>
    ''' <param name="txsy">选择提醒声音</param>
    ''' <param name="txsj">提醒一次的时间（秒）</param>
    Public Shared Sub 锁定(ByVal sftx As Boolean, ByVal txsj As Integer, ByVal txsy As Integer)
        ' The delayed path runs the same LockWorkStation command later from 锁定时钟_Tick.
        If sftx Then
            锁定提醒时间 = txsj
            锁定提醒声音 = txsy
            锁定时钟.Interval = 2000
            锁定时钟.Enabled = True
        Else
            Dim LockWorkStation As String = "user32.dll,LockWorkStation"
            Shell("rundll32.exe " + LockWorkStation, AppWinStyle.MinimizedFocus)
        End If
    End Sub
#End Region
#End Region

#Region "系统信息"
#Region "系统版本"
    ''' <summary>
    ''' 返回系统版本信息
    ''' </summary>
    Public Shared Function 版本()
        ' OSVersion.ToString() has the form "Microsoft Windows NT " plus the version, so Mid from
        ' 1-based position 22 takes the first three characters of the version. "Microsoft Windows
        ' NT 6.1.7601 Service Pack 1" gives "6.1". With no As clause, the string comes back typed
        ' as Object.
        Return Mid(Environment.OSVersion.ToString(), 22, 3)
    End Function
#End Region

#Region "系统位数"
    ''' <summary>
    ''' 返回系统是32位还是64位
    ''' </summary>
    Public Shared Function 位数() As Integer
        ' ProgramFiles(x86) is defined only on 64-bit Windows. When it is missing,
        ' GetEnvironmentVariable returns Nothing, and VB's string = treats Nothing as equal to "",
        ' so a missing and an empty variable both count as 32-bit.
        Dim 当前系统 As String = Environment.GetEnvironmentVariable("ProgramFiles(x86)")
        If 当前系统 = "" Then
            Return 32
        Else
            Return 64
        End If
    End Function
#End Region

#Region "硬盘信息"
#Region "获取硬盘型号"
    ''' <summary>
    ''' 获取当前主板的第一颗硬盘的型号
    ''' </summary>
    Public Shared Function 获取硬盘型号() As String
        ' Any failure returns the literal "unknow", including a disk with no Model value, since
        ' ToString on a Nothing value throws. A machine with no Win32_DiskDrive instances returns
        ' "" instead.
        Try
            Dim 硬盘型号 As String = ""
            Dim 管理类 As New System.Management.ManagementClass("Win32_DiskDrive")
            Dim 管理集 As System.Management.ManagementObjectCollection = 管理类.GetInstances()
            ' Only the first instance in WMI enumeration order is read; Exit For stops the loop
            ' after it.
            For Each m As System.Management.ManagementObject In 管理集
                硬盘型号 = m.Properties("Model").Value.ToString()
                硬盘型号 = 硬盘型号.Replace(" ", "") '去除空格
                Exit For
            Next
            管理集 = Nothing
            管理类 = Nothing
            Return 硬盘型号
        Catch ex As Exception
            Return "unknow"
        End Try
    End Function
#End Region

#Region "获取硬盘ID"
    ''' <summary>
    ''' 获取当前主板的第一颗硬盘的ID
    ''' </summary>
    Public Shared Function 获取硬盘ID() As String
        Try
            ' Returns the SerialNumber of the first Win32_PhysicalMedia instance with spaces
            ' removed. No instances give "", and any exception gives "unknow", as in 获取硬盘型号.
            Dim 硬盘ID As System.Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
            Dim hid As String = ""
            For Each mo2 As System.Management.ManagementObject In 硬盘ID.Get()
                hid = mo2.Properties("SerialNumber").Value.ToString()
                hid = hid.Replace(" ", "") '去除空格
                Exit For
            Next
            Return hid
        Catch ex As Exception
            Return "unknow"
        End Try
    End Function
#End Region
#End Region

#Region "获取CPU序列号"
    ''' <summary>
    ''' 获取CPU序列号
    ''' </summary>
    Public Shared Function 获取CPU序列号() As String
        Try
            Dim cUP As String = ""
            ' The ProcessorId of the first Win32_Processor instance is returned as reported,
            ' without the space stripping used for the disk values.
            Dim 管理类 As New System.Management.ManagementClass("Win32_Processor")
            Dim 管理集 As System.Management.ManagementObjectCollection = 管理类.GetInstances()
            For Each m As System.Management.ManagementObject In 管理集
                cUP = m.Properties("ProcessorId").Value.ToString()
                Exit For
            Next
            管理集 = Nothing
            管理类 = Nothing
            Return cUP
        Catch ex As Exception
            Return "unknow"
        End Try
    End Function
#End Region

#End Region

#Region "清理内存"
    ''' <summary>
    ''' Reads this process's MaxWorkingSet and writes the same value back, so Process applies the
    ''' working-set limit to the process again. Any exception, for example from missing rights, is
    ''' discarded.
    ''' </summary>
    Public Shared Sub 清理内存()
        Try
            Dim currentProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()
            currentProcess.MaxWorkingSet = System.Diagnostics.Process.GetCurrentProcess().MaxWorkingSet
            currentProcess.Dispose()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "时间操作"
#Region "语音报时"
    ''' <summary>
    ''' Busy flag for the time read-out. It is set before the thread starts and cleared by PlayTime
    ''' on both of its exits, so calls made while a read-out plays are ignored.
    ''' </summary>
    Private Shared sfksbs As Boolean

    Public Shared Sub 语音报时()
        If sfksbs = False Then
            sfksbs = True
            Try
                ' The read-out sleeps for several seconds between clips, so it runs on its own
                ' thread to keep the caller free.
                Dim t As New Threading.Thread(AddressOf 系统.PlayTime)
                t.Start()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Speaks the current time as a fixed sequence of clips: a chime, an intro clip, a part-of-day
    ''' clip, the hour, a separator, the tens and units of the minute, then a closing clip. Each
    ''' Play starts in the background, and the Sleep after it leaves time for that clip before the
    ''' next Play call.
    ''' </summary>
    Private Shared Sub PlayTime()
        Dim isEndPlay As Boolean = False
        My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.叮咚.wav"), AudioPlayMode.Background)
        System.Threading.Thread.Sleep(2000)
        My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.TIMENOW.wav"), AudioPlayMode.Background)
        System.Threading.Thread.Sleep(2000)
        ' Part-of-day bands: hours 0–5 use AM0, 6–11 AM1, 12–17 PM and 18–23 EM.
        If DateTime.Now.Hour >= 0 AndAlso DateTime.Now.Hour < 6 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.AM0.wav"), AudioPlayMode.Background)
        ElseIf DateTime.Now.Hour >= 6 AndAlso DateTime.Now.Hour < 12 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.AM1.wav"), AudioPlayMode.Background)
        ElseIf DateTime.Now.Hour >= 12 AndAlso DateTime.Now.Hour < 18 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.PM.wav"), AudioPlayMode.Background)
        Else
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.EM.wav"), AudioPlayMode.Background)
        End If
        '====================

        System.Threading.Thread.Sleep(1000)
        '====================
        Dim theHour As Integer = DateTime.Now.Hour
        ' Converts to a 12-hour form with no wrap at the top: 13–23 become 1–11, while 12 stays 12
        ' and midnight stays 0, which selects T00.wav.
        If theHour > 12 Then theHour = theHour - 12
        ' Hours below 10 are padded to two digits to match the clip names: 9 gives
        ' "VelraTix.T09.wav", and 11 gives "VelraTix.T11.wav".
        If theHour < 10 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T0" & theHour & ".wav"), AudioPlayMode.Background)
        Else
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T" & theHour & ".wav"), AudioPlayMode.Background)
        End If
        System.Threading.Thread.Sleep(800)
        My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.POINT.wav"), AudioPlayMode.Background)
        System.Threading.Thread.Sleep(800)
        '===============================
        Dim theMin As Integer = DateTime.Now.Minute
        ' On the hour, the read-out ends after the separator with no minute or closing clip, but
        ' the busy flag must still be cleared before leaving.
        If theMin = 0 Then
            sfksbs = False
            Exit Sub
        ElseIf theMin > 0 AndAlso theMin < 10 Then
            ' Minutes 1–9 start with T00 as a tens placeholder, while 10–59 play a tens clip from
            ' T10 to T50.
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T00.wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(500)
        ElseIf theMin >= 10 AndAlso theMin < 20 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T10.wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(800)
        ElseIf theMin >= 20 AndAlso theMin < 30 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T20.wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(800)
        ElseIf theMin >= 30 AndAlso theMin < 40 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T30.wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(800)
        ElseIf theMin >= 40 AndAlso theMin < 50 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T40.wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(800)
        ElseIf theMin >= 50 AndAlso theMin < 60 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T50.wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(800)
        End If
        ' Units digit: minute 37 plays T30, then T07, then MIN, while minute 40 plays T40 and
        ' skips the units.
        theMin = theMin Mod 10
        If theMin <> 0 Then
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.T0" & theMin & ".wav"), AudioPlayMode.Background)
            System.Threading.Thread.Sleep(800)
        End If
        My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.MIN.wav"), AudioPlayMode.Background)
        ' The flag is cleared as soon as the last Play call has started, not when that clip
        ' finishes.
        sfksbs = False
    End Sub
#End Region
#Region "语音报数"

    ''' <summary>
    ''' baoshu hands the text to PlayNum, because the thread entry point takes no argument; it is
    ''' overwritten only when no read-out is running.
    ''' </summary>
    Private Shared baoshu As String
    Private Shared sfksbshu As Boolean

    ''' <summary>
    ''' Calls are ignored while another number read-out is playing. shu is text, so decimals and a
    ''' leading minus sign are kept as typed.
    ''' </summary>
    Public Shared Sub 语音报数(ByVal shu As String)
        If sfksbshu = False Then
            sfksbshu = True
            baoshu = shu
            Try
                Dim t As New Threading.Thread(AddressOf 系统.PlayNum)
                t.Start()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Speaks the number in baoshu digit by digit with Chinese place words. 整数长度 is the length of
    ''' the text before the first ".", counting a leading "-". For a negative, the walk starts at
    ''' index 2 (zhengshu) and zuigao rises to 15, so place words are spoken only when the integer
    ''' part has at most 13 digits. A separator clip and up to four decimal digits follow the
    ''' integer part.
    ''' </summary>
    Private Shared Sub PlayNum()
        Try
            Dim 输入的数字 As String
            输入的数字 = baoshu
            Dim 输入的数字长度, 整数长度, i As Integer
            输入的数字长度 = 输入的数字.ToString().Length
            整数长度 = Split(输入的数字, ".")(0).Length
            Dim 前面为零 As Integer = 1
            Dim sffushu As Boolean = If(Left(输入的数字, 1) = "-", True, False)
            Dim zhi As Integer
            Dim zuigao As Integer = 14
            Dim zhengshu As Integer = 1
            Try
                ' A value that parses to zero plays one clip; 转中文数字 converts the text to Integer,
                ' so "0" and "0.00" both give 零. Non-numeric text throws here, and the inner Catch
                ' skips the whole integer part.
                If CDbl(输入的数字) = 0 Then
                    My.Computer.Audio.Play(GetEmbeddedResource("VelraTix." & 转中文数字(输入的数字) & ".wav"), AudioPlayMode.Background)
                    System.Threading.Thread.Sleep(400)
                    GoTo 结束
                End If
                If sffushu = True Then
                    zhengshu = 2
                    zuigao = 15
                    My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.负.wav"), AudioPlayMode.Background)
                    System.Threading.Thread.Sleep(700)
                End If
                ' A number below 1, such as "0.5" or "-0.5", starts with a spoken 零, because its
                ' first character (two characters for a negative) parses to 0.
                If CDbl(Left(输入的数字, zhengshu)) = 0 Then
                    My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.零.wav"), AudioPlayMode.Background)
                    System.Threading.Thread.Sleep(400)
                End If
                ' Within the loop, 整数长度 - i + 1 is the place of the current digit counted from the
                ' right, with 1 for units. For "-123", i = 2 is the digit 1 at place 3.
                For i = zhengshu To 整数长度
                    zhi = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, i), 1)
                    ' The leading 1 of a two-digit number is not spoken, so "15" reads as 拾 伍
                    ' rather than 壹 拾 伍. A negative starts at i = 2, so this rule never applies to
                    ' it.
                    If Not (i = 1 And 整数长度 = 2 And zhi = 1) Then
                        ' A zero digit is silent and only sets 前面为零 to 0; the next nonzero digit
                        ' is then preceded by one 零 clip, and the flag goes back to 1. "1005"
                        ' gives 壹 仟 零 伍, while the trailing zeros of "1200" say nothing.
                        If zhi = 0 Then
                            前面为零 = 0
                        Else
                            If 前面为零 = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.零.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(400)
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix." & 转中文数字(zhi) & ".wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(400)
                                前面为零 = 1
                            Else
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix." & 转中文数字(zhi) & ".wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(400)
                            End If
                        End If
                    End If
                    ' Place words by place: 2, 6 and 10 take 拾; 3, 7 and 11 take 佰; 4, 8 and 12
                    ' take 仟; 5 and 13 take 万; and 9 takes 亿. Each word is spoken only after a
                    ' nonzero digit.
                    If 整数长度 < zuigao Then
                        If 整数长度 - i + 1 = 13 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.万.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            ' After 万 at place 13, 亿 follows only when places 12 down to 9 are all
                            ' zero, because no later digit would say it. Each Left(…, 整数长度 - k)
                            ' picks the character at place k + 1.
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 11), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 10), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 9), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 8), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.亿.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '=============
                        If 整数长度 - i + 1 = 12 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.仟.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            ' The same rule one place lower: after 仟 at place 12, 亿 is added when
                            ' places 11 to 9 are zero.
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 10), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 9), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 8), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.亿.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '=============
                        If 整数长度 - i + 1 = 11 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.佰.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 9), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 8), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.亿.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '=====================
                        If 整数长度 - i + 1 = 10 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.拾.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            ' After 拾 at place 10, 亿 follows if place 9 is zero, so "2000000000"
                            ' reads 贰 拾 亿.
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 8), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.亿.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '=====================
                        If 整数长度 - i + 1 = 9 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.亿.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                        End If
                        '======================
                        If 整数长度 - i + 1 = 8 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.仟.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            ' The same scheme for the 万 group: after 仟 at place 8, 万 is added when
                            ' places 7 to 5 are all zero, so "30000000" reads 叁 仟 万.
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 6), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 5), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 4), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.万.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '======================
                        If 整数长度 - i + 1 = 7 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.佰.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 5), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 4), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.万.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '======================
                        If 整数长度 - i + 1 = 6 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.拾.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                            ' After 拾 at place 6, 万 is added only when place 5 is zero; otherwise
                            ' the place-5 digit says 万 itself, so "150000" reads 壹 拾 伍 万.
                            If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, 整数长度 - 4), 1)) = 0 Then
                                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.万.wav"), AudioPlayMode.Background)
                                System.Threading.Thread.Sleep(300)
                            End If
                        End If
                        '======================
                        If 整数长度 - i + 1 = 5 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.万.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                        End If
                        '======================
                        If 整数长度 - i + 1 = 4 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.仟.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                        End If
                        '======================
                        If 整数长度 - i + 1 = 3 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.佰.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                        End If
                        '======================
                        If 整数长度 - i + 1 = 2 And zhi <> 0 Then
                            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.拾.wav"), AudioPlayMode.Background)
                            System.Threading.Thread.Sleep(400)
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
            If 输入的数字长度 = 整数长度 Then GoTo 结束
            Try
                My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.点.wav"), AudioPlayMode.Background)
                System.Threading.Thread.Sleep(400)
                前面为零 = 1
                ' Decimal digits are read plainly from the character after the ".". 前面为零 is reused
                ' here as a counter, and Exit Try leaves after the fourth digit, so "3.14159"
                ' reads 叁 点 壹 肆 壹 伍.
                For i = 整数长度 + 2 To 输入的数字长度
                    zhi = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(输入的数字, i), 1)
                    My.Computer.Audio.Play(GetEmbeddedResource("VelraTix." & 转中文数字(zhi) & ".wav"), AudioPlayMode.Background)
                    System.Threading.Thread.Sleep(400)
                    If 前面为零 >= 4 Then
                        Exit Try
                    Else
                        前面为零 = 前面为零 + 1
                    End If
                Next
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
结束:
        ' Both GoTo 结束 jumps and normal completion reach this label, so the busy flag is cleared
        ' on every path, including after a swallowed exception.
        sfksbshu = False
    End Sub

    ''' <summary>
    ''' Maps 0–10 to the financial numerals used as clip names and by 数字转大写; any other value returns
    ''' "". Callers pass single-digit strings, which VB converts to Integer on the way in.
    ''' </summary>
    Private Shared Function 转中文数字(ByVal shuzhi As Integer) As String
        Dim chineseNum As String = ""
        Select Case shuzhi
            Case 0
                chineseNum = "零"
            Case 1
                chineseNum = "壹"
            Case 2
                chineseNum = "贰"
            Case 3
                chineseNum = "叁"
            Case 4
                chineseNum = "肆"
            Case 5
                chineseNum = "伍"
            Case 6
                chineseNum = "陆"
            Case 7
                chineseNum = "柒"
            Case 8
                chineseNum = "捌"
            Case 9
                chineseNum = "玖"
            Case 10
                chineseNum = "拾"
        End Select
        Return chineseNum
    End Function
#End Region

#Region "播放资源声音"
    Private Shared Sub 播放资源声音(ByVal Mname As String)
        ' The "VelraTix." prefix is added here, so Mname is the bare file name. This reads from the
        ' entry assembly, while GetEmbeddedResource reads from the executing one.
        Dim aStream As System.IO.Stream = Assembly.GetEntryAssembly.GetManifestResourceStream("VelraTix." & Mname)
        ' VB array bounds are upper indexes, so Length - 1 gives a buffer of exactly Length bytes.
        ' BackgroundLoop repeats the clip until another Play or Stop call.
        Dim data(aStream.Length - 1) As Byte
        aStream.Read(data, 0, data.Length)
        My.Computer.Audio.Play(data, AudioPlayMode.BackgroundLoop)
    End Sub

    Private Shared Function GetEmbeddedResource(ByVal strname As String) As System.IO.Stream
        ' GetManifestResourceStream returns Nothing when no resource has this exact name, which
        ' must include the root namespace, as in "VelraTix.当声.wav".
        Return Assembly.GetExecutingAssembly.GetManifestResourceStream(strname)
    End Function
#End Region
#End Region

#Region "提示声音"
    ''' <summary>
    ''' Alert-sound timers: 嘀 ticks every 1000 ms, while 当 and 咚 tick every 2500 ms, each playing
    ''' its clip a set number of times.
    ''' </summary>
    Private Shared WithEvents 滴滴声时钟 As New Timer()
    Private Shared WithEvents 当声时钟 As New Timer()
    Private Shared WithEvents 咚声时钟 As New Timer()

    ''' <summary>
    ''' Requested repeat count for each sound, set by the public 播放 methods.
    ''' </summary>
    Private Shared 嘀声次数 As Integer
    Private Shared 当声次数 As Integer
    Private Shared 咚声次数 As Integer

    ''' <summary>
    ''' Ticks counted so far; reset to 0 when the count is reached or playback is cancelled.
    ''' </summary>
    Private Shared 嘀声提醒 As Integer
    Private Shared 当声提醒 As Integer
    Private Shared 咚声提醒 As Integer
    '--------------------------------------
    Private Shared Sub 滴滴声时钟_Tick(sender As Object, e As EventArgs) Handles 滴滴声时钟.Tick
        ' The tick that reaches the count stops the timer and resets the counter but still plays,
        ' so cishu = 3 gives three plays, the first one interval after Start. The While body runs
        ' at most once, since it resets the counter while the count is above 0. A count of 0 or
        ' below stops on the first tick with no sound.
        If 嘀声次数 > 0 Then
            嘀声提醒 = 嘀声提醒 + 1
            While 嘀声提醒 >= 嘀声次数
                滴滴声时钟.Stop()
                嘀声提醒 = 0
            End While
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.嘀嘀嘀.wav"), AudioPlayMode.Background)
        Else
            滴滴声时钟.Stop()
            嘀声提醒 = 0
        End If
    End Sub
    '--------------------------------------
    Private Shared Sub 当声时钟_Tick(sender As Object, e As EventArgs) Handles 当声时钟.Tick
        ' Same counting as 滴滴声时钟_Tick, with the 当声 clip.
        If 当声次数 > 0 Then
            当声提醒 = 当声提醒 + 1
            While 当声提醒 >= 当声次数
                当声时钟.Stop()
                当声提醒 = 0
            End While
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.当声.wav"), AudioPlayMode.Background)
        Else
            当声时钟.Stop()
            当声提醒 = 0
        End If
    End Sub
    '--------------------------------------
    Private Shared Sub 咚声时钟_Tick(sender As Object, e As EventArgs) Handles 咚声时钟.Tick
        ' Same counting as 滴滴声时钟_Tick, with the 咚声 clip.
        If 咚声次数 > 0 Then
            咚声提醒 = 咚声提醒 + 1
            While 咚声提醒 >= 咚声次数
                咚声时钟.Stop()
                咚声提醒 = 0
            End While
            My.Computer.Audio.Play(GetEmbeddedResource("VelraTix.咚声.wav"), AudioPlayMode.Background)
        Else
            咚声时钟.Stop()
            咚声提醒 = 0
        End If
    End Sub
    '--------------------------------------
    Public Shared Sub 播放嘀嘀声(ByVal sfbf As Boolean, ByVal cishu As Integer)
        ' sfbf True starts the sound with a new count, but the tick counter is not reset, so a
        ' restart during playback continues from the current count. False stops the sound at once
        ' and clears the counter.
        If sfbf = True Then
            嘀声次数 = cishu
            滴滴声时钟.Interval = 1000
            滴滴声时钟.Start()
        Else
            滴滴声时钟.Stop()
            嘀声提醒 = 0
        End If
    End Sub

    '--------------------------------------
    Public Shared Sub 播放当声(ByVal sfbf As Boolean, ByVal cishu As Integer)
        ' Same as 播放嘀嘀声, but ticking every 2500 ms.
        If sfbf = True Then
            当声次数 = cishu
            当声时钟.Interval = 2500
            '----------------
            当声时钟.Start()
        Else
            当声时钟.Stop()
            当声提醒 = 0
        End If
    End Sub

    '--------------------------------------
    Public Shared Sub 播放咚声(ByVal sfbf As Boolean, ByVal cishu As Integer)
        ' Same as 播放嘀嘀声, but ticking every 2500 ms.
        If sfbf = True Then
            咚声次数 = cishu
            咚声时钟.Interval = 2500
            '----------------
            咚声时钟.Start()
        Else
            咚声时钟.Stop()
            咚声提醒 = 0
        End If
    End Sub
#End Region

#Region "时间操作"
    ''' <summary>
    ''' 标准时间转时间戳
    ''' </summary>
    ''' <param name="strTime">标准时间</param>
    ''' <param name="intTimeZone">此标准时间的时区，默认为0时区 北京时间为东八区
    ''' </param>
    Public Shared Function 标准时间转时间戳(ByVal strTime As Object, ByVal intTimeZone As Object)
        ' Input fallbacks: anything that is not a date becomes the current local time, and a
        ' missing or non-numeric zone becomes 0.
        If IsNothing(strTime) Or Not IsDate(strTime) Then strTime = Now
        If IsNothing(intTimeZone) Or Not IsNumeric(intTimeZone) Then intTimeZone = 0
        Dim date1 As Object
        ' Shifts the time to zone 0 by subtracting the zone's hours, then counts seconds from
        ' 1970-01-01 00:00:00. "2020-1-1 8:00:00" with zone 8 becomes 2020-01-01 00:00:00 and
        ' gives 1577836800, returned as Object.
        date1 = DateAdd("h", CDbl(-intTimeZone), strTime)
        date1 = DateDiff("s", "1970-1-1 0:0:0", date1)
        Return date1
    End Function

    ''' <summary>
    ''' 时间戳转标准时间
    ''' </summary>
    ''' <param name="intTime">时间戳（秒）</param>
    ''' <param name="intTimeZone">此时间戳的时区，默认为0时区 北京时间为东八区
    ''' </param>
    Public Shared Function 时间戳转标准时间(ByVal intTime As Object, ByVal intTimeZone As Object)
        Dim strTime As Object
        ' A missing or non-numeric timestamp returns the current local time with no zone applied.
        If IsNothing(intTime) Or Not IsNumeric(intTime) Then
            strTime = Now
        Else
            If IsNothing(intTime) Or Not IsNumeric(intTimeZone) Then intTimeZone = 0
            ' Reverses 标准时间转时间戳: adds the seconds to 1970-01-01 00:00:00, then the zone's hours,
            ' so 1577836800 with zone 8 gives 2020-01-01 08:00:00.
            strTime = DateAdd("s", CDbl(intTime), "1970-1-1 0:0:0")
            strTime = DateAdd("h", CDbl(intTimeZone), strTime)
        End If
        Return strTime
    End Function
    '获取键盘鼠标空闲时间 秒
    Private Declare Function GetLastInputInfo Lib "user32" (ByVal plii As IntPtr) As Long

    ''' <summary>
    ''' Returns seconds since the last keyboard or mouse input: Environment.TickCount minus the tick
    ''' stored by GetLastInputInfo, integer-divided by 1000. TickCount 125000 with last input at
    ''' 110500 gives 14500 ms, returned as 14. If the native call fails, 0 is returned.
    ''' </summary>
    Public Shared Function 获取空闲时间() As Integer
        Dim LastIdleTime As Integer = Environment.TickCount
        Dim InputInfo As New LASTINPUTINFO
        Dim InputInfoPtr As IntPtr
        Dim LastTickCount As Integer = 0
        Dim GetTime As Integer = 0
        ' cbSize must hold the structure size before the call; Len of two Integer fields is 8.
        InputInfo.cbSize = Len(InputInfo)
        ' GCHandle.Alloc boxes the structure, so the API writes into the pinned boxed copy, not
        ' into InputInfo. That is why dwTime is read back late-bound through A.Target, and why the
        ' handle is freed afterwards to unpin the box.
        Dim A As Runtime.InteropServices.GCHandle = Runtime.InteropServices.GCHandle.Alloc(InputInfo, Runtime.InteropServices.GCHandleType.Pinned)
        InputInfoPtr = A.AddrOfPinnedObject()
        If (GetLastInputInfo(InputInfoPtr) <> 0) Then
            LastTickCount = A.Target.dwTime
            GetTime = LastIdleTime - LastTickCount
        End If
        A.Free()
        Return GetTime \ 1000
    End Function

    ''' <summary>
    ''' The layout GetLastInputInfo expects: the structure size first, then the tick count of the
    ''' last input.
    ''' </summary>
    Private Structure LASTINPUTINFO
        Public cbSize As Integer
        Public dwTime As Integer
    End Structure

    ''' <summary>
    ''' DayOfWeek numbers Sunday as 0 and Saturday as 6, so Case 0 maps to 星期日.
    ''' </summary>
    Public Shared Function 星期() As String
        Dim 现在时间 = DateTime.Now
        Dim 一周的第几天 As Byte = 现在时间.DayOfWeek
        Dim 星期几 As String = ""
        Select Case 一周的第几天
            Case 1
                星期几 = "星期一"
            Case 2
                星期几 = "星期二"
            Case 3
                星期几 = "星期三"
            Case 4
                星期几 = "星期四"
            Case 5
                星期几 = "星期五"
            Case 6
                星期几 = "星期六"
            Case 0
                星期几 = "星期日"
        End Select
        Return 星期几
    End Function
    ''' <summary>
    ''' Waits about shijian milliseconds in a loop that pumps Windows messages through
    ''' Application.DoEvents, so the UI keeps responding while the loop keeps a CPU busy. One
    ''' DateTime tick is 100 ns, so 500 ms becomes 5,000,000 ticks. shijian * 10000 is an Integer
    ''' product, so shijian must stay at or below 214748 for it to fit.
    ''' </summary>
    Public Shared Sub 延时(ByVal shijian As Integer)
        Dim gettime As DateTime = DateTime.Now
        Dim shijian10 As Long = shijian * 10000
        Do While DateTime.Now.Ticks - gettime.Ticks < shijian10
            Application.DoEvents()
        Loop
    End Sub
#End Region

#Region "数字转中文大小写+单位"
    ''' <param name="数字">需要转换的数字</param>
    ''' <param name="四舍五入">是否四舍五入</param>
    ''' <param name="单位">默认单位为空 可选值：空；圆；拾；佰；仟；万；拾万；佰万；仟万；亿等</param>
    Public Shared Function 数字转大写(ByVal 数字 As String, ByVal 四舍五入 As Boolean, Optional ByVal 单位 As String = "") As String
        ' Converts 数字 to Chinese financial numerals with place words, using the same place walk as
        ' PlayNum but building a string. 四舍五入 first reformats the input to two decimals. With 单位 元
        ' or 圆 the decimals become 角 and 分; otherwise they are read digit by digit after 点,
        ' followed by any non-empty unit. Exceptions are swallowed, and whatever was built is
        ' returned after the cleanup at the end.
        Dim 大写 As String = ""
        '大小写转换
        Try
            ' Format with "0.00" rounds to two places and always writes two decimals, so "3.456"
            ' becomes "3.46" and "12" becomes "12.00".
            If 四舍五入 = True Then
                数字 = Format(CDbl(数字), "0.00")
            End If
            '获取字符长度
            Dim 输入的数字长度 As Integer = 数字.ToString().Length
            Dim 整数长度 As Integer = Split(数字, ".")(0).Length
            Dim 前面为零 As Integer = 1
            Dim sffushu As Boolean = If(Left(数字, 1) = "-", True, False)
            Dim 各位的整数 As Integer
            Dim zuigao As Integer = 14
            Dim zhengshu As Integer = 1
            ' Zero returns just 零 plus the unit, so 0.00 with 圆 gives 零圆.
            If CDbl(数字) = 0 Then
                Return "零" & 单位
            End If
            If sffushu = True Then
                zhengshu = 2
                zuigao = 15
                大写 = 大写 & "负"
            End If
            ' Values below 1 start with 零, so "0.50" begins its text with 零.
            If CDbl(Left(数字, zhengshu)) = 0 Then
                大写 = 大写 & "零"
            End If
            For i As Integer = zhengshu To 整数长度
                各位的整数 = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, i), 1)
                If i = 0 And 各位的整数 = 0 Then
                    Exit For
                End If
                ' As in PlayNum, the leading 1 of a two-digit integer part is dropped, so "15"
                ' gives 拾伍.
                If Not (i = 1 And 整数长度 = 2 And 各位的整数 = 1) Then
                    If 各位的整数 = 0 Then
                        前面为零 = 0
                    Else
                        If 前面为零 = 0 Then
                            前面为零 = 1
                            大写 = 大写 & "零" & 转中文数字(各位的整数)
                        Else
                            大写 = 大写 & 转中文数字(各位的整数)
                        End If
                    End If
                End If
                ' Integer parts of 14 or more digits get digits with no place words.
                If 整数长度 < zuigao Then
                    If 整数长度 - i + 1 = 13 And 各位的整数 <> 0 Then
                        大写 = 大写 & "万"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 11), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 10), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 9), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 8), 1)) = 0 Then
                            大写 = 大写 & "亿"
                        End If
                    End If
                    '=============
                    If 整数长度 - i + 1 = 12 And 各位的整数 <> 0 Then
                        大写 = 大写 & "仟"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 10), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 9), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 8), 1)) = 0 Then
                            大写 = 大写 & "亿"
                        End If
                    End If
                    '=============
                    If 整数长度 - i + 1 = 11 And 各位的整数 <> 0 Then
                        大写 = 大写 & "佰"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 9), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 8), 1)) = 0 Then
                            大写 = 大写 & "亿"
                        End If
                    End If
                    '=====================
                    If 整数长度 - i + 1 = 10 And 各位的整数 <> 0 Then
                        大写 = 大写 & "拾"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 8), 1)) = 0 Then
                            大写 = 大写 & "亿"
                        End If
                    End If
                    '=====================
                    If 整数长度 - i + 1 = 9 And 各位的整数 <> 0 Then
                        大写 = 大写 & "亿"
                    End If
                    '======================
                    If 整数长度 - i + 1 = 8 And 各位的整数 <> 0 Then
                        大写 = 大写 & "仟"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 6), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 5), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 4), 1)) = 0 Then
                            大写 = 大写 & "万"
                        End If
                    End If
                    '======================
                    If 整数长度 - i + 1 = 7 And 各位的整数 <> 0 Then
                        大写 = 大写 & "佰"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 5), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 4), 1)) = 0 Then
                            大写 = 大写 & "万"
                        End If
                    End If
                    '======================
                    If 整数长度 - i + 1 = 6 And 各位的整数 <> 0 Then
                        大写 = 大写 & "拾"
                        If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 - 4), 1)) = 0 Then
                            大写 = 大写 & "万"
                        End If
                    End If
                    '======================
                    If 整数长度 - i + 1 = 5 And 各位的整数 <> 0 Then
                        大写 = 大写 & "万"
                    End If
                    '======================
                    If 整数长度 - i + 1 = 4 And 各位的整数 <> 0 Then
                        大写 = 大写 & "仟"
                    End If
                    '======================
                    If 整数长度 - i + 1 = 3 And 各位的整数 <> 0 Then
                        大写 = 大写 & "佰"
                    End If
                    '======================
                    If 整数长度 - i + 1 = 2 And 各位的整数 <> 0 Then
                        大写 = 大写 & "拾"
                    End If
                End If
            Next
            ' Text without a "." (possible only when 四舍五入 is False) returns the integer words plus
            ' 单位, so "1005" with 圆 gives 壹仟零伍圆.
            If 输入的数字长度 = 整数长度 Then
                Return 大写 & 单位
            End If
            '===================================================== 
            '小数
            If 单位 = "元" OrElse 单位 = "圆" Then
                大写 = 大写 & 单位
                ' One decimal digit, as in unrounded "3.5", gives 叁圆伍角 and then goes on to the
                ' shared cleanup at the end.
                If 输入的数字长度 - 整数长度 = 2 Then
                    大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 + 2), 1)) & "角"
                ElseIf 输入的数字长度 - 整数长度 > 2 Then
                    ' With two decimals, a zero tenths digit before a nonzero hundredths digit
                    ' writes 零 instead of 零角, so "12.05" gives 拾贰圆零伍分.
                    If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 + 2), 1)) = 0 And CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 + 3), 1)) <> 0 Then
                        大写 = 大写 & "零"
                    Else
                        大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 + 2), 1)) & "角"
                    End If
                    ' A zero hundredths digit ends the currency text here. "0.50" goes from 零圆伍角
                    ' to 伍角 by dropping the leading 零 and unit, and "10.00" goes from 拾圆零角 to 拾圆.
                    ' Left(大写, 2) compares two characters, which fits the one-character units 元
                    ' and 圆.
                    If CDbl(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 + 3), 1)) = 0 Then
                        If 大写.Length > 2 And Left(大写, 2) = "零" & 单位 Then
                            大写 = Microsoft.VisualBasic.Mid(大写, 3, 大写.Length)
                        End If
                        If 大写.Length > 2 And Microsoft.VisualBasic.Right(大写, 2) = "零角" Then
                            大写 = Microsoft.VisualBasic.Left(大写, 大写.Length - 2)
                        End If
                        Return 大写
                    Else
                        大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, 整数长度 + 3), 1)) & "分"
                    End If
                End If
            ElseIf 单位 <> "" Then
                ' Any other non-empty unit, such as 万, goes after the decimal part. Rounded "3.50"
                ' gives 叁点伍零, drops one trailing 零 to 叁点伍, and becomes 叁点伍万; "3.00" loses the
                ' whole 点零零 and gives 叁万.
                If 四舍五入 = True Then
                    If 输入的数字长度 - 整数长度 >= 2 Then
                        大写 = 大写 & "点"
                    End If
                    ' The loop starts at 整数长度 + 2 to skip the "." itself.
                    For i As Integer = 整数长度 + 2 To 输入的数字长度
                        大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, i), 1))
                    Next
                    If Microsoft.VisualBasic.Right(大写, 3) = "点零零" Then
                        大写 = Microsoft.VisualBasic.Left(大写, 大写.Length - 3)
                    End If
                    If Microsoft.VisualBasic.Right(大写, 1) = "零" Then
                        大写 = Microsoft.VisualBasic.Left(大写, 大写.Length - 1)
                    End If
                Else
                    ' Unrounded input keeps every decimal digit as typed, including trailing
                    ' zeros.
                    If 输入的数字长度 - 整数长度 >= 2 Then
                        大写 = 大写 & "点"
                    End If
                    For i As Integer = 整数长度 + 2 To 输入的数字长度
                        大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, i), 1))
                    Next
                End If
                大写 = 大写 & 单位
            Else
                ' With no unit the same decimal reading is used, and the result is returned bare;
                ' rounded "7.05" gives 柒点零伍.
                If 四舍五入 = True Then
                    If 输入的数字长度 - 整数长度 >= 2 Then
                        大写 = 大写 & "点"
                    End If
                    For i As Integer = 整数长度 + 2 To 输入的数字长度
                        大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, i), 1))
                    Next
                    If Microsoft.VisualBasic.Right(大写, 3) = "点零零" Then
                        大写 = Microsoft.VisualBasic.Left(大写, 大写.Length - 3)
                    End If
                    If Microsoft.VisualBasic.Right(大写, 1) = "零" Then
                        大写 = Microsoft.VisualBasic.Left(大写, 大写.Length - 1)
                    End If
                Else
                    If 输入的数字长度 - 整数长度 >= 2 Then
                        大写 = 大写 & "点"
                    End If
                    For i As Integer = 整数长度 + 2 To 输入的数字长度
                        大写 = 大写 & 转中文数字(Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Left(数字, i), 1))
                    Next
                End If
                Return 大写
            End If
        Catch ex As Exception
        End Try
        ' Shared cleanup, reached by the currency cases that do not return early and after any
        ' exception. It removes a leading 零 plus unit and a trailing 零角, so unrounded "0.5" with 圆
        ' goes from 零圆伍角 to 伍角.
        If 大写.Length > 2 And Left(大写, 2) = "零" & 单位 Then
            大写 = Microsoft.VisualBasic.Mid(大写, 3, 大写.Length)
        End If
        If 大写.Length > 2 And Microsoft.VisualBasic.Right(大写, 2) = "零角" Then
            大写 = Microsoft.VisualBasic.Left(大写, 大写.Length - 2)
        End If
        Return 大写
    End Function

#End Region
End Class

End Namespace
