' Drives voice control: it builds speech grammars from Form1's command, module and patter lists,
' listens continuously, and turns each recognised phrase into numeric codes that are shown on
' Form1 and routed to Form1, Messenger or the calling application. InitVoice must run first,
' because it creates the engine, attaches the three event handlers and sets VcLanguage;
' LoadCommands then stops recognition, rebuilds and reloads the grammars and restarts it.
' Recognised phrases carry semantic keys act1-act3, ca1-ca3 and af1, which SpeechRecognized hands
' one at a time to GetSemanticValue. The shared Pause and EditMode flags decide whether a phrase
' is acted on and where its codes go, and Play gives audible feedback by building short tones in
' memory.
Imports System.Speech
Imports System.Speech.Recognition
Imports System.Speech.Synthesis

Module Voice

    ' InitVoice creates the engine, so a failure to make one reaches its error trap.
    Private recognizer As SpeechRecognitionEngine
    Private Synthesizer As New SpeechSynthesizer
    ''' <summary>
    ''' When True, LoadCommands reloads the grammars without announcing "Vocabulary updated."
    ''' </summary>
    Public Silent As Boolean
    ''' <summary>
    ''' Starts True, so phrases are ignored until the listen command (code 1402) arrives.
    ''' </summary>
    Public Pause As Boolean = True
    ''' <summary>
    ''' Changes how GetSemanticValue routes codes and what the label shows, and makes LoadCommands
    ''' leave out the "Swing" phrase.
    ''' </summary>
    Public EditMode As Boolean = False

    ''' <summary>
    ''' Only updates Form1's label; whether the phrase is acted on is decided later in
    ''' SpeechRecognized.
    ''' </summary>
    Private Sub recognizer_SpeechDetected(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechDetectedEventArgs)
        If Pause Then
            Form1.LbCommand.Text = "Not Listening"
        Else
            Form1.LbCommand.Text = "Speech Detected"
        End If
    End Sub

    Private Sub recognizer_SpeechRecognitionRejected(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognitionRejectedEventArgs)
        ' Errors from Play or the form are ignored, so a failure never escapes the engine's event.
        On Error Resume Next
        If Pause = False Then
            My.Computer.Audio.Stop()
            ' Three short tones with rising pitch; Play waits for each to finish, so this handler
            ' blocks until all three have played.
            Play(2500, 95)
            Play(2500, 100)
            Play(2500, 110)
            Form1.LbCommand.Text = "Could not understand Command"
        End If
    End Sub

    ''' <summary>
    ''' Builds a tone in a byte buffer and plays it synchronously; it does nothing when
    ''' Form1.ChkAudio is unchecked. Only dur values of 10000 and 5000 are kept, and any other value
    ''' becomes 2500.
    ''' </summary>
    Public Sub Play(ByVal dur As Integer, ByVal pitch As Byte)
        If Form1.ChkAudio.Checked = False Then Exit Sub

        ' 10051 bytes: 44 fixed leading bytes plus room for the longest tone (44 + 10000 = 10044).
        ' Bytes past 44 + dur stay zero but are played as part of the array.
        Dim bSerial(10050) As Byte
        bSerial(0) = &H52
        bSerial(1) = &H49
        bSerial(2) = &H46
        bSerial(3) = &H46
        bSerial(4) = &H24
        bSerial(5) = &H8
        bSerial(6) = &H0
        bSerial(7) = &H0
        bSerial(8) = &H57
        bSerial(9) = &H41
        bSerial(10) = &H56
        bSerial(11) = &H45
        bSerial(12) = &H66
        bSerial(13) = &H6D
        bSerial(14) = &H74
        bSerial(15) = &H20
        bSerial(16) = &H10
        bSerial(17) = &H0
        bSerial(18) = &H0
        bSerial(19) = &H0
        bSerial(20) = &H1
        bSerial(21) = &H0
        bSerial(22) = &H2
        bSerial(23) = &H0
        bSerial(24) = &H22
        bSerial(25) = &H56
        bSerial(26) = &H0
        bSerial(27) = &H0
        bSerial(28) = &H88
        bSerial(29) = &H58
        bSerial(30) = &H1
        bSerial(31) = &H0
        bSerial(32) = &H4
        bSerial(33) = &H0
        bSerial(34) = &H10
        bSerial(35) = &H0
        bSerial(36) = &H64
        bSerial(37) = &H61
        bSerial(38) = &H74
        bSerial(39) = &H61
        ' Bytes 40-43 take one of three fixed values chosen by dur, and the sample loop below must
        ' match that choice, which is why dur is reset to 2500 in the last branch.
        If dur = 10000 Then
            bSerial(40) = &H10
            bSerial(41) = &H27
            bSerial(42) = &H0
            bSerial(43) = &H0

        ElseIf dur = 5000 Then
            bSerial(40) = &H88
            bSerial(41) = &H13
            bSerial(42) = &H0
            bSerial(43) = &H0
        Else

            bSerial(40) = &HC4
            bSerial(41) = &H9
            bSerial(42) = &H0
            bSerial(43) = &H0
            dur = 2500
        End If

        ' sCurr moves in steps of 2 from 0, so it is always even. With pitch 255 it would have to
        ' reach 256, which a Byte cannot hold; capping at 254 stops the rise at 254.
        If pitch > 254 Then pitch = 254
        Dim sCurr As Byte = 0

        Dim sPlus As Boolean = True


        ' Writes dur + 1 samples as a triangle wave that changes on odd indices only. For pitch
        ' 95, sCurr climbs 0, 2, ... 96 over 96 samples, then falls back to 0 over another 96,
        ' giving a period of about 192 samples. Higher pitch means a larger amplitude and a longer
        ' period.
        For i As Integer = 44 To 44 + dur
            If sPlus Then
                If i Mod 2 = 1 Then sCurr += 2
            Else
                If i Mod 2 = 1 Then sCurr -= 2
            End If
            If sCurr >= pitch Then sPlus = False
            ' At 0 the direction flips before the next decrement, so sCurr never drops below zero.
            If sCurr < 1 Then sPlus = True
            bSerial(i) = sCurr

        Next

        ' WaitToComplete makes each call block, which is what lets callers chain several tones in
        ' sequence.
        My.Computer.Audio.Play(bSerial, AudioPlayMode.WaitToComplete)

    End Sub

    Private Sub recognizer_SpeechRecognized(ByVal sender As Object, ByVal e As System.Speech.Recognition.SpeechRecognizedEventArgs)
        Dim Listen As Integer

        On Error Resume Next

        ' While paused the engine keeps recognising; only code 1402 under the ca1 key resumes
        ' listening, and only when ListenBlock is False.
        If Pause = False Then
            ' Cuts off any tone still playing before the confirmation tones.
            My.Computer.Audio.Stop()
            Play(10000, 75)
            Play(5000, 50)

            ' In edit mode the whole phrase is shown; otherwise the label starts empty and
            ' GetSemanticValue appends one command name per matched key.
            If EditMode Then
                Form1.LbCommand.Text = e.Result.Text.ToUpper
            Else
                Form1.LbCommand.Text = ""
            End If

            ' The order here fixes the order of names in the label. A key the matched rule does
            ' not set leaves comval at 0 in GetSemanticValue, so nothing happens for it except the
            ' af1 handling.
            GetSemanticValue("act1", e)
            GetSemanticValue("ca1", e)
            GetSemanticValue("act2", e)
            GetSemanticValue("ca2", e)
            GetSemanticValue("act3", e)
            GetSemanticValue("ca3", e)
            GetSemanticValue("co", e)
            GetSemanticValue("af1", e)
        ElseIf Pause = True Then
            'see if listen
            ' A phrase without ca1 throws here and leaves Listen at 0, outside the If.
            Listen = CInt(Val(e.Result.Semantics("ca1").Value.ToString))
            If Listen = 1402 Then
                If ListenBlock = False Then
                    My.Computer.Audio.Stop()
                    Play(10000, 75)
                    Play(5000, 50)
                    Form1.LbCommand.Text = "LISTEN"
                    Form1.SetPause(False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads one semantic key as a number and acts on it. An absent key or non-numeric text leaves
    ''' comval at 0, because On Error Resume Next skips the failed assignment and Val returns 0 for
    ''' text that is not a number, so only the af1 block at the end can act on it.
    ''' </summary>
    Private Sub GetSemanticValue(ByVal semtag As String, ByVal e As System.Speech.Recognition.SpeechRecognizedEventArgs)
        Dim comval As Integer
        Dim cmdtext As String
        Dim i As Integer

        On Error Resume Next
        comval = CInt(Val(e.Result.Semantics(semtag).Value.ToString))
        cmdtext = e.Result.Text.ToUpper

        If comval > 0 Then
            Select Case comval
                ' Window codes 1320-1323 go to Messenger whenever it is visible, in any mode.
                Case 1320 To 1323
                    If Messenger.Visible = True Then
                        Messenger.WindowCommand(comval)
                    ElseIf EditMode = True Then
                        Form1.WindowCommand(comval, "")
                    Else
                        Form1.SendMessageToCallarama(comval)
                    End If
            End Select

            If EditMode = False Then

                ' FindString returns the first entry starting with the four-digit code; for
                ' example, 171 becomes "0171". Substring(4) drops that prefix. With no match,
                ' Items(-1) throws and the label update is skipped.
                i = Form1.LstNames.FindString(Format(comval, "0000"))
                Form1.LbCommand.Text = Form1.LbCommand.Text & CStr(Form1.LstNames.Items(i)).Substring(4).ToUpper & " "

                Select Case comval
                    ' Outside edit mode, codes below 1400 or above 1500 other than 1320-1323 go to
                    ' the calling application and 1401-1406 or 1452-1453 go to Form1. Other codes
                    ' only show up in the label.
                    Case 1320 To 1323
                        ' Already handled by the first Select.
                    Case Is < 1400, Is > 1500
                        Form1.SendMessageToCallarama(comval)
                    Case 1401 To 1406, 1452 To 1453
                        Form1.WindowCommand(comval, "")
                End Select

            ElseIf EditMode = True Then
                ' In edit mode, 1400-1499 go to Form1 only while Messenger is hidden. Other codes
                ' go to the calling application when OptCall is checked; otherwise codes below
                ' 1400 select the matching line in LstCommands.
                Select Case comval
                    Case 1320 To 1323
                        ' Already handled by the first Select.
                    Case 1400 To 1499

                        If Messenger.Visible = False Then
                            Form1.WindowCommand(comval, "")
                        End If
                    Case Else

                        If Form1.OptCall.Checked Then
                            Form1.SendMessageToCallarama(comval)
                        ElseIf comval < 1400 And Form1.PnlSpecial.Visible = False Then

                            ' Reuses i. It compares the whole recognised phrase, upper-cased, with
                            ' each trimmed entry and selects the first one that is equal.
                            For i = 0 To Form1.LstCommands.Items.Count - 1
                                If Trim(CType(Form1.LstCommands.Items(i), LstItem).LstItemText).ToUpper = cmdtext Then
                                    Form1.LstCommands.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        End If
                End Select

            End If
        End If


        ' Patter phrases are tagged out = 0, so af1 is always 0 here, whether patter was spoken or
        ' not. In edit mode with PnlSpecial visible, the raw phrase in its original case is handed
        ' to Form1 with code 0.
        If comval = 0 And semtag = "af1" And EditMode Then
            cmdtext = e.Result.Text

            If cmdtext <> "" And Form1.PnlSpecial.Visible = True Then
                Form1.WindowCommand(comval, cmdtext)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs each setup stage under a stage number in ErrOn. ErrTrap marks that stage's box on Form2
    ''' and then resumes at the next statement, so later stages still run, and Form2 is shown once
    ''' at the end if anything failed.
    ''' </summary>
    Public Sub InitVoice()

        Dim ErrFound As Boolean
        Dim MsgTxt As String = ""

        On Error GoTo ErrTrap
        Dim ErrOn As Integer = 1
        ' The default recognizer; its culture, not the UI culture, sets the language.
        recognizer = New SpeechRecognitionEngine
        MsgTxt = recognizer.RecognizerInfo.Culture.Name
        Form1.LbLng.Text = MsgTxt

        ' A culture name that starts or ends with "de" sets VcLanguage to 2 (for example,
        ' "de-DE"); anything else, such as "en-US", sets 0.
        If LCase(MsgTxt) = "de-de" Or LCase(MsgTxt) = "de" Or Left(LCase(MsgTxt), 2) = "de" Or Right(LCase(MsgTxt), 2) = "de" Then
            VcLanguage = 2
        Else
            VcLanguage = 0
        End If

        ErrOn = 2
        ' Handlers are attached only after the input device is set, and all three fall under stage
        ' 2.
        recognizer.SetInputToDefaultAudioDevice()
        AddHandler recognizer.SpeechDetected, AddressOf recognizer_SpeechDetected
        AddHandler recognizer.SpeechRecognitionRejected, AddressOf recognizer_SpeechRecognitionRejected
        AddHandler recognizer.SpeechRecognized, AddressOf recognizer_SpeechRecognized

        ErrOn = 3
        ' Clears any queued speech so the start-up announcement plays at once.
        Synthesizer.SpeakAsyncCancelAll()
        Synthesizer.SpeakAsync("Callarama Voice 2 has been started.")

        If ErrFound Then
            Form2.ShowDialog()
            Form2.BtContinue.Focus()
            ' Ignore carries on without voice; Abort ends the whole application.
            Select Case Form2.DialogResult
                Case DialogResult.Ignore
                    Form2.Close()
                Case DialogResult.Abort
                    End
            End Select
        End If

        Exit Sub
ErrTrap:

        ErrFound = True
        Select Case ErrOn
            Case 1
                Form2.Chk1.Text = "X"
            Case 2
                Form2.Chk2.Text = "X"
            Case 3
                Form2.Chk3.Text = "X"
            Case 4
                Form2.Chk4.Text = "X"
        End Select
        ' Resume Next clears the error and continues after the failing line, so one missing engine
        ' can mark the same box several times.
        Resume Next
    End Sub

    ''' <summary>
    ''' Needs InitVoice to have created the recognizer. It stops recognition and unloads every
    ''' grammar before building new ones, so the old vocabulary never stays active alongside the new
    ''' one.
    ''' </summary>
    Public Sub LoadCommands()
        recognizer.RecognizeAsyncStop()
        recognizer.UnloadAllGrammars()

        Dim cmdopt As New SrgsGrammar.SrgsOneOf
        Dim activeopt As New SrgsGrammar.SrgsOneOf
        Dim activeruleref As SrgsGrammar.SrgsRuleRef
        Dim activerule As SrgsGrammar.SrgsRule
        Dim patteropt As New SrgsGrammar.SrgsOneOf
        Dim fullcallrule As New SrgsGrammar.SrgsRule("fullcallrule")
        Dim fullcallrule1 As New SrgsGrammar.SrgsRule("fullcallrule1")
        Dim fullcallrule2 As New SrgsGrammar.SrgsRule("fullcallrule2")
        Dim fullcalldoc As SrgsGrammar.SrgsDocument = New SrgsGrammar.SrgsDocument(fullcallrule)
        Dim fullcalldoc1 As SrgsGrammar.SrgsDocument = New SrgsGrammar.SrgsDocument(fullcallrule1)
        Dim fullcalldoc2 As SrgsGrammar.SrgsDocument = New SrgsGrammar.SrgsDocument(fullcallrule2)
        Dim cm, cm1, patteritem As SrgsGrammar.SrgsItem
        Dim i As Integer
        Dim ItemText As String
        Dim ItemId As Integer
        Dim itemcheck As Boolean

        For i = 0 To Form1.LstCommands.Items.Count - 1
            ItemId = CType(Form1.LstCommands.Items(i), LstItem).LstItemID
            ItemText = CType(Form1.LstCommands.Items(i), LstItem).LstItemText
            itemcheck = CType(Form1.LstCommands.Items(i), LstItem).LstItemCheck

            ' Checked commands with IDs 1100-1199 form the "active" group and all other checked
            ' commands form the "call" group; unchecked ones are left out. Each phrase is created
            ' with a repeat count of 0 to 1 and a tag that outputs its ID.
            Select Case ItemId
                Case 1100 To 1199
                    If itemcheck Then
                        cm1 = New SrgsGrammar.SrgsItem(0, 1, ItemText)
                        cm1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out = " & ItemId))
                        activeopt.Add(cm1)
                    End If
                Case Else
                    If itemcheck Then
                        cm = New SrgsGrammar.SrgsItem(0, 1, ItemText)
                        cm.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out = " & ItemId))
                        cmdopt.Add(cm)
                    End If
            End Select

        Next

        ' Adds "Swing" with code 171 to the active group outside edit mode, when the fourth
        ' character of SelExtern is "0".
        If EditMode = False And SelExtern.Substring(3, 1) = "0" Then
            ItemId = 171
            cm1 = New SrgsGrammar.SrgsItem(0, 1, "Swing")
            cm1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out = " & ItemId))
            activeopt.Add(cm1)
        End If

        ' Every module is added to the call group, with no check flag consulted.
        For i = 0 To Form1.LstModules.Items.Count - 1
            ItemId = CType(Form1.LstModules.Items(i), LstItem).LstItemID
            ItemText = CType(Form1.LstModules.Items(i), LstItem).LstItemText
            cm = New SrgsGrammar.SrgsItem(0, 1, ItemText)
            cm.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out = " & ItemId))
            cmdopt.Add(cm)
        Next


        ' Patter phrases all output 0, so they are recognised but carry no command code.
        For i = 0 To Form1.LstPatter.Items.Count - 1
            ItemText = CType(Form1.LstPatter.Items(i), LstItem).LstItemText
            patteritem = New SrgsGrammar.SrgsItem(0, 1, ItemText)
            patteritem.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out = 0"))
            patteropt.Add(patteritem)
        Next

        Dim callrule As New SrgsGrammar.SrgsRule("groupcalls")
        callrule.Add(cmdopt)
        Dim callruleref As SrgsGrammar.SrgsRuleRef = New SrgsGrammar.SrgsRuleRef(callrule)

        activerule = New SrgsGrammar.SrgsRule("groupactives")
        activerule.Add(activeopt)
        activeruleref = New SrgsGrammar.SrgsRuleRef(activerule)

        Dim patterrule As New SrgsGrammar.SrgsRule("groupafter")
        patterrule.Add(patteropt)
        Dim patterruleref As SrgsGrammar.SrgsRuleRef = New SrgsGrammar.SrgsRuleRef(patterrule)

        ' The first rule is one optional active, one call and one patter part. A group with no
        ' items is left out of the sequence entirely, along with its tag.
        If activeopt.Items.Count > 0 Then
            fullcallrule.Add(activeruleref)
            fullcallrule.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.act1=rules.groupactives"))
        End If

        If cmdopt.Items.Count > 0 Then
            fullcallrule.Add(callruleref)
            fullcallrule.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.ca1=rules.groupcalls"))
        End If

        If patteropt.Items.Count > 0 Then
            fullcallrule.Add(patterruleref)
            fullcallrule.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.af1=rules.groupafter"))
        End If

        ' The second rule allows two active/call pairs, writing act2 and ca2 for the second pair.
        ' For example, with "hello" as 1105 and "bob" as 1402, saying them in order fills act1 =
        ' 1105 and ca1 = 1402.
        If activeopt.Items.Count > 0 Then
            fullcallrule1.Add(activeruleref)
            fullcallrule1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.act1=rules.groupactives"))
        End If
        If cmdopt.Items.Count > 0 Then
            fullcallrule1.Add(callruleref)
            fullcallrule1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.ca1=rules.groupcalls"))
        End If
        If activeopt.Items.Count > 0 Then
            fullcallrule1.Add(activeruleref)
            fullcallrule1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.act2=rules.groupactives"))
        End If
        If cmdopt.Items.Count > 0 Then
            fullcallrule1.Add(callruleref)
            fullcallrule1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.ca2=rules.groupcalls"))
        End If
        If patteropt.Items.Count > 0 Then
            fullcallrule1.Add(patterruleref)
            fullcallrule1.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.af1=rules.groupafter"))
        End If

        ' The third rule allows three pairs and fills act1-act3 and ca1-ca3, the keys that
        ' SpeechRecognized reads in order.
        If activeopt.Items.Count > 0 Then
            fullcallrule2.Add(activeruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.act1=rules.groupactives"))
        End If
        If cmdopt.Items.Count > 0 Then
            fullcallrule2.Add(callruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.ca1=rules.groupcalls"))
        End If
        If activeopt.Items.Count > 0 Then
            fullcallrule2.Add(activeruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.act2=rules.groupactives"))
        End If
        If cmdopt.Items.Count > 0 Then
            fullcallrule2.Add(callruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.ca2=rules.groupcalls"))
        End If
        If activeopt.Items.Count > 0 Then
            fullcallrule2.Add(activeruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.act3=rules.groupactives"))
        End If
        If cmdopt.Items.Count > 0 Then
            fullcallrule2.Add(callruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.ca3=rules.groupcalls"))
        End If
        If patteropt.Items.Count > 0 Then
            fullcallrule2.Add(patterruleref)
            fullcallrule2.Add(New SrgsGrammar.SrgsSemanticInterpretationTag("out.af1=rules.groupafter"))
        End If

        ' The same rule objects are added to all three documents, since each document needs the
        ' referenced group rules in its own rule list.
        If activeopt.Items.Count > 0 Or cmdopt.Items.Count > 0 Or patteropt.Items.Count > 0 Then

            If activeopt.Items.Count > 0 Then fullcalldoc.Rules.Add(activerule)
            If cmdopt.Items.Count > 0 Then fullcalldoc.Rules.Add(callrule)
            If patteropt.Items.Count > 0 Then fullcalldoc.Rules.Add(patterrule)

            Dim grammar1 As Grammar = New Grammar(fullcalldoc)

            If activeopt.Items.Count > 0 Then fullcalldoc1.Rules.Add(activerule)
            If cmdopt.Items.Count > 0 Then fullcalldoc1.Rules.Add(callrule)
            If patteropt.Items.Count > 0 Then fullcalldoc1.Rules.Add(patterrule)
            Dim grammar2 As Grammar = New Grammar(fullcalldoc1)

            If activeopt.Items.Count > 0 Then fullcalldoc2.Rules.Add(activerule)
            If cmdopt.Items.Count > 0 Then fullcalldoc2.Rules.Add(callrule)
            If patteropt.Items.Count > 0 Then fullcalldoc2.Rules.Add(patterrule)
            Dim grammar3 As Grammar = New Grammar(fullcalldoc2)
            ' All three grammars are active at once; the engine picks whichever fits the spoken
            ' phrase.
            recognizer.LoadGrammar(grammar3)
            recognizer.LoadGrammar(grammar2)
            recognizer.LoadGrammar(grammar1)

            If Silent = False Then Synthesizer.SpeakAsync("Vocabulary updated.")
        End If

        ' Multiple keeps the engine listening after each result. This runs even when no grammar
        ' was loaded.
        recognizer.RecognizeAsync(System.Speech.Recognition.RecognizeMode.Multiple)

    End Sub

End Module
