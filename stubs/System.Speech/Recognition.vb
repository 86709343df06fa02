' Stand-in for System.Speech's recognizer, which needs Windows and a microphone. The default
' audio device is standard input: each line typed is one utterance, matched against the loaded
' SRGS grammars (see SrgsGrammar.vb), and the events reach the thread that called RecognizeAsync
' while the program has a form open.
Imports System.Globalization
Imports System.Speech.Recognition.SrgsGrammar
Imports System.Threading
Imports System.Windows.Forms

Namespace System.Speech.Recognition

    Public Enum RecognizeMode
        [Single]
        Multiple
    End Enum

    Public Class RecognizerInfo
        Public ReadOnly Culture As CultureInfo

        Friend Sub New(ByVal culture As CultureInfo)
            Me.Culture = culture
        End Sub
    End Class

    Public Class SemanticValue
        Public ReadOnly Value As Object
        Private ReadOnly Children As Dictionary(Of String, SemanticValue)

        Friend Sub New(ByVal value As Object, ByVal children As Dictionary(Of String, SemanticValue))
            Me.Value = value
            Me.Children = children
        End Sub

        ''' <summary>Throws KeyNotFoundException for a key no tag has set.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As SemanticValue
            Get
                Return Children(key)
            End Get
        End Property
    End Class

    Public Class RecognitionResult
        Public ReadOnly Text As String
        Public ReadOnly Semantics As SemanticValue

        Friend Sub New(ByVal text As String, ByVal semantics As SemanticValue)
            Me.Text = text
            Me.Semantics = semantics
        End Sub
    End Class

    Public Class SpeechDetectedEventArgs
        Inherits EventArgs
    End Class

    Public Class SpeechRecognitionRejectedEventArgs
        Inherits EventArgs
    End Class

    Public Class SpeechRecognizedEventArgs
        Inherits EventArgs
        Public ReadOnly Result As RecognitionResult

        Friend Sub New(ByVal result As RecognitionResult)
            Me.Result = result
        End Sub
    End Class

    Public Class Grammar
        Friend ReadOnly Document As SrgsDocument

        Public Sub New(ByVal srgsDocument As SrgsDocument)
            Document = srgsDocument
        End Sub
    End Class

    Public Class SpeechRecognitionEngine
        Public ReadOnly RecognizerInfo As RecognizerInfo
        Private ReadOnly Grammars As New List(Of Grammar)
        Private Context As SynchronizationContext
        Private Recognizing As Boolean
        Private Listener As Thread

        Public Event SpeechDetected As EventHandler(Of SpeechDetectedEventArgs)
        Public Event SpeechRecognized As EventHandler(Of SpeechRecognizedEventArgs)
        Public Event SpeechRecognitionRejected As EventHandler(Of SpeechRecognitionRejectedEventArgs)

        Public Sub New()
            Me.New(CultureInfo.CurrentUICulture)
        End Sub

        Public Sub New(ByVal culture As CultureInfo)
            RecognizerInfo = New RecognizerInfo(culture)
        End Sub

        ''' <summary>Listens to standard input, one utterance a line.</summary>
        Public Sub SetInputToDefaultAudioDevice()
            If Listener IsNot Nothing Then Exit Sub
            Listener = New Thread(AddressOf Listen)
            Listener.IsBackground = True
            Listener.Start()
        End Sub

        Private Structure PollFd
            Public Fd As Integer
            Public Events As Short
            Public Revents As Short
        End Structure

        Private Declare Function poll Lib "libc" (ByRef fds As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer

        Private Sub Listen()
            Dim Input As IO.Stream = Console.OpenStandardInput()
            Dim Decoder As Text.Decoder = Console.InputEncoding.GetDecoder()
            Dim Bytes(4095) As Byte, Chars(4095) As Char
            Dim Waiting As New PollFd With {.Fd = 0, .Events = 1}
            Dim Typed As String = ""
            Do
                ' Standard input is read only once poll finds some waiting, so this thread never
                ' sits in a read: Mono's shutdown ends such a thread, and now and then waits for it
                ' for ever.
                If poll(Waiting, 1, 250) < 1 Then Continue Do
                Dim Count As Integer = Input.Read(Bytes, 0, Bytes.Length)
                If Count = 0 Then Exit Sub
                Typed &= New String(Chars, 0, Decoder.GetChars(Bytes, 0, Count, Chars, 0))
                Dim Lines As String() = Typed.Split(ControlChars.Lf)
                Typed = Lines(Lines.Length - 1)
                For i As Integer = 0 To Lines.Length - 2
                    Dim Heard As String = Lines(i).TrimEnd(ControlChars.Cr)
                    If Recognizing AndAlso Heard.Trim <> "" Then
                        If Context Is Nothing Then
                            EmulateRecognize(Heard)
                        Else
                            ' Once the forms have closed, the program's handlers would only make new ones.
                            Context.Post(Sub(state) If Recognizing AndAlso Application.OpenForms.Count > 0 Then EmulateRecognize(Heard), Nothing)
                        End If
                    End If
                Next
            Loop
        End Sub

        Public Sub LoadGrammar(ByVal grammar As Grammar)
            Grammars.Add(grammar)
        End Sub

        Public Sub UnloadAllGrammars()
            Grammars.Clear()
        End Sub

        Public Sub RecognizeAsync(ByVal mode As RecognizeMode)
            Context = SynchronizationContext.Current
            Recognizing = True
        End Sub

        Public Sub RecognizeAsyncStop()
            Recognizing = False
        End Sub

        ''' <summary>
        ''' Recognises the given words as if they were spoken: SpeechDetected, then
        ''' SpeechRecognized for the first loaded grammar they match whole, else
        ''' SpeechRecognitionRejected.
        ''' </summary>
        Public Function EmulateRecognize(ByVal inputText As String) As RecognitionResult
            Dim Words As String() = inputText.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            RaiseEvent SpeechDetected(Me, New SpeechDetectedEventArgs)
            For Each G In Grammars
                Dim Semantics As SemanticValue = G.Document.Match(Words)
                If Semantics IsNot Nothing Then
                    Dim Result As New RecognitionResult(String.Join(" ", Words), Semantics)
                    RaiseEvent SpeechRecognized(Me, New SpeechRecognizedEventArgs(Result))
                    Return Result
                End If
            Next
            RaiseEvent SpeechRecognitionRejected(Me, New SpeechRecognitionRejectedEventArgs)
            Return Nothing
        End Function
    End Class

End Namespace
