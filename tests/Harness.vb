Imports System.Reflection
Imports System.Threading
Imports CallaramaVoice

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a fresh Callbase.dat and windows folder and a newly started Form1, all on one
''' Windows Forms thread, where the program's default forms live.
''' </summary>
Public MustInherit Class Harness
    Implements IDisposable

    Private Shared UiContext As SynchronizationContext
    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "voice2-" & Guid.NewGuid().ToString("N"))
    Protected Shared Shown As New List(Of String)

    Protected Shared ReadOnly Property Form1 As Form1
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Form1
        End Get
    End Property

    Protected Shared ReadOnly Property Messenger As Messenger
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Messenger
        End Get
    End Property

    Protected Shared ReadOnly Property Form3 As Form3
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Form3
        End Get
    End Property

    Protected Sub New(Optional ByVal start As Boolean = True)
        If UiContext Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim Ui As New Thread(Sub()
                                     Dim Anchor As New Control()
                                     Anchor.CreateControl()
                                     UiContext = SynchronizationContext.Current
                                     Ready.Set()
                                     Application.Run()
                                 End Sub)
            Ui.IsBackground = True
            Ui.SetApartmentState(ApartmentState.STA)
            Ui.Start()
            Ready.WaitOne()
        End If
        IO.Directory.CreateDirectory(Folder)
        Dim Make As New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Folder, "Callbase.dat") & """")
        Make.RedirectStandardInput = True
        Make.UseShellExecute = False
        Dim P As Process = Process.Start(Make)
        P.StandardInput.Write(IO.File.ReadAllText(Source("src/Callbase.sql")))
        P.StandardInput.Close()
        P.WaitForExit()
        IO.File.WriteAllText(IO.Path.Combine(Folder, "RECEIVE"), "")
        Environment.SetEnvironmentVariable("CALLARAMA_WINDOWS", Folder)
        If start Then Ui(Sub() Startup())
    End Sub

    Protected Sub Startup()
        StrBasePath = Folder
        Scl = 1
        IsBlocked = True
        EditMode = False
        ListenBlock = False
        c = Nothing
        Shown.Clear()
        Answer(1320)
        Form1.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each F In New Form() {Messenger, Form3, Form1}
                   If F.Visible Then F.Close()
               Next
           End Sub)
    End Sub

    Protected Shared Function Source(ByVal name As String) As String
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(Dir, name))
            Dir = IO.Path.GetDirectoryName(Dir)
        Loop
        Return IO.Path.Combine(Dir, name)
    End Function

    ''' <summary>Runs the action on the forms' thread and hands back what it threw.</summary>
    Protected Shared Sub Ui(ByVal action As Action)
        Dim Thrown As Exception = Nothing
        UiContext.Send(Sub()
                           Try
                               action()
                           Catch ex As Exception
                               Thrown = ex
                           End Try
                       End Sub, Nothing)
        If Thrown IsNot Nothing Then Throw New Exception(Thrown.Message, Thrown)
    End Sub

    ''' <summary>
    ''' Answers the next Messenger dialogs, in order, as the voice does (1320 OK, 1321 Cancel,
    ''' 1322 Yes, 1323 No); each text shown is kept in Shown.
    ''' </summary>
    Protected Shared Sub Answer(ByVal ParamArray ids() As Integer)
        Dim Left As New Queue(Of Integer)(ids)
        Dim T As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               If Not Messenger.Visible Then Exit Sub
                               Shown.Add(Messenger.LbMsg.Text)
                               Messenger.WindowCommand(Left.Dequeue())
                               If Left.Count = 0 Then T.Stop()
                           End Sub
        T.Start()
    End Sub

    ''' <summary>Says the words to the program's recognizer.</summary>
    Protected Shared Sub Say(ByVal words As String)
        Dim Field As FieldInfo = GetType(Form1).Assembly.GetType("CallaramaVoice.Module3").GetField("recognizer", BindingFlags.NonPublic Or BindingFlags.Static)
        Field.GetValue(Nothing).EmulateRecognize(words)
    End Sub

    ''' <summary>Raises a control's own event, as a click, key or mouse press does.</summary>
    Protected Shared Sub Raise(ByVal control As Control, ByVal handler As String, ByVal args As EventArgs)
        control.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {args.GetType()}, Nothing).Invoke(control, New Object() {args})
    End Sub

    Protected Shared Sub Click(ByVal control As Control)
        Raise(control, "OnClick", EventArgs.Empty)
    End Sub

    Protected Shared Sub Key(ByVal control As Control, ByVal keyData As Keys)
        Raise(control, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    ''' <summary>What sqlite3 answers to the query on the test's Callbase.dat.</summary>
    Protected Function Query(ByVal sql As String) As String
        Dim Ask As New ProcessStartInfo("sqlite3", """" & IO.Path.Combine(Folder, "Callbase.dat") & """ """ & sql & """")
        Ask.RedirectStandardOutput = True
        Ask.UseShellExecute = False
        Dim P As Process = Process.Start(Ask)
        Dim Answer As String = P.StandardOutput.ReadToEnd().Trim()
        P.WaitForExit()
        Return Answer
    End Function

    ''' <summary>The command IDs posted to Callarama's window, in order.</summary>
    Protected Function Posted() As String
        Dim Ids As New List(Of String)
        For Each Line In IO.File.ReadAllLines(IO.Path.Combine(Folder, "RECEIVE"))
            Ids.Add(Line.Split(" "c)(1))
        Next
        Return String.Join(" ", Ids)
    End Function
End Class
