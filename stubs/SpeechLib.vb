' Stand-in for the SAPI speech device (COM SpeechLib), which does not exist here: two voices, and
' Speak writes what it would say, with the rate and volume, as one line on standard output.
Namespace SpeechLib
    Public Enum SpeechVoiceSpeakFlags
        SVSFDefault = 0
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
    End Enum

    Public Class SpObjectToken
        Public ReadOnly Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class SpVoice
        Private Shared ReadOnly voices As New List(Of SpObjectToken) From {New SpObjectToken("English"), New SpObjectToken("Chinese")}
        Public Property Rate As Integer
        Public Property Volume As Integer = 100
        Public Property Voice As SpObjectToken = voices(0)

        Public Function GetVoices(Optional requiredAttributes As String = "", Optional optionalAttributes As String = "") As List(Of SpObjectToken)
            Return voices
        End Function

        Public Function Speak(text As String, Optional flags As SpeechVoiceSpeakFlags = SpeechVoiceSpeakFlags.SVSFDefault) As Integer
            Console.WriteLine("[speech " & Voice.Name & " rate=" & Rate & " volume=" & Volume & "] " & text)
            Return 1
        End Function
    End Class
End Namespace
