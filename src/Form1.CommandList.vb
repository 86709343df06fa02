' Opens the command database and fills the data sets behind the command list, then rebuilds that
' list whenever the user switches command type, call groups, alias or indent options. Each mode
' handler sets SelList, a 14-character mask with one character per call group, and then calls
' ListCommands, which walks the Calls rows and keeps those whose group is marked "1". With aliases
' on, it also expands each command into its voice lines. IsBlocked is raised while one handler
' sets other option controls, so their CheckedChanged handlers return early instead of relisting.
' GetOptions records the control states after every listing and writes them back when SaveCommand
' returns above 3, which undoes the switch.
Option Compare Text
Option Explicit On

Imports System.Data.OleDb
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads what the form reads at start: message rows, the scale option, the call list in the
    ''' voice language, and the patter and module rows. Each step first sets ErrString, so a failure
    ''' can be reported by its number. The closing write of "000" into the first message row, and
    ''' back again, shows whether the database accepts updates.
    ''' </summary>
    Private Sub DatOpen()
        Dim ErrString As String = ""
        Dim ErrCodes As String = ""
        Dim ErrFound As Boolean = False
        Dim SclOption As Integer
        Dim TmpCmd As String = ""

        Dim DsOption As New DataSet()
        ' Handler einrichten
        On Error GoTo Fehler1
        ErrString = "1"

        '-------------------------------------------------------------------------------------------
        'Datei öffnen
        dbProvider = "PROVIDER=Microsoft.Jet.OLEDB.4.0;"
        ErrString = "2"
        dbSource = "Data Source = " & StrBasePath & "\Callbase.dat;" & _
            "Persist Security Info=True;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER"
        ErrString = "3"

        con.ConnectionString = dbProvider & dbSource
        ErrString = "4"
        con.Open()
        '-------------------------------------------------------------------------------------------
        'Messages
        ErrString = "5"
        ' Only rows with ID below 1 go into DsMessage. Rows(0) is read here and Rows(2) in
        ' LbExit_Click, so at least three such rows must exist.
        Sql = "SELECT * FROM Patter WHERE ID < 1 ORDER BY ID;"
        ErrString = "6"
        DaMessage = New OleDbDataAdapter(Sql, con)
        ErrString = "7"
        ' AddWithKey brings in the primary key, which the OleDbCommandBuilder created later needs
        ' in order to build the UPDATE for DaMessage.
        DaMessage.MissingSchemaAction = MissingSchemaAction.AddWithKey
        ErrString = "8"
        DaMessage.Fill(DsMessage, "Patter")
        ErrString = "9"
        '-------------------------------------------------------------------------------------------

        'Options
        ErrString = "11"
        InitVoice()
        ErrString = "12"
        ' OptID 14 holds the start scale. Its Value column is read through Val, so a non-numeric
        ' text gives 0.
        Sql = "SELECT Options.Text, Options.Value FROM Options WHERE OptID=14"
        ErrString = "13"
        Dim DaOption As New OleDb.OleDbDataAdapter(Sql, con)
        ErrString = "14"
        DaOption.Fill(DsOption, "Options")
        ErrString = "15"
        SclOption = Val(DsOption.Tables("Options").Rows(0).Item(1))
        ErrString = "16"
        ' Values 2 to 4 give scales 1.25, 1.5 and 1.75. Anything else, such as 0 from an empty
        ' value or 5, falls back to 1. Example: a stored "3" gives StartScl 1.5.
        Select Case SclOption
            Case Is < 2, Is > 4
                StartScl = 1
            Case 2
                StartScl = 1.25
            Case 3
                StartScl = 1.5
            Case 4
                StartScl = 1.75
        End Select
        '-------------------------------------------------------------------------------------------
        'Calls

        'VoiceLanguage
        ErrString = "17 "
        ' VcLanguage 2 selects the DE voice and check columns, and every other value uses the
        ' plain columns. Both queries return ten columns in the same order, so ListCommands reads
        ' them by index: 2 is the spoken name, 3 to 8 the six voice texts, 9 the check flag.
        Select Case VcLanguage
            Case 2
                Sql = "SELECT Calls.CallID, Calls.CGroup, Calls.Spk, " & _
            "Calls.Voice1DE, Calls.Voice2DE, Calls.Voice3DE, Calls.Voice4DE, Calls.Voice5DE, " & _
                   "Calls.Voice6DE, Calls.SpkCheckDE " & _
            "FROM Calls WHERE CGroup <> 9 AND Gen < 2 AND Hex < 2 " & _
            "AND Var > -1 ORDER BY CallID"
            Case Else
                Sql = "SELECT Calls.CallID, Calls.CGroup, Calls.Spk, " & _
            "Calls.Voice1, Calls.Voice2, Calls.Voice3, Calls.Voice4, Calls.Voice5, " & _
                 "Calls.Voice6, Calls.SpkCheck " & _
            "FROM Calls WHERE CGroup <> 9 AND Gen < 2 AND Hex < 2 " & _
            "AND Var > -1 ORDER BY CallID"
        End Select

        DaCalls = New OleDbDataAdapter(Sql, con)
        DaCalls.Fill(DsCalls, "Calls")

        ErrString = "18"
        ' Patter splits at ID 1500. IDs 1 to 1499 go to DsPatter and IDs above 1500 go to
        ' DsModules, so a row with ID exactly 1500 lands in neither.
        Sql = "SELECT * FROM Patter WHERE ID > 0 AND ID < 1500 ORDER BY ID;"
        DaPatter = New OleDbDataAdapter(Sql, con)
        DaPatter.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DaPatter.Fill(DsPatter, "Patter")

        ErrString = "19"
        Sql = "SELECT * FROM Patter WHERE ID > 1500 ORDER BY ID;"
        DaModules = New OleDbDataAdapter(Sql, con)
        DaModules.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DaModules.Fill(DsModules, "Patter")

        ErrString = "20"
        ' The first message row's second column is kept in TmpCmd, overwritten with "000" and
        ' written back. A file that cannot be written raises an error here, and that error ends up
        ' in ErrCodes.
        TmpCmd = DsMessage.Tables("Patter").Rows(0).Item(1).ToString
        DsMessage.Tables("Patter").Rows(0).Item(1) = "000"
        Dim CommandBuild As New OleDbCommandBuilder(DaMessage)
        DaMessage.Update(DsMessage, "Patter")

        ' With any recorded error, Form2 shows the base path and the collected codes. Ignore
        ' closes Form2 and returns, Abort ends the whole program, and any other result just
        ' returns. In each of these paths the test value "000" stays in the row.
        If ErrFound Then
            Form2.Chk4.Text = "X"
            Form2.TxtData.Text = StrBasePath & " Code " & ErrCodes
            Form2.ShowDialog()
            Form2.BtContinue.Focus()
            Select Case Form2.DialogResult
                Case DialogResult.Ignore
                    Form2.Close()
                Case DialogResult.Abort
                    End
                Case Else
                    Exit Sub
            End Select
            Exit Sub
        Else

            ' Without errors the saved value is put back, leaving the row as it was before the
            ' check.
            DsMessage.Tables("Patter").Rows(0).Item(1) = TmpCmd
            DaMessage.Update(DsMessage, "Patter")
            Exit Sub
        End If
