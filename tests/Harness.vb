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
    Private Shared Timers As New List(Of System.Windows.Forms.Timer)
    Protected Shared Shown As New List(Of String)
    Protected ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "voice2-" & Guid.NewGuid().ToString("N"))

    Protected Shared ReadOnly Property Form1 As Form1
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Form1
        End Get
    End Property

    Protected Shared ReadOnly Property Form2 As Form2
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Form2
        End Get
    End Property

    Protected Shared ReadOnly Property Form3 As Form3
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Form3
        End Get
    End Property

    Protected Shared ReadOnly Property Messenger As Messenger
        Get
            Return Global.CallaramaVoice.My.MyProject.Forms.Messenger
        End Get
    End Property

    Protected Sub New(Optional ByVal start As Boolean = True)
        If UiContext Is Nothing Then
            Dim Ready As New ManualResetEvent(False)
            Dim FormsThread As New Thread(Sub()
                                              Dim Anchor As New Control()
                                              Anchor.CreateControl()
                                              UiContext = SynchronizationContext.Current
                                              Ready.Set()
                                              Application.Run()
                                          End Sub)
            FormsThread.IsBackground = True
            FormsThread.SetApartmentState(ApartmentState.STA)
            FormsThread.Start()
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

    ''' <summary>
    ''' Starts Form1 as the program does; the opening message is closed with OK, or with its link
    ''' (Retry) when retry is set.
    ''' </summary>
    Protected Sub Startup(Optional ByVal retry As Boolean = False)
        StrBasePath = Folder
        Scl = 1
        IsBlocked = True
        EditMode = False
        ListenBlock = False
        LastMessage = Nothing
        Shown.Clear()
        If retry Then
            Answer(New Action(Sub() Click(Messenger.Label2)))
        Else
            Answer(1320)
        End If
        Form1.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui(Sub()
               For Each T In Timers
                   T.Stop()
               Next
               IsBlocked = True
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

    ''' <summary>Lets the forms' thread run for a while, its timers included.</summary>
    Protected Shared Sub Wait(ByVal milliseconds As Integer)
        Thread.Sleep(milliseconds)
    End Sub

    ''' <summary>
    ''' Answers the next Messenger dialogs, in order: a number as the voice buttons do (1320 OK,
    ''' 1321 Cancel, 1322 Yes, 1323 No), words by saying them, an action by running it. Each text
    ''' shown is kept in Shown.
    ''' </summary>
    Protected Shared Sub Answer(ByVal ParamArray replies() As Object)
        Dim Left As New Queue(Of Object)(replies)
        Dim T As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               If Not Messenger.Visible Then Exit Sub
                               Shown.Add(Messenger.LbMsg.Text)
                               Dim Reply As Object = Left.Dequeue()
                               If Left.Count = 0 Then T.Stop()
                               If TypeOf Reply Is String Then
                                   Say(CStr(Reply))
                               ElseIf TypeOf Reply Is Action Then
                                   CType(Reply, Action)()
                               Else
                                   Messenger.WindowCommand(CInt(Reply))
                               End If
                           End Sub
        Timers.Add(T)
        T.Start()
    End Sub

    ''' <summary>Says the words to the program's recognizer.</summary>
    Protected Shared Sub Say(ByVal words As String)
        Dim Field As FieldInfo = GetType(Form1).Assembly.GetType("CallaramaVoice.Voice").GetField("recognizer", BindingFlags.NonPublic Or BindingFlags.Static)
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

    ''' <summary>Selects the item with this text in a list or the command box.</summary>
    Protected Shared Sub Pick(ByVal list As Object, ByVal text As String)
        For i As Integer = 0 To list.Items.Count - 1
            If Trim(list.Items(i).ToString) = text Then
                list.SelectedIndex = i
                Exit Sub
            End If
        Next
        Throw New Exception("No item " & text)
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
