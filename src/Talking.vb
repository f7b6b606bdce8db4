' Speaks text aloud through the SAPI voice held in the shared DEC object. Each Speak call creates
' a new voice with LoadVoice, speaks, and then clears the voice.
Imports System
Public Class Talking
    Private TextString As String
    Private Sub LoadVoice()
        Try
            Misc.DEC.Voice = New SpeechLib.SpVoiceClass()
            ' Purge cancels any queued speech first; without the async flag, Speak blocks until
            ' the text is spoken.
            Misc.DEC.m_speakFlags = SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak
        Catch
            MsgBox("You must have SAPI 5.1 installed to use speech recognition", MsgBoxStyle.Information)
        End Try
    End Sub
    Public Sub Speak(ByVal Text As String)
        Try
            LoadVoice()
            ' Empty text returns before speaking, leaving the new voice in DEC.
            If Text = "" Then Exit Sub
            Misc.DEC.Voice.Speak(Text, Misc.DEC.m_speakFlags)
            Misc.DEC.Voice = Nothing
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
End Class
