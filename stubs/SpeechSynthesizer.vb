' Plain stand-in for the Microsoft Speech Platform's SpeechSynthesizer, which no registry serves
' (there is no speech engine or audio device here): Speak writes the text it is given as one line
' to standard output, where a user or a test reads what would be spoken.
Namespace Microsoft.Speech.Synthesis

    Public Class SpeechSynthesizer

        Public Sub SelectVoice(ByVal name As String)
        End Sub

        Public Sub SetOutputToDefaultAudioDevice()
        End Sub

        Public Sub Speak(ByVal textToSpeak As String)
            Console.WriteLine(textToSpeak)
        End Sub

    End Class

End Namespace
