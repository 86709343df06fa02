' Edits the six aliases of the call selected in LstCommands, and manages the patter and module
' lists on the same form. Choosing a call loads columns 2 to 9 of its DsCalls row into Txt0 to
' Txt6 and ChkEnable, and copies those values into CommandNames and CommandCheck. Every user edit
' of Txt1 to Txt6 runs CheckChanges, which compares the boxes with that copy to set CmdChanged and
' the panel colour. The navigation buttons, Enter in an alias box and a change of selection all go
' through SaveCommand, which validates with AliasTest and writes back through DaCalls. Code that
' changes the boxes or the list sets IsBlocked first, so the change handlers skip their work; with
' Option Compare Text, string = and Select Case comparisons here ignore case.
Option Compare Text

Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "General Functions"
    ''' <summary>
    ''' Checks and stores the six aliases of the selected call. Returns 0 when nothing changed, 1
    ''' when the user declines or a phrase is already a module, 2 after a save, 3 when the database
    ''' update fails, 4 on cancel or a phrase under 3 characters, and 5 on a duplicate or a phrase
    ''' heard as several commands. Callers stay on the current call only for values above 3.
    ''' </summary>
    Private Function SaveCommand(ByVal Confirm As Boolean) As Integer
        ' With nothing edited there is no prompt and no check; only the panel colour is reset.
        If Not CmdChanged Then PnlCommands.BackColor = ColBack : Return 0
        Dim Src, Trg As String
        Dim IndxA, s, n, m, o, p, q, z As Integer
        Dim AliasTxt(6) As String

        ' IndxC is copied first because ListCommands rebuilds the list further down; the copy is
        ' selected again after the save.
        IndxA = IndxC
        If Confirm Then
            MsgTxt = "Save changes to '" + CommandNames(0) + "'?"
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNoCancel)
            ' Cancel leaves CmdChanged set and the panel coloured as changed, so editing can
            ' continue.
            If Messenger.DialogResult = DialogResult.Cancel Then PnlCommands.BackColor = ColChanged : Return 4
            ' No only clears the flag; the boxes keep their text until another call is loaded into
            ' them.
            If Messenger.DialogResult = DialogResult.No Then CmdChanged = False : PnlCommands.BackColor = ColBack : Return 1
        End If

        ' The call name is read untrimmed and is neither validated nor written back; it sits at
        ' index 0 only so the duplicate check below rejects an alias equal to the name.
        AliasTxt(0) = Txt0.Text
        AliasTxt(1) = Trim(Txt1.Text)
        AliasTxt(2) = Trim(Txt2.Text)
        AliasTxt(3) = Trim(Txt3.Text)
        AliasTxt(4) = Trim(Txt4.Text)
        AliasTxt(5) = Trim(Txt5.Text)
        AliasTxt(6) = Trim(Txt6.Text)

        ' Blank aliases are allowed and skipped. For a non-empty one the order is length, then
        ' AliasTest, then the other six entries: for example, Txt2 = 'Circle' and Txt5 = 'circle'
        ' stops at s = 2, n = 5 and returns 5.
        For s = 1 To 6
            Trg = AliasTxt(s)
            If Trg = "" Then Continue For
            If Len(Trg) < 3 Then
                MsgTxt = "A command must have at least 3 characters"
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                Return 4
            End If
            If AliasTest(Trg) = 1 Then Return 5
            For n = 0 To 6
                If s <> n And AliasTxt(n).ToLower = Trg.ToLower Then
                    MsgTxt = "'" + Trg + "' already exists in this command"
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return 5
                End If
            Next
        Next

        'Check for new pattern
        For m = 1 To 6
            ' Each of the six aliases is compared, ignoring case, with the phrase in column 1 of
            ' every patter row.
            Trg = AliasTxt(m)
            For n = 0 To DsPatter.Tables("Patter").Rows.Count - 1
                If DsPatter.Tables("Patter").Rows(n).Item(1).ToString.ToLower = Trg.ToLower Then
                    MsgTxt = "'" + Trg + "' already exists as patter"
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return 5
                End If
            Next
        Next

        'Check for module name
        For o = 1 To 6
            Trg = AliasTxt(o)
            For p = 0 To DsModules.Tables("Patter").Rows.Count - 1
                ' Module phrases are compared after their first 21 characters, the same part that
                ' the delete prompt shows.
                If DsModules.Tables("Patter").Rows(p).Item(1).ToString.Substring(21).ToLower = Trg.ToLower Then
                    MsgTxt = "This phrase already exists as a module."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    ' The edit is dropped, so callers that move on are not asked again.
                    RestoreCommandNames()
                    Return 1
                End If
            Next
        Next

        'Check for doubles
        For q = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            ' The edited call's own row is found by its ID in column 0. Its index is kept in z for
            ' the write, and the row is skipped so the call is not compared with its own stored
            ' name and aliases.
            If CInt(DsCalls.Tables("Calls").Rows(q).Item(0)) = CommandID Then
                z = q : Continue For
            Else
                For m = 1 To 6
                    Trg = AliasTxt(m)
                    ' Columns 2 to 8 hold the name and six aliases of another call. Blank columns
                    ' never count as a clash, and a hit stops the save with a message naming that
                    ' call from column 2.
                    For s = 2 To 8
                        Src = Trim(DsCalls.Tables("Calls").Rows(q).Item(s).ToString).ToLower
                        If Src <> "" And Src = Trg.ToLower Then
                            If Src = "swing" Then
                                MsgTxt = "'Swing' is a call in A1 that is not the same as 'Swing your Partner'."
                                MsgTxt += vbCrLf + "Do not use 'Swing' as an alias in MS."
                            Else
                                MsgTxt = "'" + Trg + "' already exists in " + DsCalls.Tables("Calls").Rows(q).Item(2).ToString
                            End If
                            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                            Return 5

                        End If
                    Next
                Next
            End If
        Next
        ' The flag and colour are cleared before writing. On a failed write, the table's rows and
        ' RestoreCommandNames' fields get the loaded values back.
        CmdChanged = False
        PnlCommands.BackColor = ColBack

        ' Alias s goes to column s + 2, so columns 3 to 8 get the aliases and column 9 gets the
        ' enabled flag; column 2, the name, is left as it was.
        Try
            For s = 1 To 6
                Trg = AliasTxt(s)
                DsCalls.Tables("Calls").Rows(z).Item(s + 2) = Trg
            Next
            DsCalls.Tables("Calls").Rows(z).Item(9) = ChkEnable.Checked
            ' Building an OleDbCommandBuilder on DaCalls lets Update generate the UPDATE
            ' statements; the variable itself is not used again.
            Dim AccessCommands = New OleDbCommandBuilder(DaCalls)
            DaCalls.Update(DsCalls, "Calls")
        Catch ex As Exception
            MsgTxt = "Could not save command"
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            DsCalls.Tables("Calls").RejectChanges()
            RestoreCommandNames()
            Return 3
        End Try

        ListCommands(False)

        Try
            ' When this raises SelectedIndexChanged, CmdChanged is already False, so the handler
            ' reloads the boxes and the CommandNames copy from the saved row without a prompt. An
            ' index past the end of the rebuilt list lands in the empty Catch.
            LstCommands.SelectedIndex = IndxA
        Catch
        End Try

        ' VoiceChanged is set and BtUpdate enabled only after a successful write.
        VoiceChanged = True
        BtUpdate.Enabled = True
        Return 2
    End Function
    ''' <summary>
    ''' Returns 1, after a warning, when every word of a phrase of two or more words is covered by
    ''' the name or an alias of some call, either alone or inside a run of consecutive words shorter
    ''' than the phrase; otherwise it returns 0. For example, if 'allemande left' and 'swing' each
    ''' appear in columns 2 to 8 of some row, 'allemande left swing' has words 0 and 1 covered by
    ''' the run and word 2 covered alone, so 1 is returned.
    ''' </summary>
    Private Function AliasTest(ByVal ATxt As String) As Integer
        ' With On Error Resume Next, a failing statement is skipped and the checks carry on.
        On Error Resume Next

        Dim NrAlias As Integer
        Dim txtArr() As String = ATxt.Split(" ")
        Dim iIndx, iPtr, iL, iA, iR As Integer
        Dim Available() As Boolean
        Dim Cs As String
        Dim z As Integer

        iA = txtArr.Count
        ReDim Available(iA - 1)
        ' A single word cannot be read as several commands, so it passes. Available is sized
        ' before this check.
        If iA < 2 Then Return 0

        'find available
        For iIndx = 0 To txtArr.Count - 1
            ' Pass 1: a word is covered when it equals, ignoring case, any row's column 2 to 8;
            ' the edited call's own row counts too.
            For iPtr = 0 To DsCalls.Tables("Calls").Rows.Count - 1
                For iL = 2 To 8
                    If DsCalls.Tables("Calls").Rows(iPtr).Item(iL).ToString.ToLower = Trim(txtArr(iIndx).ToLower) Then
                        Available(iIndx) = True
                    End If
                Next
            Next
        Next

        'try long ones
        For iIndx = 2 To iA - 1
            ' Pass 2: runs of iIndx consecutive words, from 2 up to one fewer than the whole
            ' phrase, are joined with spaces and compared the same way, and a hit covers every
            ' word in the run. The whole phrase is never tested, so an alias already stored for a
            ' call does not flag itself.
            For iPtr = 0 To iA - iIndx
                Cs = ""
                For iL = 0 To iIndx - 1
                    ' Each word gets a trailing space, which Trim removes before the comparison.
                    Cs += Trim(txtArr(iPtr + iL).ToLower) + " "
                Next
                For z = 0 To DsCalls.Tables("Calls").Rows.Count - 1
                    For iL = 2 To 8
                        If DsCalls.Tables("Calls").Rows(z).Item(iL).ToString.ToLower = Trim(Cs) Then
                            For iR = iPtr To iPtr + iIndx - 1
                                Available(iR) = True
                            Next
                        End If
                    Next
                Next
            Next
        Next
        For iIndx = 0 To iA - 1
            If Available(iIndx) Then NrAlias += 1
        Next
        ' NrAlias counts the covered words. Only full coverage is rejected, so one uncovered word
        ' lets the phrase through.
        If NrAlias = iA Then
            MsgTxt = "'" + ATxt + "' can be misinterpeted as a string of distinct commands and should not be used"
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            Return 1
        End If
        Return 0

    End Function
    ''' <summary>
    ''' Puts the copy taken at selection back into the boxes and ChkEnable with IsBlocked set, so
    ''' the TextChanged handlers do not rerun CheckChanges. It then marks the call unchanged.
    ''' </summary>
    Private Sub RestoreCommandNames()
        IsBlocked = True
        ChkEnable.Checked = CommandCheck
        Txt0.Text = CommandNames(0)
        Txt1.Text = CommandNames(1)
        Txt2.Text = CommandNames(2)
        Txt3.Text = CommandNames(3)
        Txt4.Text = CommandNames(4)
        Txt5.Text = CommandNames(5)
        Txt6.Text = CommandNames(6)
        IsBlocked = False
        CmdChanged = False
        PnlCommands.BackColor = ColBack
    End Sub
#End Region

#Region "Buttons"

    Private Sub BtClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtClear.Click
        On Error Resume Next
        ' Each navigation button stops ScrlTimer and runs SaveCommand with a prompt before moving;
        ' a failed database write (3) still lets the move happen.
        ScrlTimer.Enabled = False
        Result = SaveCommand(True)
        If Result > 3 Then Exit Sub
        TxtSearch.Text = ""
    End Sub
    Private Sub BtSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSelect.Click
        On Error Resume Next
        ScrlTimer.Enabled = False
        Result = SaveCommand(True)
        If Result > 3 Then Exit Sub
        If LstCommands.Items.Count > 1 Then
            Dim Cmd As Integer = LstCommands.SelectedIndex
            If Cmd > -1 Then
                ' Setting -1 and then the old index makes SelectedIndexChanged fire and reload the
                ' boxes from the table, which setting the same index alone would not do.
                LstCommands.SelectedIndex = -1
                LstCommands.SelectedIndex = Cmd
            End If
        End If
    End Sub
    Private Sub BtScrlTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScrlTop.Click
        On Error Resume Next
        ScrlTimer.Enabled = False
        Result = SaveCommand(True)
        If Result > 3 Then Exit Sub
        If LstCommands.Items.Count > 0 Then LstCommands.SelectedIndex = 0
    End Sub
    Private Sub BtScrlBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScrlBottom.Click
        On Error Resume Next
        ScrlTimer.Enabled = False
        Result = SaveCommand(True)
        If Result > 3 Then Exit Sub
        If LstCommands.Items.Count > 0 Then LstCommands.SelectedIndex = LstCommands.Items.Count - 1
    End Sub
    Private Sub BtScrlUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScrlUp.Click
        On Error Resume Next
        ScrlTimer.Enabled = False
        Result = SaveCommand(True)
        If Result > 3 Then Exit Sub
        If LstCommands.Items.Count > 1 Then
            ' With nothing selected, Up selects the first call; at the top it does nothing.
            If LstCommands.SelectedIndex = -1 Then
                LstCommands.SelectedIndex = 0
            Else
                Dim Cmd As Integer = LstCommands.SelectedIndex - 1
                If Cmd > -1 Then LstCommands.SelectedIndex = Cmd
            End If
        End If
    End Sub

    Private Sub BtDeletePatter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDeletePatter.Click
        ' The visible panel decides the target. With PnlPatter hidden, the module at row IndxGrid
        ' of DsModules is deleted; otherwise the patter phrase at row IndxGrid of DsPatter is
        ' deleted.
        Select Case PnlPatter.Visible
            Case False
                If LstModules.SelectedIndex < 0 Or IndxGrid < 0 Then Exit Sub
                MsgTxt = "Delete '" + DsModules.Tables("Patter").Rows(IndxGrid).Item(1).ToString.Substring(21) + "' ?"
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNo)
                If Messenger.DialogResult = DialogResult.No Then Exit Sub
                Try
                    ' The builder supplies the DELETE command for the adapter's Update. On
                    ' failure, RejectChanges brings the deleted row back, and the list is rebuilt
                    ' either way.
                    Dim AccessDel = New OleDbCommandBuilder(DaModules)
                    DsModules.Tables("Patter").Rows(IndxGrid).Delete()
                    DaModules.Update(DsModules, "Patter")
                Catch ex As Exception
                    MsgTxt = "Could not delete module"
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    DsModules.Tables("Patter").RejectChanges()
                End Try
                ListModules()
            Case True
                ' Patter rows 0 and 1 fail the IndxGrid < 2 test, so they cannot be deleted here.
                If LstPatter.SelectedIndex < 0 Or IndxGrid < 2 Then Exit Sub
                MsgTxt = "Delete '" + DsPatter.Tables("Patter").Rows(IndxGrid).Item(1).ToString + "' ?"
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNo)
                If Messenger.DialogResult = DialogResult.No Then Exit Sub
                Try
                    Dim AccessDel = New OleDbCommandBuilder(DaPatter)
                    DsPatter.Tables("Patter").Rows(IndxGrid).Delete()
                    DaPatter.Update(DsPatter, "Patter")
                Catch ex As Exception
                    MsgTxt = "Could not delete patter"
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    DsPatter.Tables("Patter").RejectChanges()
                End Try
                ListPatter()
        End Select
    End Sub

    Private Sub BtClosePatter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtClosePatter.Click
        On Error Resume Next
        ' A result of 1 from SaveModule or SavePatter keeps the panel as it is. Any other result
        ' clears TxtSpecial, both change flags, its colour and OptType4.
        Select Case PnlPatter.Visible
            Case False
                Result = SaveModule(False, True)
                If Result = 1 Then Exit Sub
            Case True
                Result = SavePatter(False, True)
                If Result = 1 Then Exit Sub
        End Select
        TxtSpecial.Text = ""
        PtrChanged = False
        ModChanged = False
        TxtSpecial.BackColor = Color.White
        OptType4.Checked = False
    End Sub
    Private Sub BtAddPatter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtAddPatter.Click
        On Error Resume Next
        Select Case PnlPatter.Visible
            Case False
                Result = SaveModule(True, True)
                ' A result of 1 clears only the change flag of the list being shown.
                If Result = 1 Then ModChanged = False
            Case True
                Result = SavePatter(True, True)
                If Result = 1 Then PtrChanged = False
        End Select
    End Sub
    Private Sub BtSavePatter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSavePatter.Click
        On Error Resume Next
        Select Case PnlPatter.Visible
            Case False
                Result = SaveModule(False, False)
            Case True
                Result = SavePatter(False, False)
        End Select
    End Sub

#End Region

#Region "List commands"


    Private Sub OptType5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptType5.CheckedChanged
        ' Runs only when OptType5 becomes checked and IsBlocked is not set.
        If IsBlocked Or Not OptType5.Checked Then Exit Sub
        SelList = "00000000000001"
        OptCallsEnable(False)
        LbType.Text = "VOICE BUTTONS"
        ListCommands(False)
    End Sub

    Private Sub LstCommands_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LstCommands.KeyDown
        On Error Resume Next
        ' Only in admin mode, switched on by typing 'admin on' in Txt6, does Space send the
        ' selected item's ID to SendMessageToCallarama, and only for IDs below 1200.
        If Admin And e.KeyCode = Keys.Space Then
            Dim i As Integer = CType(LstCommands.SelectedItem, LstItem).LstItemID
            If i < 1200 Then SendMessageToCallarama(i)
        End If
    End Sub
    Private Sub LstCommands_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstCommands.SelectedIndexChanged
        ' The search panel is hidden even when IsBlocked makes the rest of the handler skip.
        PnlSearch.Visible = False
        If IsBlocked Then Exit Sub

        Dim Cmd As Integer
        If CmdChanged Then
            ' With unsaved edits, the list is put back on the edited call under IsBlocked so the
            ' save prompt concerns that call, and the new choice is kept in Cmd.
            Dim CIndx As Integer = IndxC
            Cmd = LstCommands.SelectedIndex
            IsBlocked = True
            LstCommands.SelectedIndex = CIndx
            IsBlocked = False
            Result = SaveCommand(True)
            ' Above 3 the list stays on the edited call. Every result of 3 or less leaves
            ' CmdChanged False, so selecting Cmd reruns this handler straight into loading the new
            ' call.
            If Result > 3 Then Exit Sub
            LstCommands.SelectedIndex = Cmd
        End If

        IndxC = LstCommands.SelectedIndex
        ' The call is looked up by the list item's ID in column 0 of DsCalls, not by its list
        ' position.
        CommandID = CType(LstCommands.SelectedItem, LstItem).LstItemID
        ' IsBlocked keeps CheckChanges from running while column 2 fills Txt0, columns 3 to 8 fill
        ' Txt1 to Txt6, and column 9 fills ChkEnable.
        IsBlocked = True
        For i As Integer = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            If CInt(DsCalls.Tables("Calls").Rows(i).Item(0)) = CommandID Then
                Txt0.Text = DsCalls.Tables("Calls").Rows(i).Item(2).ToString
                Txt1.Text = DsCalls.Tables("Calls").Rows(i).Item(3).ToString
                Txt2.Text = DsCalls.Tables("Calls").Rows(i).Item(4).ToString
                Txt3.Text = DsCalls.Tables("Calls").Rows(i).Item(5).ToString
                Txt4.Text = DsCalls.Tables("Calls").Rows(i).Item(6).ToString
                Txt5.Text = DsCalls.Tables("Calls").Rows(i).Item(7).ToString
                Txt6.Text = DsCalls.Tables("Calls").Rows(i).Item(8).ToString
                ChkEnable.Checked = CBool(DsCalls.Tables("Calls").Rows(i).Item(9))
                Exit For
            End If
        Next
        TxtSearch.Text = ""
        IsBlocked = False

        ' CheckChanges compares against this copy and RestoreCommandNames restores it, so it must
        ' be taken after the boxes are filled.
        CommandCheck = ChkEnable.Checked
        CommandNames(0) = Txt0.Text
        CommandNames(1) = Txt1.Text
        CommandNames(2) = Txt2.Text
        CommandNames(3) = Txt3.Text
        CommandNames(4) = Txt4.Text
        CommandNames(5) = Txt5.Text
        CommandNames(6) = Txt6.Text

    End Sub
    Private Sub ChkIndent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkIndent.CheckedChanged
        On Error Resume Next
        If IsBlocked Then Exit Sub
        Dim SelID As Integer = -1
        Dim SelText As String = ""
        Dim Found As Boolean

        ' The selection is remembered by trimmed text and by ID. After ListCommands rebuilds the
        ' list, the first item with the same text is selected, or failing that the first item with
        ' the same ID.
        If LstCommands.SelectedIndex > -1 Then
            SelID = CType(LstCommands.Items(LstCommands.SelectedIndex), LstItem).LstItemID
            SelText = Trim(CType(LstCommands.Items(LstCommands.SelectedIndex), LstItem).LstItemText)
        End If
        If OptType0.Checked Then
            ' The heading changes only while OptType0 is the chosen list.
            Select Case ChkIndent.Checked
                Case False
                    LbType.Text = "ALL COMMANDS A-Z"
                Case True
                    LbType.Text = "ALL COMMANDS"
            End Select
        End If
        ListCommands(False)
        For i As Integer = 0 To LstCommands.Items.Count - 1
            If (Trim(CType(LstCommands.Items(i), LstItem).LstItemText) = SelText) Then
                LstCommands.SelectedIndex = i
                Found = True
                Exit For
            End If
        Next
        If Not Found Then
            For i As Integer = 0 To LstCommands.Items.Count - 1
                If (CType(LstCommands.Items(i), LstItem).LstItemID = SelID) Then
                    LstCommands.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub ChkAlias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkAlias.CheckedChanged
        If IsBlocked Then Exit Sub
        ListCommands(False)
    End Sub

#End Region

#Region "Keys"

    Private Sub PnlPatter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlSpecial.MouseDown
        wMove(Me.Handle)
    End Sub

    Private Sub PnlCommands_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PnlCommands.MouseDown
        wMove(Me.Handle)
    End Sub

    Private Sub Txt1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt1.KeyDown
        ' Enter saves without asking. The result goes into Result, but nothing here acts on it.
        If e.KeyCode = Keys.Enter Then Result = SaveCommand(False)
    End Sub
    Private Sub Txt1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt1.TextChanged
        ' Only user edits reach CheckChanges; code that fills the boxes sets IsBlocked first.
        If IsBlocked Then Exit Sub
        CheckChanges()
    End Sub

    Private Sub Txt2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt2.KeyDown
        If e.KeyCode = Keys.Enter Then Result = SaveCommand(False)
    End Sub
    Private Sub Txt2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt2.TextChanged
        If IsBlocked Then Exit Sub
        CheckChanges()
    End Sub

    Private Sub Txt3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt3.KeyDown
        If e.KeyCode = Keys.Enter Then Result = SaveCommand(False)
    End Sub
    Private Sub Txt3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt3.TextChanged
        If IsBlocked Then Exit Sub
        CheckChanges()
    End Sub

    Private Sub Txt4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt4.KeyDown
        If e.KeyCode = Keys.Enter Then Result = SaveCommand(False)
    End Sub
    Private Sub Txt4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt4.TextChanged
        If IsBlocked Then Exit Sub
        CheckChanges()
    End Sub

    Private Sub Txt5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt5.KeyDown
        If e.KeyCode = Keys.Enter Then Result = SaveCommand(False)
    End Sub
    Private Sub Txt5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt5.TextChanged
        If IsBlocked Then Exit Sub
        CheckChanges()
    End Sub

    Private Sub Txt6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt6.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Typing 'admin on' or 'admin off' in the sixth alias box and pressing Enter switches
            ' admin mode instead of saving. RestoreCommandNames then replaces the typed text with
            ' the stored alias. Option Compare Text makes the match ignore case but not extra
            ' spaces.
            Select Case Txt6.Text
                Case "admin on"
                    Admin = True
                    BtCheckMsg.Visible = True
                    RestoreCommandNames()
                Case "admin off"
                    Admin = False
                    BtCheckMsg.Visible = False
                    RestoreCommandNames()
                Case Else
                    Result = SaveCommand(False)
            End Select
        End If
    End Sub
    Private Sub Txt6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txt6.TextChanged
        If IsBlocked Then Exit Sub
        CheckChanges()
    End Sub

#End Region

#Region "Private subs"

    ''' <summary>
    ''' Sets CmdChanged and the panel colour by comparing the trimmed Txt1 to Txt6 with the
    ''' CommandNames copy. For example, a stored alias 'Circle Left' retyped as ' circle left '
    ''' trims and lowercases to the same text, so with ChkEnable unchanged the call counts as
    ''' unchanged.
    ''' </summary>
    Private Sub CheckChanges()
        Dim CmdName1, CmdName2 As String
        Dim Aliases(5) As String

        Aliases(0) = CommandNames(1)
        Aliases(1) = CommandNames(2)
        Aliases(2) = CommandNames(3)
        Aliases(3) = CommandNames(4)
        Aliases(4) = CommandNames(5)
        Aliases(5) = CommandNames(6)
        ' Aliases are compared as one string joined with "|", ignoring case, together with the
        ' enabled flag.
        CmdName2 = Aliases(0) + "|" + Aliases(1) + "|" + Aliases(2) + "|" + Aliases(3) + "|" + Aliases(4) + "|" + Aliases(5)

        Aliases(0) = Trim(Txt1.Text)
        Aliases(1) = Trim(Txt2.Text)
        Aliases(2) = Trim(Txt3.Text)
        Aliases(3) = Trim(Txt4.Text)
        Aliases(4) = Trim(Txt5.Text)
        Aliases(5) = Trim(Txt6.Text)
        CmdName1 = Aliases(0) + "|" + Aliases(1) + "|" + Aliases(2) + "|" + Aliases(3) + "|" + Aliases(4) + "|" + Aliases(5)

        ' When all six boxes are blank, ChkEnable is forced on under IsBlocked. Clearing every
        ' alias of a disabled call therefore also enables it, and the differing flag counts as a
        ' change.
        If CmdName1 = "|||||" Then
            IsBlocked = True
            ChkEnable.Checked = True
            IsBlocked = False
        End If

        If CmdName2.ToLower = CmdName1.ToLower And CommandCheck = ChkEnable.Checked Then
            CmdChanged = False : PnlCommands.BackColor = ColBack
        Else
            CmdChanged = True : PnlCommands.BackColor = ColChanged
        End If
    End Sub

    ''' <summary>
    ''' Refills LstPatter from DsPatter with IsBlocked set. Each item is created with its row index
    ''' alongside the phrase, so the index stays with its entry when ChkAZ sorts the list.
    ''' </summary>
    Private Sub ListPatter()
        On Error Resume Next
        IsBlocked = True
        LstPatter.Items.Clear()
        If ChkAZ.Checked = True Then
            LstPatter.Sorted = True
        Else
            LstPatter.Sorted = False
        End If
        Dim jNdx As Integer
        Dim Phrase As String
        For jNdx = 0 To DsPatter.Tables("Patter").Rows.Count - 1
            Phrase = DsPatter.Tables("Patter").Rows(jNdx).Item(1).ToString
            LstPatter.Items.Add(New LstItem(jNdx, Phrase, True))
        Next

        LbPatter.Text = CStr(DsPatter.Tables("Patter").Rows.Count - 1) + "  PATTER PHRASES"
        IsBlocked = False
        ' The selection is cleared after IsBlocked is released, and TxtSpecial and PtrChanged are
        ' reset so no phrase is being edited.
        LstPatter.SelectedIndex = -1
        TxtSpecial.Text = ""
        PtrChanged = False
        TxtSpecial.BackColor = System.Drawing.Color.White
    End Sub


#End Region

End Class
