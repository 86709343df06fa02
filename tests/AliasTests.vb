Imports CallaramaVoice

''' <summary>
''' Checks alias editing for the Circle Right call, which is CallID 102. Each test queues its
''' Messenger replies with Answer before the action that opens the dialog, because the harness timer
''' answers dialogs in order and records every shown text in Shown. The results are checked with
''' sqlite3 against the test's own Callbase.dat, or with the IDs written to RECEIVE. The constructor
''' opens the editor and selects Circle Right, so every test starts by editing that call.
''' </summary>
Public Class AliasTests
    Inherits Harness

    Public Sub New()
        Ui(Sub()
               Click(Form1.LbOpen)
               Pick(Form1.LstCommands, "Circle Right")
           End Sub)
    End Sub

    <Fact>
    Public Sub AliasesAreSavedByButtonAndEnterAndReset()
        Ui(Sub()
               Form1.Txt1.Text = "Circle Rightward"
               ' Saving with the button stores the first alias, and picking Circle Right again
               ' reloads the stored row before the next edit.
               Form1.BtSave.PerformClick()
               Pick(Form1.LstCommands, "Circle Right")
               Form1.Txt2.Text = "Go Right"
               Form1.ChkEnable.Checked = False
               ' Enter in the second box saves as well. It saves with the enable box cleared,
               ' which the final query expects to find as SpkCheck 0.
               Key(Form1.Txt2, Keys.Enter)
               Pick(Form1.LstCommands, "Circle Right")
               Form1.Txt3.Text = "Wrong Way"
               ' Restore discards the unsaved third alias, so the closing save writes an empty
               ' Voice3.
               Form1.BtRestore.PerformClick()
               Assert.Equal("", Form1.Txt3.Text)
               Form1.BtSave.PerformClick()
           End Sub)
        Assert.Equal("Circle Rightward|Go Right||0", Query("select Voice1, Voice2, Voice3, SpkCheck from Calls where CallID = 102"))
    End Sub

    <Fact>
    Public Sub AliasRulesRefuseAndLeaveDatabase()
        Dim Refused As New Dictionary(Of String, String) From {
            {"ab", "A command must have at least 3 characters"},
            {"Here we go", "'Here we go' already exists as patter"},
            {"Circle Around", "This phrase already exists as a module."},
            {"Square Thru", "'Square Thru' already exists in Square Thru"},
            {"Swing", "'Swing' is a call in A1 that is not the same as 'Swing your Partner'." & vbCrLf & "Do not use 'Swing' as an alias in MS."},
            {"Heads Circle Left", "'Heads Circle Left' can be misinterpeted as a string of distinct commands and should not be used"}}
        ' Each refused phrase is restored before the next rule, so every rule starts from an
        ' unchanged command. The final query then shows that none of them reached the database.
        For Each Rule In Refused
            Ui(Sub()
                   Form1.Txt1.Text = Rule.Key
                   Answer(1320)
                   Form1.BtSave.PerformClick()
                   Assert.Equal(Rule.Value, Shown.Last)
                   Form1.BtRestore.PerformClick()
               End Sub)
        Next
        Ui(Sub()
               Form1.Txt1.Text = "Right Circle"
               Form1.Txt2.Text = "right circle"
               ' Two aliases that differ only in case are still expected to collide.
               Answer(1320)
               Form1.BtSave.PerformClick()
               Assert.Equal("'Right Circle' already exists in this command", Shown.Last)
           End Sub)
        Assert.Equal("||", Query("select Voice1, Voice2, Voice3 from Calls where CallID = 102"))
    End Sub

    <Fact>
    Public Sub SwitchingOffNeedsAliasAndLeavingChangedCallAsks()
        Ui(Sub()
               ' OK is queued first because unchecking the box raises the warning, and the box is
               ' expected to stay checked afterwards.
               Answer(1320)
               Form1.ChkEnable.Checked = False
               Assert.Equal("Need at least one alias to replace default command!", Shown.Last)
               Assert.True(Form1.ChkEnable.Checked)
               Form1.Txt1.Text = "Circle Rightward"
               Answer(1323)
               Pick(Form1.LstCommands, "Square Thru")
               Assert.Equal("Save changes to 'Circle Right'?", Shown.Last)
               Assert.Equal("Square Thru", Form1.Txt0.Text)
               Form1.Txt1.Text = "Circle Around"
               ' The replies are used in the order in which switching calls raises dialogs. The
               ' final query expects that the refused alias was never stored.
               Answer(1322, 1320, 1323)
               Pick(Form1.LstCommands, "Circle Right")
               Assert.Equal("This phrase already exists as a module.", Shown.Last)
           End Sub)
        Assert.Equal("", Query("select Voice1 from Calls where CallID = 102"))
    End Sub

    <Fact>
    Public Sub CancelOnViewSwitchKeepsEditAndNoDropsIt()
        Ui(Sub()
               Form1.Txt1.Text = "Circle Rightward"
               ' Cancel on the save prompt is expected to undo the view switch and keep both the
               ' selection and the edit.
               Answer(1321)
               Form1.OptType1.Checked = True
               Assert.True(Form1.OptType0.Checked)
               Assert.Equal("Circle Right", Form1.Txt0.Text)
               Assert.Equal("Circle Rightward", Form1.Txt1.Text)
               ' No drops the edit and lets the switch to the next view go ahead.
               Answer(1323)
               Form1.OptType2.Checked = True
               Assert.Equal("Boys", Trim(Form1.LstCommands.Text))
           End Sub)
        ' Skip(1) passes over the opening message that was recorded at startup.
        Assert.Equal({"Save changes to 'Circle Right'?", "Save changes to 'Circle Right'?"}, Shown.Skip(1))
        Assert.Equal("", Query("select Voice1 from Calls where CallID = 102"))
    End Sub

    <Fact>
    Public Sub UpdateVoiceMakesNewAliasHeard()
        Ui(Sub()
               Form1.OptCall.Checked = True
               Form1.OptType1.Checked = True
               Pick(Form1.LstCommands, "Circle Right")
               Form1.Txt1.Text = "Go Right"
               Form1.BtSave.PerformClick()
               ' Said before Update, the alias is not expected to post anything, because the final
               ' check finds 102 only once.
               Say("Go Right")
               Assert.True(Form1.BtUpdate.Enabled)
               Form1.BtUpdate.PerformClick()
               Assert.False(Form1.BtUpdate.Enabled)
               Assert.Equal("ALL COMMANDS A-Z", Form1.LbType.Text)
               Say("Go Right")
               Say("Close Editor")
               Assert.False(EditMode)
           End Sub)
        Assert.Equal("998 102", Posted())
    End Sub
End Class
