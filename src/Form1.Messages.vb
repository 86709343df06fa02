' Edits a list of patter phrases stored in a database table, exchanges status messages with an
' external program through a shared database row, searches the command list, and carries out
' numbered window commands. SavePatter is the single save path for patter; its return value (1
' means stay on the current item, 0 means go on) decides whether a selection change may continue.
' CheckMessage has a Startup pass and is then called on each MsgTimer tick; after handling a
' message it writes the row back marked R, so later polls skip it. Form-wide flags such as
' IsBlocked, PtrChanged, ModChanged and CmdChanged are shared by the handlers, and IsBlocked
' suppresses handlers while code changes controls itself. Option Compare Text makes every = and
' Select Case on strings here case-insensitive.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports System.Threading.Thread
Imports System.Speech
Imports System.Speech.Synthesis
Imports System.Speech.Recognition

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the text in TxtSpecial and either overwrites the row at IndxGrid or appends a new
    ''' row. It returns 1 when the caller should keep the current selection, which happens on Cancel
    ''' or a failed validation. It returns 0 otherwise, including when nothing changed, when the
    ''' user answered No and when the database save failed. With Confirm false no question is asked.
    ''' Example: an edit to "go" is answered Yes, then fails the 3-character rule and returns 1.
    ''' </summary>
    Private Function SavePatter(ByVal IsNew As Boolean, ByVal Confirm As Boolean) As Integer
        Dim ID As Integer
        Dim cTxt As String
        Dim pTxt As String = ""

        cTxt = ""

        ' Nothing was edited since the last load or save, so only the unsaved-text highlight is
        ' cleared.
        If PtrChanged = False Then
            TxtSpecial.BackColor = Color.White
            Return 0
        End If

        ' With no list selection the call is always treated as an add, whatever IsNew says.
        If LstPatter.SelectedIndex > -1 Then
            pTxt = DsPatter.Tables("Patter").Rows(IndxGrid).Item(1).ToString
        Else
            IsNew = True
        End If

        cTxt = Trim(TxtSpecial.Text)

        If IsNew = True Then
            MsgTxt = "Add '" + cTxt + "' as new?"
        Else
            ' Saving text that matches the stored row, ignoring case, does nothing and returns 0.
            If cTxt.ToLower = pTxt.ToLower Then Return 0
            MsgTxt = "Save '" + cTxt + "'?"
        End If

        ' An edit offers Yes/No/Cancel and an add offers only Yes/No. No returns 0 so the caller
        ' moves on and drops the edit. Cancel returns 1 so the caller stays put.
        If Confirm = True Then
            If IsNew = False Then
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNoCancel)
            ElseIf IsNew = True Then
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNo)
            End If
            If Messenger.DialogResult = Windows.Forms.DialogResult.No Then Return 0
            If Messenger.DialogResult = Windows.Forms.DialogResult.Cancel Then Return 1
        End If

        ' Validation comes after the question, so a two-letter entry such as "ab" is first
        ' confirmed and then rejected.
        If Len(cTxt) < 3 Then
            MsgTxt = "A phrase must have at least 3 characters."
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            Return 1
        End If

        ' A phrase must be unique across patter, modules and commands. Inside patter, a match is
        ' tolerated only when editing and the matching row is the edited one (i = IndxGrid).
        For i = 0 To DsPatter.Tables("Patter").Rows.Count - 1
            If DsPatter.Tables("Patter").Rows(i).Item(1).ToString.ToLower = cTxt.ToLower Then
                If IsNew = True Or i <> IndxGrid Then
                    MsgTxt = "This phrase already exists as patter."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return 1
                End If
            End If
        Next
        ' Module names are compared from character 21 onward, so every module row must hold at
        ' least 21 characters for Substring(21) to succeed.
        For i = 0 To DsModules.Tables("Patter").Rows.Count - 1
            If DsModules.Tables("Patter").Rows(i).Item(1).ToString.Substring(21).ToLower = cTxt.ToLower Then
                MsgTxt = "This phrase already exists as a module."
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                Return 1
            End If
        Next
        ' Columns 2 through 8 of every command row are checked, so a clash with any of those seven
        ' fields blocks the save.
        For i = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            Dim j As Integer
            For j = 2 To 8
                If DsCalls.Tables("Calls").Rows(i).Item(j).ToString.ToLower = cTxt.ToLower Then
                    MsgTxt = "This phrase already exists as a command."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return 1
                End If
            Next
        Next

        ' On any database error the pending change is rolled back with RejectChanges, and 0 is
        ' returned after the message, so the caller still moves on.
        Try
            If IsNew = False Then
                DsPatter.Tables("Patter").Rows(IndxGrid).Item(1) = cTxt
                ' The command builder hooks into DaPatter so that Update can generate the UPDATE
                ' statement for the changed row.
                Dim cb As New OleDb.OleDbCommandBuilder(DaPatter)
                DaPatter.Update(DsPatter, "Patter")
            ElseIf IsNew = True Then
                ' The new ID is the last row's ID plus one, so rows must come in ascending ID
                ' order. An empty table gives 1.
                If DsPatter.Tables("Patter").Rows.Count > 0 Then
                    ID = DsPatter.Tables("Patter").Rows(DsPatter.Tables("Patter").Rows.Count - 1).Item(0)
                Else
                    ID = 0
                End If
                ' Adding stops once the last ID is above 198, so 199 is the highest ID a new row
                ' can get.
                If ID > 198 Then
                    MsgTxt = "Could not save patter."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return 0
                End If
                Dim cb As New OleDb.OleDbCommandBuilder(DaPatter)
                Dim drNew As DataRow = DsPatter.Tables("Patter").NewRow()
                drNew("ID") = ID + 1
                drNew("Name") = cTxt
                DsPatter.Tables("Patter").Rows.Add(drNew)
                DaPatter.Update(DsPatter, "Patter")
            End If
        Catch ex As Exception
            MsgTxt = "Could not save patter."
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            DsPatter.Tables("Patter").RejectChanges()
            Return 0
        End Try

        ' After a successful save, the edit flag and highlight are cleared, the list is rebuilt,
        ' and the vocabulary is marked for update.
        PtrChanged = False
        TxtSpecial.BackColor = Color.White
        ListPatter()

        VoiceChanged = True
        BtUpdate.Enabled = True

        Return 0
    End Function

    ''' <summary>
    ''' Before switching items, a pending edit goes through SavePatter with confirmation. A result
    ''' of 1 leaves the text box as it is. The new item's text is loaded under IsBlocked so that
    ''' TxtSpecial_TextChanged does not mark it as edited.
    ''' </summary>
    Private Sub LstPatter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPatter.SelectedIndexChanged
        On Error Resume Next

        If IsBlocked = True Then Exit Sub

        Result = SavePatter(False, True)
        If Result > 0 Then Exit Sub

        IsBlocked = True
        TxtSpecial.Text = CType(LstPatter.SelectedItem, LstItem).LstItemText
        ' IndxGrid takes the item's ID, which SavePatter uses as a row index into the Patter
        ' table, while IndxP keeps the list position.
        IndxGrid = CType(LstPatter.SelectedItem, LstItem).LstItemID
        IndxP = LstPatter.SelectedIndex

        PtrChanged = False
        TxtSpecial.BackColor = Color.White
        IsBlocked = False
    End Sub

    ''' <summary>
    ''' With no selection, Enter adds the typed text after asking. With a selection, empty text
    ''' deletes that phrase and any other text overwrites it without asking.
    ''' </summary>
    Private Sub TxtSpecial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSpecial.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim indx As Integer
            indx = LstPatter.SelectedIndex

            If indx = -1 Then
                If TxtSpecial.Text <> "" Then
                    Result = SavePatter(True, True)
                End If
            Else
                If TxtSpecial.Text = "" Then
                    BtDeletePatter_Click("", System.EventArgs.Empty)
                Else
                    Result = SavePatter(False, False)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same text box serves two editors. When the patter panel is hidden, the edit counts as a
    ''' module change, otherwise as a patter change. The grey background marks unsaved text.
    ''' </summary>
    Private Sub TxtSpecial_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpecial.TextChanged
        On Error Resume Next

        If IsBlocked = True Then Exit Sub

        Select Case PnlPatter.Visible
            Case False
                ModChanged = True
            Case True
                PtrChanged = True
        End Select

        TxtSpecial.BackColor = SystemColors.ControlLight
    End Sub

    ''' <summary>
    ''' Re-listing loses the selection, so the previously selected text is found again by matching
    ''' item text. Setting SelectedIndex then fires LstPatter_SelectedIndexChanged, which reloads
    ''' the text box.
    ''' </summary>
    Private Sub ChkAZ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkAZ.CheckedChanged
        On Error Resume Next

        If IsBlocked = True Then Exit Sub

        Dim pTxt As String
        pTxt = ""

        If LstPatter.SelectedIndex > -1 Then
            pTxt = CType(LstPatter.SelectedItem, LstItem).LstItemText
        End If

        ListPatter()

        If pTxt <> "" Then
            For i = 0 To LstPatter.Items.Count - 1
                If CType(LstPatter.Items(i), LstItem).LstItemText = pTxt Then
                    LstPatter.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Docking also turns on always-on-top. The window moves to the stored position plus the offset
    ''' scaled by DpiF and Scl, but only when that position leaves at least 625 by 425 pixels on the
    ''' primary screen. Example: PosLeft 100, OffLeft 10, SclLeft 0, DpiF 1.5 and Scl 1 give Left
    ''' 115.
    ''' </summary>
    Private Sub ChkDock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkDock.CheckedChanged
        If IsBlocked = False And ChkDock.Checked = True Then
            ChkTop.Checked = True
            TopStatus = ChkTop.Checked
            If PosLeft > -1 And PosLeft < Screen.PrimaryScreen.Bounds.Width - 625 Then
                If PosTop > -1 And PosTop < Screen.PrimaryScreen.Bounds.Height - 425 Then
                    Me.Left = PosLeft + CInt((OffLeft + SclLeft) * DpiF * Scl)
                    Me.Top = PosTop + CInt((OffTop + SclTop) * DpiF * Scl)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Polls the row at index 2 of the shared message table. In column 1, character 0 is the
    ''' message type and zero-based characters 2–15 hold a program selection. Characters 17–21 and
    ''' 22–26 hold left and top positions, and 28–30 hold a scale percentage. On Error Resume Next
    ''' lets a short or missing message skip only the steps that fail.
    ''' </summary>
    Public Sub CheckMessage()
        On Error Resume Next

        DaMessage.Fill(DsMessage, "Patter")
        MsgTxt = DsMessage.Tables("Patter").Rows(2).Item(1)

        ' Outside startup an unchanged message is skipped, and any new one turns the receive label
        ' green.
        If Startup = False Then
            If MsgTxt = LastMessage Then Exit Sub
            LbReceive.BackColor = ColGreen
            ToolTip.SetToolTip(LbReceive, "RECEIVING FROM CALLARAMA")
        End If
        LastMessage = MsgTxt

        ' The timer is stopped while a message is handled and restarted only at the end, so ticks
        ' never overlap a running pass.
        MsgTimer.Stop()
        Dim MsgType As String = MsgTxt.Substring(0, 1)
        LbFlag.Text = MsgTxt

        ' R marks a message already acknowledged, so polling simply resumes. T and L pause or
        ' resume listening and then go on to the acknowledgement. Outside startup, X sets
        ' FromCallarama, invokes the exit handler and returns without acknowledging.
        Select Case MsgType
            Case "R"
                MsgTimer.Start()
                Return
            Case "T"
                ListenBlock = True
                SetPause(True)
            Case "L"
                ListenBlock = False
                SetPause(False)
            Case "X"
                If Startup = False Then
                    FromCallarama = True
                    LbExit_Click("", System.EventArgs.Empty)
                    Return
                End If
        End Select

        Dim LoadWindow As Boolean
        Dim LoadList As Boolean
        Dim LoadPos As Boolean

        ' At startup the type chooses how much to load. A reads the selection and the position as
        ' a C message would. X keeps the window where it is and derives PosLeft/PosTop from it. Z
        ' first moves the window to the message coordinates and then derives them.
        If Startup = True Then
            Select Case MsgType
                Case "A"
                    LoadList = True
                Case "X"
                    LoadList = True
                    LoadPos = True
                Case "Z"
                    LoadList = True
                    LoadPos = True
                    LoadWindow = True
            End Select
        End If

        ' At startup the selection is only stored. Later, a changed selection is stored and,
        ' outside edit mode, the user is asked whether to rebuild the vocabulary.
        If MsgType = "P" Or LoadList = True Then
            Select Case Startup
                Case True
                    SelExtern = MsgTxt.Substring(2, 14)
                Case Else
                    If MsgTxt.Substring(2, 14) <> SelExtern Then
                        SelExtern = MsgTxt.Substring(2, 14)
                        If EditMode = False Then
                            Messenger.ShowMsg("Callarama program selection has changed. Update vocabulary now?", MessageBoxButtons.YesNo)
                            If Messenger.DialogResult = Windows.Forms.DialogResult.Yes Then
                                UpdateVoice(False)
                            End If
                        End If
                    End If
            End Select
        End If

        If MsgType = "C" Or LoadList = True Then
            If Startup = True And LoadWindow = True Then
                Me.Left = Int(MsgTxt.Substring(17, 5))
                Me.Top = Int(MsgTxt.Substring(22, 5))
            End If
            ' This is the inverse of the docking move. Example: Left 115, OffLeft 10, SclLeft 0,
            ' DpiF 1.5 and Scl 1 give PosLeft 100.
            If Startup = True And LoadPos = True Then
                PosLeft = Me.Left - CInt((OffLeft + SclLeft) * DpiF * Scl)
                PosTop = Me.Top - CInt((OffTop + SclTop) * DpiF * Scl)
            End If
            ' For a C message or a startup A, the offsets are recomputed and the message
            ' coordinates become the docking reference. The window follows only when ChkDock is
            ' checked.
            If LoadPos = False Then
                GetOffSet()
                PosLeft = Int(Val(MsgTxt.Substring(17, 5)))
                PosTop = Int(Val(MsgTxt.Substring(22, 5)))
                If ChkDock.Checked = True Then
                    Me.Left = PosLeft + CInt((OffLeft + SclLeft) * DpiF * Scl)
                    Me.Top = PosTop + CInt((OffTop + SclTop) * DpiF * Scl)
                End If
            End If
        End If

        ' Only 100, 125, 150 and 175 percent are accepted. For example, "125" gives 1.25, and the
        ' window is rescaled only if Scl differs.
        If MsgType = "S" Then
            Dim newScl As Single
            newScl = Val(MsgTxt.Substring(28, 3)) / 100
            If newScl = 1 Or newScl = 1.25 Or newScl = 1.5 Or newScl = 1.75 Then
                If newScl <> Scl Then ScaleWindow(newScl)
            End If
        End If

        ' The message is acknowledged by replacing its type letter with R, keeping characters 1 to
        ' 30, and saving the row. This needs a message of at least 31 characters.
        DsMessage.Tables("Patter").Rows(2).Item(1) = "R" + MsgTxt.Substring(1, 30)
        Dim cb As New OleDb.OleDbCommandBuilder(DaMessage)
        DaMessage.Update(DsMessage, "Patter")

        ' Code 995 is sent for every handled message except X and the startup types X and Z.
        If LoadPos = False And MsgType <> "X" Then SendMessageToCallarama(995)

        If Startup = False Then
            MsgTimer.Start()
        End If
    End Sub


    Private Sub TxtSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.Click
        ' Emptying the box fires TxtSearch_TextChanged with blank text, which selects the first
        ' command.
        TxtSearch.Text = ""
    End Sub

    Private Sub TxtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyDown
        On Error Resume Next

        ' Clearing the selection under IsBlocked and then restoring the same index makes
        ' LstCommands raise SelectedIndexChanged again for the current item.
        If e.KeyCode = Keys.Enter Then
            IndxC = LstCommands.SelectedIndex
            IsBlocked = True
            LstCommands.SelectedIndex = -1
            IsBlocked = False
            LstCommands.SelectedIndex = IndxC
        End If
    End Sub

    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged
        If IsBlocked = True Then Exit Sub

        On Error Resume Next
        ' Each keystroke first offers to save a pending command edit. A result above 3 keeps the
        ' current command and only moves the caret to the end.
        Result = SaveCommand(True)

        If Result > 3 Then
            TxtSearch.Select(TxtSearch.TextLength, 0)
            Exit Sub
        End If

        LstSearch.Items.Clear()
        PnlSearch.Visible = False
        Dim cTxt As String
        Dim cTxt2 As String
        Dim Indx As Integer
        Dim ID As Integer
        Dim Found As Integer = -1
        Dim ShowCommand As Boolean

        Dim tTxt As String
        tTxt = TxtSearch.Text.ToLower
        If Trim(tTxt) = "" Then
            LstCommands.SelectedIndex = 0
            Exit Sub
        End If

        ' Two kinds of match fill LstSearch. The first is a command whose trimmed text starts with
        ' the search text. The second, once at least three characters are typed, is a command
        ' containing it after position 0. Found keeps the first prefix match for LstCommands.
        ' Example: "ope" matches "Open file" as a prefix and "Reopen" inside.
        For Indx = 0 To LstCommands.Items.Count - 1
            cTxt = CType(LstCommands.Items(Indx), LstItem).LstItemText
            cTxt2 = ""

            If Len(Trim(cTxt)) >= Len(tTxt) Then
                cTxt2 = Trim(cTxt).Substring(0, Len(tTxt))
                If cTxt2.ToLower = tTxt Then
                    If Found = -1 Then Found = Indx
                    ID = CType(LstCommands.Items(Indx), LstItem).LstItemID
                    ShowCommand = CType(LstCommands.Items(Indx), LstItem).LstItemCheck
                    LstSearch.Items.Add(New LstItem(ID, cTxt, ShowCommand))
                End If
            End If

            If Len(tTxt) > 2 Then
                Dim x As Integer
                x = cTxt.ToLower.IndexOf(tTxt)
                If x > 0 And Len(Trim(cTxt)) > 2 Then
                    ID = CType(LstCommands.Items(Indx), LstItem).LstItemID
                    ShowCommand = CType(LstCommands.Items(Indx), LstItem).LstItemCheck
                    LstSearch.Items.Add(New LstItem(ID, cTxt, ShowCommand))
                End If
            End If
        Next

        ' The selection is set under IsBlocked, as elsewhere in this form, so handlers that check
        ' the flag leave it alone.
        IsBlocked = True
        ' Found stays -1 when nothing matched, which leaves the selection empty.
        Select Case Found
            Case -1
                LstCommands.SelectedIndex = -1
            Case Else
                LstCommands.SelectedIndex = Found
        End Select
        IsBlocked = False
        If LstSearch.Items.Count > 0 Then PnlSearch.Visible = True
        TxtSearch.Focus()
        ' The caret goes back to the end of the typed text.
        If TxtSearch.Text <> "" Then TxtSearch.Select(TxtSearch.TextLength, 0)
    End Sub

    Private Sub MsgTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MsgTimer.Tick
        ' CheckMessage stops and restarts this timer itself.
        CheckMessage()
    End Sub

    ''' <summary>
    ''' Resuming also clears ListenBlock, while pausing leaves it as the caller set it. The label
    ''' shows the action a click would take. Code 997 is sent on resume and 996 on pause.
    ''' </summary>
    Public Sub SetPause(ByVal Status As Boolean)
        Select Case Status
            Case False
                ListenBlock = False
                Pause = False
                LbListen.BackColor = ColGreen
                LbListen.Text = "S"
                ToolTip.SetToolTip(LbListen, "'Stop Listening'")
                SendMessageToCallarama(997)
            Case True
                Pause = True
                LbListen.BackColor = ColRed
                LbListen.Text = "L"
                ToolTip.SetToolTip(LbListen, "'Start Listening'")
                SendMessageToCallarama(996)
        End Select
    End Sub

    Private Sub ChkEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnable.CheckedChanged
        If IsBlocked = True Then Exit Sub
        ' Unchecking is refused while all six alias boxes are blank. The box is re-checked under
        ' IsBlocked so that this handler returns at once instead of running again.
        If ChkEnable.Checked = False And Trim(Txt1.Text) = "" And Trim(Txt2.Text) = "" And Trim(Txt3.Text) = "" And Trim(Txt4.Text) = "" And Trim(Txt5.Text) = "" And Trim(Txt6.Text) = "" Then
            MsgTxt = "Need at least one alias to replace default command!"
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            IsBlocked = True
            ChkEnable.Checked = True
            IsBlocked = False
        Else
            CheckChanges()
        End If
    End Sub

    Private Sub LbSend_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbSend.MouseMove
        wMove(Me.Handle)
    End Sub

    Private Sub LbReceive_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbReceive.MouseDown
        wMove(Me.Handle)
    End Sub

    Private Sub LbReceive_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbReceive.MouseMove
        wMove(Me.Handle)
    End Sub

    ''' <summary>
    ''' Outside edit mode, only 1401–1406 and 1452–1453 act. While PnlSpecial is shown, only 0,
    ''' 1401–1406, 1416, 1446–1450 and 1452–1453 act. ID 0 selects a patter phrase by its text, IDs
    ''' below 1400 select a command by ID, and higher IDs drive buttons and check boxes. 1417–1419
    ''' and 1454 do nothing.
    ''' </summary>
    Public Sub WindowCommand(ByVal ID As Integer, ByVal CmdTxt As String)
        ' Any command, even one that is then ignored, stops auto-scrolling first; only 1407 and
        ' 1408 restart it.
        ScrlTimer.Enabled = False

        If EditMode = False AndAlso (ID < 1401 OrElse ID > 1406) AndAlso (ID < 1452 OrElse ID > 1453) Then Exit Sub

        If PnlSpecial.Visible = True AndAlso (ID <> 0 AndAlso (ID < 1401 OrElse ID > 1406) AndAlso ID <> 1416 AndAlso (ID < 1446 OrElse ID > 1450) AndAlso (ID < 1452 OrElse ID > 1453)) Then Exit Sub

        Select Case ID
            Case 0
                For i = 0 To LstPatter.Items.Count - 1
                    If CType(LstPatter.Items(i), LstItem).LstItemText.ToLower = CmdTxt.ToLower Then
                        If PnlSpecial.Visible = False Then OptType4.Checked = True
                        LstPatter.SelectedIndex = i
                        Exit For
                    End If
                Next
            Case Is < 1400
                For i = 0 To LstCommands.Items.Count - 1
                    If CType(LstCommands.Items(i), LstItem).LstItemID = ID Then
                        If PnlSpecial.Visible = True Then OptType4.Checked = False
                        LstCommands.SelectedIndex = i
                        Exit For
                    End If
                Next
            Case 1401
                ListenBlock = False
                ' 1401 clears ListenBlock before pausing, so a later 1402 may resume listening.
                SetPause(True)
            Case 1402
                If ListenBlock = False Then SetPause(False)
            Case 1403
                If EditMode = False Then LbOpen_Click("", System.EventArgs.Empty)
            Case 1404
                LbClose_Click("", System.EventArgs.Empty)
            Case 1405
                If ChkTop.Checked = False Then
                    ChkTop.Checked = True
                    TopStatus = ChkTop.Checked
                End If
            Case 1406
                If ChkTop.Checked = True Then
                    ChkTop.Checked = False
                    TopStatus = ChkTop.Checked
                End If
            Case 1407
                ScrlMode = 1
                ScrlTimer.Enabled = True
            Case 1408
                ScrlMode = 2
                ScrlTimer.Enabled = True
            Case 1409
                BtScrlTop_Click("", System.EventArgs.Empty)
            Case 1410
                BtScrlBottom_Click("", System.EventArgs.Empty)
            Case 1411
                If ChkEnable.Checked = False Then ChkEnable.Checked = True
            Case 1412
                If ChkEnable.Checked = True Then ChkEnable.Checked = False
            Case 1413
                If ChkAlias.Checked = False Then ChkAlias.Checked = True
            Case 1414
                If ChkAlias.Checked = True Then ChkAlias.Checked = False
            Case 1415
                If CmdChanged = True Then BtRestore_Click("", System.EventArgs.Empty)
            Case 1416
                If PnlSpecial.Visible = True Then
                    BtSavePatter_Click("", System.EventArgs.Empty)
                Else
                    BtSave_Click("", System.EventArgs.Empty)
                End If
            Case 1417, 1418, 1419
                Exit Sub
            ' Unchecking an option under IsBlocked and then checking it again makes its
            ' CheckedChanged run even when it was already checked.
            Case 1420
                IsBlocked = True
                OptType0.Checked = False
                IsBlocked = False
                OptType0.Checked = True
            Case 1421
                IsBlocked = True
                OptType1.Checked = False
                IsBlocked = False
                OptType1.Checked = True
            Case 1422
                IsBlocked = True
                OptType2.Checked = False
                IsBlocked = False
                OptType2.Checked = True
            Case 1423
                IsBlocked = True
                OptType4.Checked = False
                IsBlocked = False
                OptType4.Checked = True
                OptPatter.Checked = True
            Case 1424
                IsBlocked = True
                OptType3.Checked = False
                IsBlocked = False
                OptType3.Checked = True
            Case 1425
                IsBlocked = True
                OptType5.Checked = False
                IsBlocked = False
                OptType5.Checked = True
            Case 1426
                ' The calls option is set under IsBlocked, and then OptType1 is re-triggered so
                ' the list reloads with it.
                IsBlocked = True
                OptCalls0.Checked = True
                OptType1.Checked = False
                IsBlocked = False
                OptType1.Checked = True
            Case 1427
                IsBlocked = True
                OptCalls1.Checked = True
                OptType1.Checked = False
                IsBlocked = False
                OptType1.Checked = True
            Case 1428
                IsBlocked = True
                OptCalls2.Checked = True
                OptType1.Checked = False
                IsBlocked = False
                OptType1.Checked = True
            Case 1429
                ChkCalls1.Checked = True
            Case 1430
                ChkCalls1.Checked = False
            Case 1431
                ChkCalls2.Checked = True
            Case 1432
                ChkCalls2.Checked = False
            Case 1433
                ChkCalls3.Checked = True
            Case 1434
                ChkCalls3.Checked = False
            Case 1435
                ChkCalls4.Checked = True
            Case 1436
                ChkCalls4.Checked = False
            Case 1437
                ChkCalls5.Checked = True
            Case 1438
                ChkCalls5.Checked = False
            Case 1439
                ChkCalls6.Checked = True
            Case 1440
                ChkCalls6.Checked = False
            Case 1441
                If ChkIndent.Checked = False Then ChkIndent.Checked = True
            Case 1442
                If ChkIndent.Checked = True Then ChkIndent.Checked = False
            Case 1443
                BtClear_Click("", System.EventArgs.Empty)
            Case 1444
                BtSelect_Click("", System.EventArgs.Empty)
            Case 1445
                BtUpdate_Click("", System.EventArgs.Empty)
            Case 1446
                BtAddPatter_Click("", System.EventArgs.Empty)
            Case 1447
                BtDeletePatter_Click("", System.EventArgs.Empty)
            Case 1448
                BtClosePatter_Click("", System.EventArgs.Empty)
            Case 1449
                If ChkAZ.Checked = False Then ChkAZ.Checked = True
            Case 1450
                If ChkAZ.Checked = True Then ChkAZ.Checked = False
            Case 1451
                ScrlTimer.Enabled = False
            Case 1452
                If ChkDock.Checked = False Then ChkDock.Checked = True
            Case 1453
                If ChkDock.Checked = True Then ChkDock.Checked = False
            Case 1454
                Exit Sub
            Case 1455
                BtScrlDown_Click("", System.EventArgs.Empty)
            Case 1456
                BtScrlUp_Click("", System.EventArgs.Empty)
            Case 1457
                IsBlocked = True
                OptType4.Checked = False
                IsBlocked = False
                OptType4.Checked = True
            Case 1458
                IsBlocked = True
                OptType4.Checked = False
                IsBlocked = False
                OptType4.Checked = True
                OptModule.Checked = True
            Case 1459
                OptPatter.Checked = True
            Case 1460
                OptModule.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Mode 1 moves the selection down one item per tick and mode 2 moves it up one, stopping at
    ''' the ends without wrapping. A pending command edit is offered for saving first, and a result
    ''' above 3 stops scrolling. When IsBlocked, CmdChanged or not EditMode, the timer is disabled,
    ''' but the current tick still moves once.
    ''' </summary>
    Private Sub ScrlTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrlTimer.Tick
        On Error Resume Next

        If CmdChanged = True Then
            Result = SaveCommand(True)
            If Result > 3 Then
                ScrlTimer.Enabled = False
                Exit Sub
            End If
        End If
        If IsBlocked = True Or CmdChanged = True Or EditMode = False Then ScrlTimer.Enabled = False

        Dim NewIndx As Integer

        Select Case ScrlMode
            Case 1
                ' With nothing selected, both modes start at the first item.
                If LstCommands.SelectedIndex = -1 Then
                    LstCommands.SelectedIndex = 0
                    Exit Sub
                End If
                NewIndx = LstCommands.SelectedIndex + 1
                If NewIndx < LstCommands.Items.Count Then
                    LstCommands.SelectedIndex = NewIndx
                End If
            Case 2
                If LstCommands.Items.Count > 1 Then
                    If LstCommands.SelectedIndex = -1 Then
                        LstCommands.SelectedIndex = 0
                    Else
                        NewIndx = LstCommands.SelectedIndex - 1
                        If NewIndx > -1 Then
                            LstCommands.SelectedIndex = NewIndx
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub BtScrlStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScrlStop.Click
        ScrlTimer.Enabled = False
    End Sub


End Class
