' Stand-in for SAPI's SpeechLib COM interop (the speech engine, which these machines lack):
' it writes what it is asked to say, and each purge, pause and resume, to standard output.
Namespace SpeechLib
    Public Enum SpeechVoiceSpeakFlags
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
    End Enum

    Public Class SpVoice
        Public Property Rate As Integer
        Public Property Volume As Integer

        Public Function Speak(ByVal Text As String, Optional ByVal Flags As SpeechVoiceSpeakFlags = 0) As Integer
            If (Flags And SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak) <> 0 Then Console.WriteLine("[SpeechLib stand-in] purge")
            If Text <> "" Then Console.WriteLine("[SpeechLib stand-in] speak: " & Text)
            Return 0
        End Function

        Public Sub Pause()
            Console.WriteLine("[SpeechLib stand-in] pause")
        End Sub

        Public Sub [Resume]()
            Console.WriteLine("[SpeechLib stand-in] resume")
        End Sub
    End Class
End Namespace
