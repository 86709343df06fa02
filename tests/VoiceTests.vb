Imports CallaramaVoice

''' <summary>
''' Feeds phrases through Say and checks the main form's labels, list selections and mode flags,
''' plus the space-separated codes returned by Posted. Every expected result starts with 998, which
''' is also the whole result when unmatched speech is heard. The codes after it therefore show
''' exactly what the spoken phrases sent. Calls spoken outside the editor are posted in spoken
''' order. Window, listening and editor phrases mainly change local state.
''' </summary>
Public Class VoiceTests
    Inherits Harness

    <Fact>
    Public Sub SpokenCallIsShownAndPosted()
        Ui(Sub()
               Say("Circle Left")
               ' The command label shows the call in upper case with a trailing space.
               Assert.Equal("CIRCLE LEFT ", Form1.LbCommand.Text)
           End Sub)
        Assert.Equal("998 101", Posted())
    End Sub

    <Fact>
    Public Sub ActionsCallsAndModulesArePostedInSpokenOrder()
        Ui(Sub()
               ' Actions, calls and a module phrase in one utterance are each posted in spoken
               ' order, and the second Say appends its code after them.
               Say("Heads Square Thru Sides Circle Left Boys Swing your Partner Here we go")
               Say("Circle Around")
           End Sub)
        Assert.Equal("998 1101 105 1102 101 1103 104 1501", Posted())
    End Sub

    <Fact>
    Public Sub SpeechFittingNoGrammarIsNotUnderstood()
        Ui(Sub()
               Say("Circle Sideways")
               ' Unmatched speech changes only the label, so nothing follows the 998.
               Assert.Equal("Could not understand Command", Form1.LbCommand.Text)
           End Sub)
        Assert.Equal("998", Posted())
    End Sub

    <Fact>
    Public Sub StartListeningResumesAfterStopListeningAndNothingElseIsSent()
        Ui(Sub()
               ' While paused, spoken calls and actions post nothing, so the only codes added are
               ' 996 for the pause and 997 for the resume.
               Say("Stop Listening")
               Assert.Equal("L", Form1.LbListen.Text)
               Say("Circle Left")
               Say("Heads")
               Assert.True(Pause)
               Say("Start Listening")
               Assert.False(Pause)
               Assert.Equal("S", Form1.LbListen.Text)
           End Sub)
        Assert.Equal("998 996 997", Posted())
    End Sub

    <Fact>
    Public Sub WindowCommandsWorkByVoiceOutsideAndInsideEditor()
        Ui(Sub()
               ' Show Actives changes nothing outside the editor but switches the list type once
               ' the editor is open.
               Say("Top Off")
               Assert.False(Form1.TopMost)
               Say("Show Actives")
               Assert.NotEqual("ACTIVES", Form1.LbType.Text)
               Say("Open Editor")
               Assert.True(EditMode)
               Say("Show Actives")
               Assert.Equal("ACTIVES", Form1.LbType.Text)
               Say("Voice Buttons")
               Assert.Equal("VOICE BUTTONS", Form1.LbType.Text)
               Say("Bottom of List")
               Assert.Equal(Form1.LstCommands.Items.Count - 1, Form1.LstCommands.SelectedIndex)
               Say("Dock Off")
               Assert.False(Form1.ChkDock.Checked)
               Say("Close Editor")
               Assert.False(EditMode)
           End Sub)
    End Sub

    <Fact>
    Public Sub SpokenAnswerClosesMessage()
        Ui(Sub()
               Say("OK")
               Say("Open Editor")
               Form1.OptCall.Checked = True
               Pick(Form1.LstCommands, "Circle Right")
               Form1.Txt1.Text = "Circle Rightward"
               Answer("Cancel")
               Say("Close Editor")
               ' Renaming Circle Right makes Close Editor ask to save. The prompt text and
               ' EditMode staying true show that the Cancel answer kept the editor open, and 1320
               ' is the only code posted after 998.
               Assert.Equal("Save changes to 'Circle Right'?", Shown.Last)
               Assert.True(EditMode)
           End Sub)
        Assert.Equal("998 1320", Posted())
    End Sub

    <Fact>
    Public Sub InEditorCallsAndPatterAreSelectedOrSentToCallarama()
        Ui(Sub()
               Say("Open Editor")
               Say("Square Thru")
               ' Inside the editor a spoken call selects its list entry instead of being posted.
               ' After Special, a patter phrase selects its LstPatter entry, and once OptCall is
               ' checked a spoken call is posted again.
               Assert.Equal("Square Thru", Trim(Form1.LstCommands.Text))
               Say("Special")
               Say("Nice and easy")
               Assert.Equal("Nice and easy", Form1.LstPatter.Text)
               Form1.OptCall.Checked = True
               Say("Circle Left")
           End Sub)
        Assert.Equal("998 101", Posted())
    End Sub

    <Fact>
    Public Sub ListeningBoxPausesAndBlocksSpokenListen()
        Ui(Sub()
               ' A pause set by clicking the listen label is not lifted by spoken Start Listening;
               ' only a second click resumes. This posts the same 996 and 997 as the spoken
               ' toggle.
               Click(Form1.LbListen)
               Assert.True(Pause)
               Say("Start Listening")
               Assert.True(Pause)
               Click(Form1.LbListen)
               Assert.False(Pause)
           End Sub)
        Assert.Equal("998 996 997", Posted())
    End Sub
End Class
