Imports CallaramaVoice

''' <summary>
''' Tests the special-phrase editor for patter phrases and for modules, which are Patter rows above
''' ID 1500 that hold a call string and a name. The constructor opens the editor and selects the
''' special view, and each test drives the phrase box and its Add, Save, Delete and Close buttons.
''' AddingIsRefused confirms one add for each phrase and compares the last message shown.
''' </summary>
Public Class SpecialTests
    Inherits Harness

    Public Sub New()
        Ui(Sub()
               Click(Form1.LbOpen)
               Form1.OptType4.Checked = True
           End Sub)
    End Sub

    <Fact>
    Public Sub PatterPhrasesAreAddedEditedAndDeletedButFirstTwoKept()
        Ui(Sub()
               Form1.OptPatter.Checked = True
               Form1.TxtSpecial.Text = "Swing Thru Now"
               Answer(1322)
               ' A new patter phrase is expected to take the next free ID, 5, after the four
               ' seeded rows.
               Form1.BtAddPatter.PerformClick()
               Assert.Equal("Add 'Swing Thru Now' as new?", Shown.Last)
           End Sub)
        Assert.Equal("Swing Thru Now", Query("select Name from Patter where ID = 5"))
        Ui(Sub()
               Pick(Form1.LstPatter, "Swing Thru Now")
               Form1.TxtSpecial.Text = "Swing Thru Again"
               Form1.BtSavePatter.PerformClick()
           End Sub)
        Assert.Equal("Swing Thru Again", Query("select Name from Patter where ID = 5"))
        Ui(Sub()
               Pick(Form1.LstPatter, "Swing Thru Again")
               Answer(1322)
               Form1.BtDeletePatter.PerformClick()
               Pick(Form1.LstPatter, "Here we go")
               ' The first two phrases are kept: deleting Here we go is expected to leave IDs 1 to
               ' 4 in place.
               Form1.BtDeletePatter.PerformClick()
           End Sub)
        Assert.Equal("1 2 3 4", Query("select group_concat(ID, ' ') from Patter where ID between 1 and 1500"))
        ' The trigger makes every delete on Patter fail. So the next deletion reaches the
        ' program's error path, and the phrase must still be listed afterwards.
        Query("create trigger kept before delete on Patter begin select raise(abort, 'kept'); end")
        Ui(Sub()
               Pick(Form1.LstPatter, "Nice and easy")
               Answer(1322, 1320)
               Form1.BtDeletePatter.PerformClick()
               Assert.Equal("Could not delete patter", Shown.Last)
               Pick(Form1.LstPatter, "Nice and easy")
           End Sub)
    End Sub

    ''' <summary>Each phrase, added and confirmed, is refused with its message.</summary>
    Private Shared Sub AddingIsRefused(ByVal refused As Dictionary(Of String, String))
        For Each Rule In refused
            Ui(Sub()
                   Form1.TxtSpecial.Text = Rule.Key
                   Answer(1322, 1320)
                   Form1.BtAddPatter.PerformClick()
                   Assert.Equal(Rule.Value, Shown.Last)
               End Sub)
        Next
    End Sub

    <Fact>
    Public Sub PatterRulesRefuse()
        Dim Refused As New Dictionary(Of String, String) From {
            {"ab", "A phrase must have at least 3 characters."},
            {"Keep it moving", "This phrase already exists as patter."},
            {"Heads Start", "This phrase already exists as a module."},
            {"Circle Left", "This phrase already exists as a command."}}
        Ui(Sub() Form1.OptPatter.Checked = True)
        AddingIsRefused(Refused)
        Ui(Sub()
               Pick(Form1.LstPatter, "Nice and easy")
               ' Renaming onto an existing phrase is refused too, and the final query shows all
               ' four rows unchanged and in order.
               Form1.TxtSpecial.Text = "Look at that"
               Answer(1320)
               Form1.BtSavePatter.PerformClick()
               Assert.Equal("This phrase already exists as patter.", Shown.Last)
           End Sub)
        Assert.Equal("Here we go|Keep it moving|Nice and easy|Look at that", Query("select group_concat(Name, '|') from Patter where ID between 1 and 1500"))
    End Sub

    <Fact>
    Public Sub ModulesShowCallsArePickedSavedTestedAddedAndDeleted()
        Ui(Sub()
               Pick(Form1.LstModules, "Circle Around")
               Assert.Equal("Circle Left", Form1.LbCall1.Text)
               Assert.Equal("Allemande Left", Form1.LbCall2.Text)
               Form1.BtTest.PerformClick()
               ' Clicking the third call slot opens the call list, and a double-click there fills
               ' the slot.
               Click(Form1.LbCall3)
               Assert.True(Form1.PnlModCalls.Visible)
               Pick(Form1.LstCalls, "Square Thru")
               Raise(Form1.LstCalls, "OnDoubleClick", EventArgs.Empty)
               Assert.Equal("Square Thru", Form1.LbCall3.Text)
               ' Save and then Add with a new name are expected to keep the module at 1501 and
               ' write a copy at 1504 with the same call string.
               Form1.BtSavePatter.PerformClick()
               Form1.TxtSpecial.Text = "Circle Around Twice"
               Answer(1322)
               Form1.BtAddPatter.PerformClick()
           End Sub)
        Assert.Equal("010101060105" & "00000000#Circle Around", Query("select Name from Patter where ID = 1501"))
        Assert.Equal("010101060105" & "00000000#Circle Around Twice", Query("select Name from Patter where ID = 1504"))
        ' Only the Test button is expected to post, sending the module's ID 1501.
        Assert.Equal("998 1501", Posted())
        Ui(Sub()
               Pick(Form1.LstModules, "Circle Around Twice")
               Answer(1322)
               Form1.BtDeletePatter.PerformClick()
           End Sub)
        Assert.Equal("", Query("select Name from Patter where ID = 1504"))
        Ui(Sub()
               Pick(Form1.LstModules, "Heads Start")
               ' A module with two calls is expected to leave the third slot empty. Saving it
               ' under a new name rewrites row 1502 in place.
               Assert.Equal("", Form1.LbCall3.Text)
               Form1.TxtSpecial.Text = "Heads Start Now"
               Form1.BtSavePatter.PerformClick()
           End Sub)
        Assert.Equal("11010105000000000000#Heads Start Now", Query("select Name from Patter where ID = 1502"))
    End Sub

    <Fact>
    Public Sub ClosingSpecialLeavesNothingToSave()
        Ui(Sub()
               Form1.OptPatter.Checked = True
               Pick(Form1.LstPatter, "Nice and easy")
               Form1.BtClosePatter.PerformClick()
               Dim Asked As Integer = Shown.Count
               Answer(1321)
               ' No dialog is expected when switching views after Close, so the queued Cancel is
               ' never used and Shown keeps its count.
               Form1.OptType4.Checked = True
               Assert.Equal(Asked, Shown.Count)
           End Sub)
    End Sub

    <Fact>
    Public Sub ModuleRulesRefuse()
        Dim Refused As New Dictionary(Of String, String) From {
            {"Abcd", "A module phrase must have at least 5 characters."},
            {"Heads Start", "This phrase already exists as a module."},
            {"Nice and easy", "This phrase already exists as patter."},
            {"Square Thru", "This phrase already exists as a command."}}
        Ui(Sub()
               ' Setting only one call tag is expected to trigger the two-call rule. The second
               ' tag then lets the name rules in AddingIsRefused be reached.
               Form1.LbCall1.Tag = "101"
               Form1.TxtSpecial.Text = "One Call Only"
               Answer(1322, 1320)
               Form1.BtAddPatter.PerformClick()
               Assert.Equal("A module must have at least 2 calls.", Shown.Last)
               Form1.LbCall2.Tag = "102"
           End Sub)
        AddingIsRefused(Refused)
        ' The three seeded modules remain, so none of the refused adds wrote a row.
        Assert.Equal("3", Query("select count(*) from Patter where ID > 1500"))
    End Sub
End Class
