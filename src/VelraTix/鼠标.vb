Imports System.Reflection

Namespace VelraTix
''' <summary>
''' Both sounds come from wave files embedded in this assembly under the VelraTix. prefix and play
''' in the background, so callers do not wait.
''' </summary>
Public Class 鼠标
    Public Shared Sub 获得焦点声音()
        My.Computer.Audio.Play(Assembly.GetExecutingAssembly.GetManifestResourceStream("VelraTix.获得焦点.wav"), AudioPlayMode.Background)
    End Sub

    Public Shared Sub 鼠标按下声音()
        My.Computer.Audio.Play(Assembly.GetExecutingAssembly.GetManifestResourceStream("VelraTix.鼠标按下.wav"), AudioPlayMode.Background)
    End Sub
End Class
End Namespace
