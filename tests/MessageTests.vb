Imports CallaramaVoice

''' <summary>
''' Plays Callarama's side of the exchange. Send writes a message string into Patter row 0 with
''' sqlite3 and then sleeps past the program's poll. The tests then read the program's state, the
''' row it writes back and the IDs in RECEIVE, and they also check exiting, docking, the stored
''' offset and the top-most box.
''' </summary>
Public Class MessageTests
    Inherits Harness

    ''' <summary>Writes Callarama's message and waits for the program's poll.</summary>
    Private Sub Send(ByVal message As String)
        ' The message is pasted into the SQL without escaping, so it must contain no single quote.
        Query("update Patter set Name = '" & message & "' where ID = 0")
        ' The sleep gives the program's poll time to read the row before the test checks the
        ' effects.
        Wait(1200)
    End Sub

    <Fact>
    Public Sub PauseAndListenMessagesAreHandledMarkedAndAnswered()
        Send("TP11111101001000C0020800392S100")
        Ui(Sub()
               Assert.True(Pause)
               Assert.True(ListenBlock)
               Assert.Equal(Form1.LbReceive.BackColor, Drawing.Color.FromArgb(192, 255, 192))
           End Sub)
        Assert.Equal("RP11111101001000C0020800392S100", Query("select Name from Patter where ID = 0"))
        Send("LP11111101001000C0020800392S100")
        Ui(Sub() Assert.False(Pause))
        Assert.Equal("998 996 995 997 995", Posted())
    End Sub

    <Fact>
    Public Sub ProgramSelectionAsksToUpdateVocabulary()
        Ui(Sub() Answer(1322))
        Send("PP11101101001000C0020800392S100")
        ' Yes is queued before Send, because the prompt appears during the poll while the test
        ' thread sleeps.
        Assert.Equal("Callarama program selection has changed. Update vocabulary now?", Shown.Last)
        Assert.Equal("RP11101101001000C0020800392S100", Query("select Name from Patter where ID = 0"))
        Ui(Sub()
               Assert.Equal("11101101001000", SelExtern)
               Say("Swing")
           End Sub)
        Assert.EndsWith("171", Posted())
    End Sub

    <Fact>
    Public Sub PositionMessageMovesDockedWindowAndScaleMessageScales()
        Send("CP11111101001000C0030000100S100")
        Ui(Sub()
               ' The position fields 00300 and 00100 that follow C become Left 300 and Top 100.
               ' Each is shifted by the docking offset scaled by DpiF.
               Assert.Equal(300 + CInt(OffLeft * DpiF), Form1.Left)
               Assert.Equal(100 + CInt(OffTop * DpiF), Form1.Top)
           End Sub)
        Send("SP11111101001000C0030000100S125")
        Ui(Sub() Assert.Equal(1.25F, Scl))
        ' A scale field of 130 is expected to be ignored, which leaves Scl at 1.25 from the
        ' previous message.
        Send("SP11111101001000C0030000100S130")
        Ui(Sub() Assert.Equal(1.25F, Scl))
    End Sub

    <Fact>
    Public Sub ExitMessageClosesWindowWithoutWritingBack()
        Dim Window As Form1 = Nothing
        Ui(Sub() Window = Form1)
        Send("XP11111101001000C0020800392S100")
        Ui(Sub() Assert.False(Window.Visible))
        ' The exit message is expected to stay unchanged in row 0 and no 999 to be posted, unlike
        ' the exit button in the next test.
        Assert.Equal("XP11111101001000C0020800392S100", Query("select Name from Patter where ID = 0"))
        Assert.DoesNotContain("999", Posted())
    End Sub

    <Fact>
    Public Sub ExitWritesStateTellsCallaramaAndCloses()
        Dim Window As Form1 = Nothing, Expected As String = ""
        Ui(Sub()
               Window = Form1
               ' Expected is built before the click, while Left and Top still describe the open
               ' window. Each is written as five zero-padded digits.
               Expected = "ZP11111101001000C" & Format(Form1.Left, "00000") & Format(Form1.Top, "00000") & "S100"
               Click(Form1.LbExit)
               Assert.False(Window.Visible)
           End Sub)
        Assert.Equal(Expected, Query("select Name from Patter where ID = 0"))
        Assert.EndsWith("999", Posted())
    End Sub

    <Fact>
    Public Sub ExitWithPendingEditCanBeCancelled()
        Ui(Sub()
               Click(Form1.LbOpen)
               Pick(Form1.LstCommands, "Circle Right")
               Form1.Txt1.Text = "Circle Rightward"
               ' Cancel answers the save prompt. The next dialog is expected to ask whether to
               ' close anyway, and No keeps the window open.
               Answer(1321, 1323)
               Click(Form1.LbExit)
               Assert.Equal("Close anyway?", Shown.Last)
               Assert.True(Form1.Visible)
           End Sub)
    End Sub

    <Fact>
    Public Sub DockPlacesWindowBesideCallarama()
        Ui(Sub()
               Form1.ChkDock.Checked = False
               Form1.Left = 0
               Form1.ChkDock.Checked = True
               ' Mono's X11 windows may land a border's width off where they were put.
               Assert.InRange(Form1.Left, PosLeft + CInt(OffLeft * DpiF) - 2, PosLeft + CInt(OffLeft * DpiF) + 2)
               Assert.True(Form1.TopMost)
           End Sub)
    End Sub

    <Fact>
    Public Sub AdjustStoresDockingOffset()
        Ui(Sub()
               ' The dialog is answered by setting both scroll bars and pressing OK. This is
               ' expected to move the window to the new horizontal offset at once.
               Answer(New Action(Sub()
                                     Messenger.ScrlH.Value = 20
                                     Messenger.ScrlV.Value = 180
                                     Messenger.BtDockOK.PerformClick()
                                 End Sub))
               Click(Form1.LbAdjust)
               Assert.InRange(Form1.Left, PosLeft + CInt(20 * DpiF) - 2, PosLeft + CInt(20 * DpiF) + 2)
           End Sub)
        Assert.Equal("+008+192+012-012", Query("select Name from Patter where ID = -1"))
        Ui(Sub()
               Answer(New Action(Sub()
                                     Messenger.ScrlH.Value = 50
                                     Messenger.BtDockReset.PerformClick()
                                     Messenger.BtDockOK.PerformClick()
                                 End Sub))
               Click(Form1.LbAdjust)
               Assert.Equal(20, OffLeft)
           End Sub)
    End Sub

    <Fact>
    Public Sub TopBoxSwitchesTopMost()
        Ui(Sub()
               Form1.ChkTop.Checked = False
               Assert.False(Form1.TopMost)
               Form1.ChkTop.Checked = True
               Assert.True(Form1.TopMost)
           End Sub)
    End Sub

    <Fact>
    Public Sub HeaderPressHandsWindowToWindowMove()
        Ui(Sub() Raise(Form1.PnlHead, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
    End Sub
End Class
