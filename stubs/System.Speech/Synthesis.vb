' Stand-in for System.Speech's synthesizer: it writes what it would say to standard output.
Namespace System.Speech.Synthesis

    Public Class SpeechSynthesizer
        Public Sub SpeakAsync(ByVal textToSpeak As String)
            Console.WriteLine(textToSpeak)
        End Sub

        ' Each text is written at once, so nothing is ever left queued to drop.
        Public Sub SpeakAsyncCancelAll()
        End Sub
    End Class

End Namespace
