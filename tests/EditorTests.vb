Imports CallaramaVoice

''' <summary>
''' Exercises the editor window: opening and closing, the list views chosen by option and check
''' boxes, scroll buttons with timed auto-scroll, search, help, and the admin switch typed into a
''' text box. The constructor opens the editor, so each test begins in edit mode. Listed reads the
''' current list back as item texts for comparison.
''' </summary>
Public Class EditorTests
    Inherits Harness

    Public Sub New()
        Ui(Sub() Click(Form1.LbOpen))
    End Sub

    ''' <summary>
    ''' TrimEnd keeps the leading spaces, so indented alias rows can still be told apart from their
    ''' calls.
    ''' </summary>
    Private Shared Function Listed() As String()
        Return Form1.LstCommands.Items.Cast(Of LstItem).Select(Function(i) i.LstItemText.TrimEnd()).ToArray()
    End Function

    <Fact>
    Public Sub EditorOpensAndClosingAsksToSavePendingEdit()
        Ui(Sub()
               Assert.True(EditMode)
               ' Sizes are scaled by DpiF, so the expected value multiplies by the same factor
               ' before rounding with CInt.
               Assert.Equal(CInt(636 * DpiF), Form1.Width)
               Pick(Form1.LstCommands, "Circle Right")
               Form1.Txt1.Text = "Circle Rightward"
               ' Yes is queued before closing, so the save prompt is answered and the edit reaches
               ' Voice1.
               Answer(1322)
               Click(Form1.LbClose)
               Assert.Equal("Save changes to 'Circle Right'?", Shown.Last)
               Assert.False(EditMode)
               Assert.Equal(CInt(24 * DpiF), Form1.Height)
               Assert.True(Form1.LbOpen.Visible)
           End Sub)
        Assert.Equal("Circle Rightward", Query("select Voice1 from Calls where CallID = 102"))
    End Sub

    <Fact>
    Public Sub ListViewsShowTheirGroups()
        Ui(Sub()
               Form1.OptType1.Checked = True
               Assert.Equal("ALL CALLS", Form1.LbType.Text)
               Assert.Contains("Promenade Home", Listed)
               Assert.DoesNotContain("Heads", Listed)
               Form1.OptCalls2.Checked = True
               Form1.ChkCalls2.Checked = True
               Assert.Equal("SELECTED CALLS", Form1.LbType.Text)
               Assert.Equal({"Load the Boat", "Spin Chain Thru"}, Listed)
               Form1.OptCalls1.Checked = True
               Assert.Equal("CALLARAMA CALLS", Form1.LbType.Text)
               Assert.DoesNotContain("Bow to your Partner", Listed)
               Form1.OptType2.Checked = True
               Assert.Equal({"Boys", "Girls", "Heads", "Sides"}, Listed)
               Form1.OptType3.Checked = True
               Assert.Equal("CALLARAMA BUTTONS", Form1.LbType.Text)
               Assert.Contains("Yes", Listed)
               Form1.OptType5.Checked = True
               Assert.Equal(60, Listed.Length)
               Form1.OptType0.Checked = True
               Assert.Equal("ALL COMMANDS A-Z", Form1.LbType.Text)
               Assert.Contains("Circle to the Left", Listed)
               ' With indenting on, each alias follows its call, indented by four spaces. Clearing
               ' the alias box removes those rows.
               Form1.ChkIndent.Checked = True
               Assert.Equal("ALL COMMANDS", Form1.LbType.Text)
               Dim Circle As Integer = Array.IndexOf(Listed, "Circle Left")
               Assert.Equal("    Circle to the Left", Listed(Circle + 1))
               Form1.ChkAlias.Checked = False
               Assert.DoesNotContain("    Circle to the Left", Listed)
           End Sub)
    End Sub

    <Fact>
    Public Sub ButtonsMoveThroughListAndAutoScrollStops()
        Ui(Sub()
               ' Each scroll button moves SelectedIndex: bottom goes to the last item and up moves
               ' back by one. Top and then down ends at index 1.
               Click(Form1.BtScrlBottom)
               Assert.Equal(Form1.LstCommands.Items.Count - 1, Form1.LstCommands.SelectedIndex)
               Click(Form1.BtScrlUp)
               Assert.Equal(Form1.LstCommands.Items.Count - 2, Form1.LstCommands.SelectedIndex)
               Click(Form1.BtScrlTop)
               Click(Form1.BtScrlDown)
               Click(Form1.BtSelect)
               Assert.Equal(1, Form1.LstCommands.SelectedIndex)
               ' After this window command the selection is expected to advance by itself while
               ' the test thread sleeps.
               Form1.WindowCommand(1407, "")
           End Sub)
        ' Wait sleeps only the test thread, which leaves the forms' thread free to run its timers.
        Wait(1500)
        Dim Reached As Integer
        Ui(Sub()
               Reached = Form1.LstCommands.SelectedIndex
               Assert.True(Reached > 1)
               Click(Form1.BtScrlStop)
               ' Reached is read again after Stop because the timer may have moved the selection
               ' between the two reads.
               Reached = Form1.LstCommands.SelectedIndex
           End Sub)
        Wait(1000)
        Ui(Sub() Assert.Equal(Reached, Form1.LstCommands.SelectedIndex))
    End Sub

    <Fact>
    Public Sub SearchSelectsFirstMatchAndListsMatches()
        Ui(Sub()
               ' Setting the text is expected to select the first match at once, clear the
               ' selection when nothing matches, and show the results panel.
               Form1.TxtSearch.Text = "a one"
               Assert.Equal("A One Off", Trim(Form1.LstCommands.Text))
               Form1.TxtSearch.Text = "zzz"
               Assert.Equal(-1, Form1.LstCommands.SelectedIndex)
               Form1.TxtSearch.Text = "circle"
               Assert.Equal("Circle Left", Trim(Form1.LstCommands.Text))
               Assert.True(Form1.PnlSearch.Visible)
               Form1.TxtSearch.Text = "left"
               Dim Found As String() = Form1.LstSearch.Items.Cast(Of LstItem).Select(Function(i) Trim(i.LstItemText)).ToArray()
               Assert.Equal({"Allemande Left", "Circle Left", "Circle to the Left"}, Found)
               Form1.LstSearch.SelectedIndex = 2
               Click(Form1.LstSearch)
               Assert.Equal("Circle to the Left", Trim(Form1.LstCommands.Text))
               Form1.BtClear.PerformClick()
               Assert.Equal("", Form1.TxtSearch.Text)
           End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsTopicsAndPutsTopMostBack()
        Ui(Sub()
               Form1.BtHelp.PerformClick()
               Assert.True(Form3.Visible)
               Assert.Equal(0, Form3.LstHelp.SelectedIndex)
               Assert.Contains("listening", Form3.TxtHelp.Text)
               ' While help is open, the editor is expected to drop TopMost and set Pause. Closing
               ' help restores TopMost.
               Assert.False(Form1.TopMost)
               Assert.True(Pause)
               Form3.LstHelp.SelectedIndex = 6
               Assert.StartsWith("DOCK", Form3.TxtHelp.Text)
               Form3.Close()
               Assert.True(Form1.TopMost)
           End Sub)
    End Sub

    <Fact>
    Public Sub AdminModeLetsSpaceSendCall()
        Ui(Sub()
               Pick(Form1.LstCommands, "Square Thru")
               ' Space is pressed three times, yet the final check expects a single ID after 998.
               ' So only the press made with admin on is expected to send the call.
               Key(Form1.LstCommands, Keys.Space)
               Form1.Txt6.Text = "admin on"
               Key(Form1.Txt6, Keys.Enter)
               Assert.True(Form1.BtCheckMsg.Visible)
               Assert.Equal("", Form1.Txt6.Text)
               Key(Form1.LstCommands, Keys.Space)
               Form1.Txt6.Text = "admin off"
               Key(Form1.Txt6, Keys.Enter)
               Key(Form1.LstCommands, Keys.Space)
           End Sub)
        Assert.Equal("998 105", Posted())
    End Sub
End Class
