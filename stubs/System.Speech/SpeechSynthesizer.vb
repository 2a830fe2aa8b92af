' Stand-in for System.Speech's SpeechSynthesizer (Mono has no System.Speech), written from the
' console's callers: what it would say is printed on standard output in place of the speaker.
Namespace System.Speech.Synthesis

    Public Class SpeechSynthesizer

        ''' <summary>Says text without waiting: here one "speech: " line.</summary>
        Public Sub SpeakAsync(ByVal textToSpeak As String)
            Console.Out.WriteLine("speech: " & textToSpeak)
            Console.Out.Flush()
        End Sub

    End Class

End Namespace