' Every failing step lands here. Its code is added to ErrCodes, and Resume Next carries on with
' the statement after the one that failed. Several failures therefore give a list such as "15 20
' ". Startup is never cut short.
Fehler1:
        ErrCodes = ErrCodes & ErrString & " "
        ErrFound = True
        Resume Next
    End Sub

    ''' <summary>
    ''' Rebuilds LstCommands from DsCalls. Calling set to True narrows group 14 to a few entries.
    ''' LstNames gets every row that passes the row filters, whatever SelList says, while
    ''' LstCommands gets only rows whose group is marked in SelList.
    ''' </summary>
    Private Sub ListCommands(ByVal Calling As Boolean)
        On Error Resume Next
        Dim CGroup As Integer = 0
        Dim CallID As Integer = 0
        Dim CommandName As String = ""
        Dim ShowCommand As Boolean

        Dim Voicetxt1 As String = ""
        Dim Voicetxt2 As String = ""
        Dim Voicetxt3 As String = ""
        Dim Voicetxt4 As String = ""
        Dim Voicetxt5 As String = ""
        Dim Voicetxt6 As String = ""

        Dim ListLine As String = ""
        Dim CmdLines() As String

        ' Pending edits are saved first. A result above 3 puts the controls back to the last
        ' recorded SelOptions and leaves the list as it was.
        If CmdChanged Then
            Result = SaveCommand(True)
            If Result > 3 Then
                GetOptions(True)
                Exit Sub
            End If
        End If

        ScrlTimer.Enabled = False

        CmdChanged = False
        LstCommands.Items.Clear()
        ' Mono's inner list of a Simple combo box keeps its old top row when the new items fit
        ' without a scrollbar, and so shows none of them: a change of style gives a new inner list.
        LstCommands.DropDownStyle = ComboBoxStyle.DropDown
        LstCommands.DropDownStyle = ComboBoxStyle.Simple
        LstCommands.ResetText()
        LstSort.Items.Clear()
        LstNames.Items.Clear()

        ' With both alias and indent on, sorting is turned off so each command's voice lines stay
        ' directly under it. Otherwise the combo box sorts names and voice lines together
        ' alphabetically.
        If ChkAlias.Checked And ChkIndent.Checked = True Then
            LstCommands.Sorted = False
        Else
            LstCommands.Sorted = True
        End If

        If ChkIndent.Checked Then
            LstCommands.BackColor = Color.White
        Else
            LstCommands.BackColor = ColIndented
        End If

        For c As Integer = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            CallID = DsCalls.Tables("Calls").Rows(c).Item(0)
            CGroup = DsCalls.Tables("Calls").Rows(c).Item(1)
            ' CallID 111 is never listed, and rows with an empty spoken name in column 2 are
            ' skipped.
            If CallID = 111 Then Continue For
            If IsDBNull(DsCalls.Tables("Calls").Rows(c).Item(2).ToString) _
            Or DsCalls.Tables("Calls").Rows(c).Item(2).ToString = "" Then
                Continue For
            End If
            ' With Calling set, group 14 keeps only IDs 1401 to 1406, 1452 and 1453; ID 1410, for
            ' example, is dropped. Without Calling, every group 14 row passes this check.
            If Calling And (CGroup = 14) Then
                Select Case CallID
                    Case 1401 To 1406, 1452, 1453 'Suchfunktion
                    Case Else
                        Continue For
                End Select
            End If

            CommandName = (DsCalls.Tables("Calls").Rows(c).Item(2).ToString)
            ShowCommand = DsCalls.Tables("Calls").Rows(c).Item(9)

            ' Each entry is the ID padded to four digits followed by the name, so CallID 42 with
            ' the name "Stop" gives "0042Stop".
            LstNames.Items.Add(Format(CallID, "0000") & CommandName)
            ' CGroup counts from 1 and picks the matching character of SelList, so group 7 reads
            ' index 6, the seventh character. Example: with SelList "11110011001000", groups 1 to
            ' 4, 7, 8 and 11 pass.
            If SelList.Substring((CGroup - 1), 1) = "1" Then
                Select Case ChkAlias.Checked
                    Case False
                        LstCommands.Items.Add(New LstItem(CallID, CommandName, ShowCommand))
                    Case True
                        Voicetxt1 = (DsCalls.Tables("Calls").Rows(c).Item(3).ToString)
                        Voicetxt2 = (DsCalls.Tables("Calls").Rows(c).Item(4).ToString)
                        Voicetxt3 = (DsCalls.Tables("Calls").Rows(c).Item(5).ToString)
                        Voicetxt4 = (DsCalls.Tables("Calls").Rows(c).Item(6).ToString)
                        Voicetxt5 = (DsCalls.Tables("Calls").Rows(c).Item(7).ToString)
                        Voicetxt6 = (DsCalls.Tables("Calls").Rows(c).Item(8).ToString)

                        ' The name and the six voice texts are each padded to 50 characters and
                        ' joined with "|". One LstItem can then carry all seven fields and be
                        ' split back in the second pass.
                        ListLine = CommandName.PadRight(50) & "|" & _
                        Voicetxt1.PadRight(50) & "|" & _
                        Voicetxt2.PadRight(50) & "|" & _
                        Voicetxt3.PadRight(50) & "|" & _
                        Voicetxt4.PadRight(50) & "|" & _
                        Voicetxt5.PadRight(50) & "|" & _
                        Voicetxt6.PadRight(50)

                        LstSort.Items.Add(New LstItem(CallID, ListLine, ShowCommand))

                End Select
            End If
        Next

        ' Second pass for alias mode: each LstSort entry, in the order LstSort holds them, is
        ' split back into seven fields. The name goes in with the row's own check flag. Each
        ' non-blank voice text follows with the same CallID and the flag True, prefixed by four
        ' spaces when indenting.
        If ChkAlias.Checked Then
            For i = 0 To LstSort.Items.Count - 1
                LstSort.SelectedIndex = i
                ListLine = CType(LstSort.SelectedItem, LstItem).LstItemText
                CallID = CType(LstSort.SelectedItem, LstItem).LstItemID
                ShowCommand = CType(LstSort.SelectedItem, LstItem).LstItemCheck
                CmdLines = ListLine.Split("|"c)
                LstCommands.Items.Add(New LstItem(CallID, CmdLines(0), ShowCommand))
                For k As Integer = 1 To 6
                    If Trim(CmdLines(k)) = "" Then Continue For
                    Select Case ChkIndent.Checked
                        Case False
                        Case True
                            LstCommands.Items.Add(New LstItem(CallID, (Space(4) & CmdLines(k)), True))
                            Continue For
                    End Select
                    LstCommands.Items.Add(New LstItem(CallID, (CmdLines(k)), True))
                Next
            Next
        End If
        ' GetOptions(False) records the current control states in SelOptions. That record is the
        ' point GetOptions(True) returns to after a refused save.
        If LstCommands.Items.Count > 0 Then LstCommands.SelectedIndex = 0
        GetOptions(False)
        TxtSearch.Text = ""
        TxtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Keeps SelOptions, a 17-character string with one character per option control, in step with
    ''' the controls. False reads the controls into the string, and True writes the string back to
    ''' the controls.
    ''' </summary>
    Private Sub GetOptions(ByVal OptSet As Boolean)
        On Error Resume Next
        'Options in String SelOptions schreiben
        If OptSet = False Then
            ' Characters 1 to 6 stand for OptType0-5, 7 to 9 for OptCalls0-2, 10 to 15 for
            ' ChkCalls1-6, 16 for ChkAlias and 17 for ChkIndent. Example: OptType1, OptCalls0 and
            ' ChkAlias on give "01000010000000010".
            SelOptions = "00000000000000000"
            If OptType0.Checked Then Mid(SelOptions, 1, 1) = "1"
            If OptType1.Checked Then Mid(SelOptions, 2, 1) = "1"
            If OptType2.Checked Then Mid(SelOptions, 3, 1) = "1"
            If OptType3.Checked Then Mid(SelOptions, 4, 1) = "1"
            If OptType4.Checked Then Mid(SelOptions, 5, 1) = "0"
            If OptType5.Checked Then Mid(SelOptions, 6, 1) = "1"
            If OptCalls0.Checked Then Mid(SelOptions, 7, 1) = "1"
            If OptCalls1.Checked Then Mid(SelOptions, 8, 1) = "1"
            If OptCalls2.Checked Then Mid(SelOptions, 9, 1) = "1"
            If ChkCalls1.Checked Then Mid(SelOptions, 10, 1) = "1"
            If ChkCalls2.Checked Then Mid(SelOptions, 11, 1) = "1"
            If ChkCalls3.Checked Then Mid(SelOptions, 12, 1) = "1"
            If ChkCalls4.Checked Then Mid(SelOptions, 13, 1) = "1"
            If ChkCalls5.Checked Then Mid(SelOptions, 14, 1) = "1"
            If ChkCalls6.Checked Then Mid(SelOptions, 15, 1) = "1"
            If ChkAlias.Checked Then Mid(SelOptions, 16, 1) = "1"
            If ChkIndent.Checked Then Mid(SelOptions, 17, 1) = "1"
        ElseIf OptSet = True Then
            ' IsBlocked is raised while the controls are set, so handlers that test it return at
            ' once instead of relisting for every changed box.
            IsBlocked = True
            If Mid(SelOptions, 1, 1) = "1" Then OptType0.Checked = True Else OptType0.Checked = False
            If Mid(SelOptions, 2, 1) = "1" Then OptType1.Checked = True Else OptType1.Checked = False
            If Mid(SelOptions, 3, 1) = "1" Then OptType2.Checked = True Else OptType2.Checked = False
            If Mid(SelOptions, 4, 1) = "1" Then OptType3.Checked = True Else OptType3.Checked = False
            If Mid(SelOptions, 5, 1) = "1" Then OptType4.Checked = True Else OptType4.Checked = False
            If Mid(SelOptions, 6, 1) = "1" Then OptType5.Checked = True Else OptType5.Checked = False
            If Mid(SelOptions, 7, 1) = "1" Then OptCalls0.Checked = True Else OptCalls0.Checked = False
            If Mid(SelOptions, 8, 1) = "1" Then OptCalls1.Checked = True Else OptCalls1.Checked = False
            If Mid(SelOptions, 9, 1) = "1" Then OptCalls2.Checked = True Else OptCalls2.Checked = False
            If Mid(SelOptions, 10, 1) = "1" Then ChkCalls1.Checked = True Else ChkCalls1.Checked = False
            If Mid(SelOptions, 11, 1) = "1" Then ChkCalls2.Checked = True Else ChkCalls2.Checked = False
            If Mid(SelOptions, 12, 1) = "1" Then ChkCalls3.Checked = True Else ChkCalls3.Checked = False
            If Mid(SelOptions, 13, 1) = "1" Then ChkCalls4.Checked = True Else ChkCalls4.Checked = False
            If Mid(SelOptions, 14, 1) = "1" Then ChkCalls5.Checked = True Else ChkCalls5.Checked = False
            If Mid(SelOptions, 15, 1) = "1" Then ChkCalls6.Checked = True Else ChkCalls6.Checked = False
            If Mid(SelOptions, 16, 1) = "1" Then ChkAlias.Checked = True Else ChkAlias.Checked = False
            ' The indent bit also sets the list colour, as ListCommands does: White with indent,
            ' ColIndented without.
            If Mid(SelOptions, 17, 1) = "1" Then LstCommands.BackColor = Color.White : ChkIndent.Checked = True _
            Else ChkIndent.Checked = False : LstCommands.BackColor = ColIndented
            IsBlocked = False
        End If
    End Sub

    ''' <summary>
    ''' Builds SelChecks, the group mask for the six call check boxes, and lists it as the selected
    ''' calls view. It returns at once while IsBlocked is set, so GetOptions(True) restoring the
    ''' check boxes does not rebuild the list.
    ''' </summary>
    Private Sub GetCallSelection()
        On Error Resume Next
        If IsBlocked Then Exit Sub
        ' Variablen definieren
        SelChecks = "00000000000000"
        If ChkCalls1.Checked Then Mid(SelChecks, 1, 1) = "1"
        If ChkCalls1.Checked Then Mid(SelChecks, 11, 1) = "1"
        If ChkCalls2.Checked Then Mid(SelChecks, 2, 1) = "1"
        If ChkCalls3.Checked Then Mid(SelChecks, 3, 1) = "1"
        If ChkCalls4.Checked Then Mid(SelChecks, 4, 1) = "1"
        If ChkCalls5.Checked Then Mid(SelChecks, 7, 1) = "1"
        If ChkCalls6.Checked Then Mid(SelChecks, 8, 1) = "1"
        ' OptCalls2 is checked under IsBlocked so its own handler does not list a second time. The
        ' list is built once below.
        IsBlocked = True
        OptCalls2.Checked = True
        IsBlocked = False

        SelList = SelChecks
        ' When the call options are disabled, the mask is still stored in SelList but the list is
        ' left as it is.
        If OptCalls2.Enabled And OptCalls2.Checked Then
            LbType.Text = "SELECTED CALLS"
            ListCommands(False)
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the three call options and the six call check boxes together. OptType0,
    ''' 2 and 3 turn them off, and OptType1 turns them on.
    ''' </summary>
    Private Sub OptCallsEnable(ByVal CallsEnable As Boolean)
        Select Case CallsEnable
            Case False
                OptCalls0.Enabled = False
                OptCalls1.Enabled = False
                OptCalls2.Enabled = False
                ChkCalls1.Enabled = False
                ChkCalls2.Enabled = False
                ChkCalls3.Enabled = False
                ChkCalls4.Enabled = False
                ChkCalls5.Enabled = False
                ChkCalls6.Enabled = False
            Case True
                OptCalls0.Enabled = True
                OptCalls1.Enabled = True
                OptCalls2.Enabled = True
                ChkCalls1.Enabled = True
                ChkCalls2.Enabled = True
                ChkCalls3.Enabled = True
                ChkCalls4.Enabled = True
                ChkCalls5.Enabled = True
                ChkCalls6.Enabled = True
        End Select
    End Sub

#Region "ButtonsClick"

    Private Sub LbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbExit.Click
        On Error Resume Next
        ' A SaveCommand result above 3 asks whether to close anyway, and No keeps the form open.
        Result = SaveCommand(True)

        If Result > 3 Then
            MsgTxt = "Close anyway?"
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNo)
            If Messenger.DialogResult = DialogResult.No Then Exit Sub
        End If
        If Not FromCallarama Then
            ' The window state is packed into one string: "ZP", SelExtern, "C", Left and Top as
            ' five digits each, "S", and the scale times 100 as three digits. Example: Left 120,
            ' Top 45 and Scl 1.25 give "...C0012000045S125". The string goes into the message row
            ' at index 2 and is written out, then message 999 is sent and the form waits one
            ' second before closing.
            Dim MessageInput = ("ZP" & SelExtern & "C" & Format(Left, "00000") & Format(Top, "00000") & "S" & Format((Scl * 100), "000"))
            DsMessage.Tables("Patter").Rows(2).Item(1) = MessageInput
            Dim CommandBuild As New OleDbCommandBuilder(DaMessage)
            DaMessage.Update(DsMessage, "Patter")
            SendMessageToCallarama(999)
            Sleep(1000)
        End If
        Me.Close()

    End Sub

    Private Sub BtSave_Click(sender As Object, e As EventArgs) Handles BtSave.Click
        Result = SaveCommand(False)
        ' Only result 1 from SaveCommand leads to RestoreCommandNames.
        If Result = 1 Then RestoreCommandNames()
    End Sub

    Private Sub LbListen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbListen.Click
        ' The label's text decides what happens. "L" clears ListenBlock and unpauses, "S" sets it
        ' and pauses, and any other text does nothing.
        Select Case LbListen.Text
            Case "L"
                ListenBlock = False
                SetPause(False)
            Case "S"
                ListenBlock = True
                SetPause(True)
        End Select
    End Sub


    Private Sub BtRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtRestore.Click
        RestoreCommandNames()
        ' Restoring drops pending edits, so CmdChanged is cleared and the panel colour goes back
        ' to ColBack.
        CmdChanged = False
        PnlCommands.BackColor = ColBack
    End Sub

    Private Sub LbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbClose.Click
        ' A result above 3 keeps the editor open. For any result other than 2, Silent is held True
        ' during UpdateVoice(False) and cleared afterwards.
        Result = SaveCommand(True)
        If Result > 3 Then Exit Sub
        If Result <> 2 Then
            Silent = True
        End If
        EditMode = False
        ' The window shrinks to the 316 x 24 base strip, scaled by DpiF and Scl. With DpiF 1 and
        ' Scl 1.5 that is 474 x 36 pixels.
        Me.Width = 316 * DpiF * Scl
        Me.Height = 24 * DpiF * Scl
        UpdateVoice(False)
        Silent = False
        LbOpen.Visible = True
    End Sub

    Private Sub LbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LbOpen.Click
        EditMode = True
        ' The window grows to 636 x 424 base units, the size LbAdjust_Click restores.
        Me.Width = 636 * DpiF * Scl
        Me.Height = 424 * DpiF * Scl
        LbOpen.Visible = False
        UpdateVoice(True)
    End Sub

#End Region

#Region "OptionsChanged"

    Private Sub OptType0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptType0.CheckedChanged
        On Error Resume Next
        ' The handler acts only when the box becomes checked, and not while IsBlocked is set.
        If IsBlocked Or OptType0.Checked = False Then Exit Sub
        Select Case OptType0.Checked
            Case False
                IsBlocked = True
                ChkIndent.Checked = True
                IsBlocked = False
            Case True
                OptCallsEnable(False)
                IsBlocked = True
                ' OptCalls0 and ChkIndent are set under IsBlocked so their handlers do not relist.
                ' The mask "11110011001111" then lists groups 1 to 4, 7, 8 and 11 to 14.
                OptCalls0.Checked = True
                ChkIndent.Checked = False
                IsBlocked = False
                SelList = "11110011001111"
                Select Case ChkIndent.Checked
                    Case False
                        LbType.Text = "ALL COMMANDS A-Z"
                    Case True
                        LbType.Text = "ALL COMMANDS"
                End Select
                ListCommands(False)
        End Select
    End Sub

    Private Sub OptType1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptType1.CheckedChanged
        On Error Resume Next
        If IsBlocked Or OptType1.Checked = False Then Exit Sub
        ' The call controls are enabled, and whichever call option is already checked supplies the
        ' mask: the fixed all-calls mask, SelExtern or SelChecks.
        OptCallsEnable(True)
        If OptCalls0.Checked Then SelList = "11110011001000" : LbType.Text = "ALL CALLS"
        If OptCalls1.Checked Then SelList = SelExtern : LbType.Text = "CALLARAMA CALLS"
        If OptCalls2.Checked Then SelList = SelChecks : LbType.Text = "SELECTED CALLS"
        ' Listbox auffüllen
        ListCommands(False)
    End Sub

    Private Sub OptType4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptType4.CheckedChanged
        On Error Resume Next
        ' Unchecking leaves the special panel: the option controls come back from SelOptions, the
        ' list is rebuilt and the commands panel is shown again. Checking first saves pending
        ' edits, and a result above 3 stops the switch there.
        Select Case OptType4.Checked
            Case False
                PnlSpecial.Visible = False
                GetOptions(True)
                ListCommands(False)
                PnlCommands.Visible = True
            Case True
                IsBlocked = False
                Result = SaveCommand(True)
                If Result > 3 Then Exit Sub
                PnlCommands.Visible = False
                ' The special panel sits at 8,28 with size 616 x 392 in base units, scaled like
                ' the window. That keeps it inside the 636 x 424 edit window.
                PnlSpecial.Left = 8 * DpiF * Scl
                PnlSpecial.Top = 28 * DpiF * Scl
                PnlSpecial.Width = 616 * DpiF * Scl
                PnlSpecial.Height = 392 * DPif * Scl
                PnlSpecial.Visible = True
                OptModule.Checked = True
        End Select
    End Sub

#End Region

#Region "CallSelectionChangged"

    Private Sub OptCalls0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptCalls0.CheckedChanged
        If IsBlocked Or OptCalls0.Checked = False Then Exit Sub
        ' OptType1 is checked under IsBlocked so its handler does not also relist. The call view
        ' is then listed once, with groups 1 to 4, 7, 8 and 11.
        IsBlocked = True
        OptType1.Checked = True
        IsBlocked = False
        SelList = "11110011001000"
        LbType.Text = "ALL CALLS"
        ListCommands(False)
    End Sub

    ''' <summary>
    ''' Each of the six call check boxes rebuilds the selection the same way through
    ''' GetCallSelection.
    ''' </summary>
    Private Sub ChkCalls1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalls1.CheckedChanged
        GetCallSelection()
    End Sub

    Private Sub ChkCalls2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalls2.CheckedChanged
        GetCallSelection()
    End Sub

    Private Sub ChkCalls3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalls3.CheckedChanged
        GetCallSelection()
    End Sub

    Private Sub ChkCalls4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalls4.CheckedChanged
        GetCallSelection()
    End Sub

    Private Sub ChkCalls5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalls5.CheckedChanged
        GetCallSelection()
    End Sub

    Private Sub ChkCalls6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkCalls6.CheckedChanged
        GetCallSelection()
    End Sub

    Private Sub OptCalls2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptCalls2.CheckedChanged
        If IsBlocked Or OptCalls2.Checked = False Then Exit Sub
        IsBlocked = True
        ' As in OptCalls0_CheckedChanged, OptType1 is checked under IsBlocked. SelChecks is the
        ' mask last built by GetCallSelection.
        OptType1.Checked = True
        IsBlocked = False
        SelList = SelChecks ' OHNE ZEILENWECHSEL
        LbType.Text = "SELECTED CALLS"
        ListCommands(False)
    End Sub

    Private Sub OptCalls1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptCalls1.CheckedChanged
        If IsBlocked Or OptCalls1.Checked = False Then Exit Sub
        IsBlocked = True
        ' SelExtern is the same mask that LbExit_Click writes into its closing message.
        OptType1.Checked = True
        IsBlocked = False
        SelList = SelExtern   ' OHNE ZEILENWECHSEL
        LbType.Text = "CALLARAMA CALLS"
        ListCommands(False)
    End Sub

#End Region

#Region "OptionTypesChanged"

    Private Sub OptType2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptType2.CheckedChanged
        If IsBlocked Or OptType2.Checked = False Then Exit Sub
        ' Only group 12 is marked, so just that group is listed. The call controls are disabled
        ' while this type is active.
        SelList = "00000000000100" ' OHNE ZEILENWECHSEL
        OptCallsEnable(False)
        LbType.Text = "ACTIVES"
        ListCommands(False)
    End Sub

    Private Sub OptType3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptType3.CheckedChanged
        If IsBlocked Or OptType3.Checked = False Then Exit Sub
        ' Only group 13 is marked, and the call controls are disabled as for OptType2.
        SelList = "00000000000010" ' OHNE ZEILENWECHSEL
        OptCallsEnable(False)
        LbType.Text = "CALLARAMA BUTTONS"
        ListCommands(False)
    End Sub

#End Region

    Private Sub ChkTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTop.CheckedChanged
        Me.TopMost = ChkTop.Checked
    End Sub

    'Auf das Kontrollfeld, in dem das Steuerelement MouseDown-Ereignis, geschrieben Windows Nachricht 
    'wird auf die eingehende Arbeiten die Position des Designers zulassen.

    Private Sub PnlHead_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlHead.MouseDown
        ' Positionsmarkierung Messaging 
        wMove(Me.Handle)
    End Sub

    ''' <summary>
    ''' Runs on every mouse move over LbCommand, not only on a press. It passes the form's own
    ''' handle to wMove, as the header panel does on MouseDown.
    ''' </summary>
    Private Sub LbCommand_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LbCommand.MouseMove
        ' Positionsmarkierung Messaging 
        wMove(Me.Handle)
    End Sub

End Class
