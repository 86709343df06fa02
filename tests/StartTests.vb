Imports CallaramaVoice

''' <summary>
''' Drives application startup through the shared harness and checks what it leaves behind: the
''' visible main window, the loaded command list, the listen label, the values returned by Posted
''' and rows in the Patter table. Each test runs startup in one Ui call and checks form state in a
''' later one. Where a modal window would block, a WinForms Timer started inside the same Ui call
''' inspects and closes it from its Tick handler. The message test depends on wall-clock time, so
''' its ranges set how long each dialog may stay open.
''' </summary>
Public Class StartTests
    Inherits Harness

    Public Sub New()
        MyBase.New(False)
    End Sub

    <Fact>
    Public Sub StartLoadsCallsAndTellsCallarama()
        Ui(Sub() Startup())
        Ui(Sub()
               Assert.True(Form1.Visible)
               Assert.Equal("11111101001000", SelExtern)
               Assert.Contains(Form1.LstCommands.Items.Cast(Of LstItem), Function(i) Trim(i.LstItemText) = "Circle Left")
               Assert.Equal("S", Form1.LbListen.Text)
           End Sub)
        Assert.Equal("998", Posted())
        ' The Patter row with ID -2 must hold 001. The row with ID 0 must begin with RP followed
        ' by the same digit string checked against SelExtern.
        Assert.Equal("001", Query("select Name from Patter where ID = -2"))
        Assert.StartsWith("RP11111101001000", Query("select Name from Patter where ID = 0"))
    End Sub

    <Fact>
    Public Sub OpeningLinkResetsPositionAndOpensEditor()
        Ui(Sub() Startup(True))
        Ui(Sub()
               ' With the link option, the window's left edge is the stored 200 plus OffLeft
               ' scaled by DpiF, while PosLeft keeps the unscaled 200.
               Assert.Equal(200 + CInt(OffLeft * DpiF), Form1.Left)
               Assert.Equal(200, PosLeft)
               Assert.True(EditMode)
               Assert.False(Form1.LbOpen.Visible)
           End Sub)
    End Sub

    <Fact>
    Public Sub MissingDatabaseShowsStartupErrorAndContinues()
        ' Deleting the database file forces the error path. The timer polls every 50 ms until
        ' Form2 is visible, records its state, then presses Continue so startup can finish.
        IO.File.Delete(IO.Path.Combine(Folder, "Callbase.dat"))
        Dim Marked As String = "", Data As String = ""
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               If Not Form2.Visible Then Exit Sub
                               T.Stop()
                               Marked = Form2.Chk1.Text & Form2.Chk4.Text
                               Data = Form2.TxtData.Text
                               Form2.BtContinue.PerformClick()
                           End Sub
        Ui(Sub()
               T.Start()
               Startup()
           End Sub)
        Assert.Equal("X", Marked)
        ' The error text begins with the folder path followed by Code 4, and the main window is
        ' still shown afterwards.
        Assert.StartsWith(Folder & " Code 4 ", Data)
        Ui(Sub() Assert.True(Form1.Visible))
    End Sub

    <Fact>
    Public Sub ScaleOptionScalesWindowAtStart()
        ' Option 14 set to 3 must give a scale of 1.5, a 12-point command font and a top
        ' adjustment of -10.
        Query("update Options set Value = '3' where OptID = 14")
        Ui(Sub() Startup())
        Ui(Sub()
               Assert.Equal(1.5F, Scl)
               Assert.Equal(12.0F, Form1.LbCommand.Font.Size)
               Assert.Equal(-10, SclTop)
           End Sub)
    End Sub

    <Fact>
    Public Sub MessageOkClosesByItselfAndYesNoWaitsForAnswer()
        Ui(Sub() Startup())
        Dim Watch As Stopwatch = Stopwatch.StartNew()
        Ui(Sub() Messenger.ShowMsg("Saved", MessageBoxButtons.OK))
        ' An OK message closes with no click, so ShowMsg must return between 3.5 and 6 seconds
        ' after it is called.
        Assert.InRange(Watch.ElapsedMilliseconds, 3500, 6000)

        Dim StillOpen As Boolean
        ' The 4500 ms tick comes later than the 3500 ms lower bound on the OK message. StillOpen
        ' being true therefore shows that a Yes/No message waits for an answer, and clicking No
        ' must then leave DialogResult.No.
        Dim T As New Timer With {.Interval = 4500}
        AddHandler T.Tick, Sub()
                               T.Stop()
                               StillOpen = Messenger.Visible
                               Messenger.BtNo.PerformClick()
                           End Sub
        Ui(Sub()
               T.Start()
               Messenger.ShowMsg("Delete?", MessageBoxButtons.YesNo)
               Assert.Equal(DialogResult.No, Messenger.DialogResult)
           End Sub)
        Assert.True(StillOpen)
    End Sub
End Class
