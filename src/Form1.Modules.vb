' Handles window docking offsets and scaling, command-list navigation, voice reloading and the
' editing of modules, where a module is a phrase bound to two to five call IDs and stored as one
' text line. Selecting a module fills the LbCall labels, whose Tag values hold the call IDs.
' Clicking a label or header sets ModCall and opens PnlModCalls, and a double-click in LstCalls or
' LstActives fills that slot and raises ModChanged. SaveModule rebuilds the line from the tags,
' checks the phrase against modules, patter and commands, writes it through DaModules and reloads
' the list, while IsBlocked keeps refills from re-entering the selection handler. Option Compare
' Text makes the plain string comparisons here case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports System.Speech.Synthesis
Imports System.Speech.Synthesis.TtsEngine

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the offset string from row 1, column 1 of the message table: four 4-character signed
    ''' fields holding base left, base top, delta left and delta top. Each offset is base plus
    ''' delta. For example, "+010-005+002+003" gives OffLeft 10+2 = 12 and OffTop -5+3 = -2.
    ''' </summary>
    Public Sub GetOffSet()
        On Error Resume Next
        Dim Ofs As String

        Ofs = CStr(DsMessage.Tables("Patter").Rows(1).Item(1))
        ' An 8-character value holds only the two base fields, so zero deltas are appended to keep
        ' the later Substring calls at offsets 8 and 12 in range.
        If Len(Ofs) = 8 Then
            Ofs = Ofs & "+000+000"
        End If
        ' Val reads the leading sign and digits of each field, so "-005" becomes -5.
        OffLeft = CInt(Val(Ofs.Substring(0, 4))) + CInt(Val(Ofs.Substring(8, 4)))
        ' A value outside the scroll bar range falls back to the default of 8 here and 192 for the
        ' top.
        If OffLeft < Messenger.ScrlH.Minimum Or OffLeft > Messenger.ScrlH.Maximum Then
            OffLeft = 8
        End If
        OffTop = CInt(Val(Ofs.Substring(4, 4))) + CInt(Val(Ofs.Substring(12, 4)))
        If OffTop < Messenger.ScrlV.Minimum Or OffTop > Messenger.ScrlV.Maximum Then
            OffTop = 192
        End If
    End Sub

    ''' <summary>
    ''' Scales the form and all its controls from the current Scl to SclNew, then re-docks the
    ''' window if docking is on.
    ''' </summary>
    Private Sub ScaleWindow(ByVal SclNew As Single)
        On Error Resume Next
        Dim IntScl As Single
        Dim SclFont As Single
        Dim IdCon As Integer
        Dim WinWidth As Integer
        Dim WinHeight As Integer

        WinWidth = Me.Width
        WinHeight = Me.Height
        ' Controls are scaled relative to their current size, so the ratio is used rather than the
        ' absolute scale. Going from 1.25 to 1.5 gives 1.2, which turns a width of 636 into
        ' CInt(763.2) = 763.
        IntScl = SclNew / Scl
        Scl = SclNew
        ' SclAdjust reads Scl, so it must run after Scl takes the new value.
        SclAdjust()

        ' The font grows by 2 points for each 0.25 step of scale, from 8 points at scale 1.
        Select Case Scl
            Case 1
                SclFont = 8
            Case 1.25
                SclFont = 10
            Case 1.5
                SclFont = 12
            Case 1.75
                SclFont = 14
        End Select

        Me.Width = CInt(WinWidth * IntScl)
        Me.Height = CInt(WinHeight * IntScl)
        For IdCon = 0 To Me.Controls.Count - 1
            Me.Controls(IdCon).Scale(New SizeF(IntScl, IntScl))
        Next

        LbCommand.Font = New Font(LbCommand.Font.FontFamily, SclFont, LbCommand.Font.Style)
        If ChkDock.Checked Then
            ' Docked position is the base position plus the offset and the scale correction,
            ' scaled by DPI and Scl. With OffLeft 8, SclLeft -2, DpiF 1 and Scl 1.25, this gives 6
            ' × 1.25 = 7.5, which CInt rounds to 8.
            Me.Left = PosLeft + CInt((OffLeft + SclLeft) * DpiF * Scl)
            Me.Top = PosTop + CInt((OffTop + SclTop) * DpiF * Scl)
        End If
    End Sub

    ''' <summary>
    ''' Moves the command selection one step down, after stopping the scroll timer and saving any
    ''' pending command edit.
    ''' </summary>
    Private Sub BtScrlDown_Click(sender As Object, e As EventArgs) Handles BtScrlDown.Click
        On Error Resume Next
        Dim WalkTo As Integer

        ScrlTimer.Enabled = False
        Result = SaveCommand(True)
        ' A SaveCommand result above 3 aborts the move and leaves the selection where it is.
        If Result > 3 Then
            Exit Sub
        End If
        If LstCommands.Items.Count > 1 Then
            ' With nothing selected, the move jumps to the last item. At the last item, the
            ' selection stays put.
            If LstCommands.SelectedIndex = -1 Then
                LstCommands.SelectedIndex = LstCommands.Items.Count - 1
            Else
                WalkTo = LstCommands.SelectedIndex + 1
                If WalkTo < LstCommands.Items.Count Then
                    LstCommands.SelectedIndex = WalkTo
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the first command whose trimmed text matches the selected search entry. Under Option
    ''' Compare Text the match ignores case.
    ''' </summary>
    Private Sub LstSearch_Click(sender As Object, e As EventArgs) Handles LstSearch.Click
        On Error Resume Next
        Dim IdxS As Integer
        Dim Srch As String

        Srch = Trim(DirectCast(LstSearch.SelectedItem, LstItem).LstItemText)
        For IdxS = 0 To LstCommands.Items.Count - 1
            If (Trim(DirectCast(LstCommands.Items(IdxS), LstItem).LstItemText) = Srch) Then
                ' Clearing the index first makes SelectedIndexChanged fire even when the same item
                ' is picked again.
                LstCommands.SelectedIndex = -1
                LstCommands.SelectedIndex = IdxS
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reloads the command lists while Pause is held true, then restores the previous Pause state.
    ''' </summary>
    Private Sub UpdateVoice(ByVal Edit As Boolean)
        On Error Resume Next
        Dim SvPause As Boolean

        SvPause = Pause
        Pause = True

        If Not Edit Then
            ' Keeps the first 8 flags of SelExtern and replaces the remaining 6 with a fixed
            ' pattern before relisting.
            SelList = SelExtern.Substring(0, 8) & "001111"
            ListCommands(True)
            LoadCommands()
        ElseIf Edit = True Then
            SelOptions = "10000010000000010"
            GetOptions(True)
            OptType0_CheckedChanged("", System.EventArgs.Empty)
            LoadCommands()
            VoiceChanged = False
            BtUpdate.Enabled = False
        End If
        Pause = SvPause
    End Sub

    Private Sub BtUpdate_Click(sender As Object, e As EventArgs) Handles BtUpdate.Click
        If VoiceChanged Then
            UpdateVoice(True)
        End If
    End Sub

    Private Sub LbSearchClose_Click(sender As Object, e As EventArgs) Handles LbSearchClose.Click
        PnlSearch.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the help form and pauses listening.
    ''' </summary>
    Private Sub BtHelp_Click(sender As Object, e As EventArgs) Handles BtHelp.Click
        ' TopMost is saved only on the first opening, so a second click while help is shown does
        ' not overwrite the saved state.
        If Form3.Visible = False Then
            TopStatus = TopMost
        End If
        ChkTop.Checked = False
        ListenBlock = False
        SetPause(True)
        Form3.Show()
        ' Resetting to -1 before 0 forces the help list to raise its selection event for the first
        ' entry.
        Form3.LstHelp.SelectedIndex = -1
        Form3.LstHelp.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Shows the docking tool with the form shrunk to its strip size, then restores the full size.
    ''' If docking is on, it stores the current offsets in the message table.
    ''' </summary>
    Private Sub LbAdjust_Click(sender As Object, e As EventArgs) Handles LbAdjust.Click
        On Error Resume Next
        Dim LeftDiff As Integer
        Dim TopDiff As Integer
        Dim Ofs As String
        Dim OffLeftOld As Integer
        Dim OffTopOld As Integer

        Me.Width = CInt(316 * DpiF * Scl)
        Me.Height = CInt(24 * DpiF * Scl)
        Messenger.ShowDocking()

        Me.Width = CInt(636 * DpiF * Scl)
        Me.Height = CInt(424 * DpiF * Scl)

        If Not ChkDock.Checked Then Exit Sub

        ' The stored base values are kept, and the new delta is the current offset minus that
        ' base, so GetOffSet's base plus delta reproduces the current offset. With base +010 and
        ' OffLeft 14, the delta field becomes +004.
        Ofs = CStr(DsMessage.Tables("Patter").Rows(1).Item(1))
        OffLeftOld = CInt(Val(Ofs.Substring(0, 4)))
        OffTopOld = CInt(Val(Ofs.Substring(4, 4)))
        LeftDiff = OffLeft - OffLeftOld
        TopDiff = OffTop - OffTopOld

        If OffLeftOld < 0 Then
            Ofs = "-"
        Else
            Ofs = "+"
        End If
        ' Each field is written as a sign plus three digits to match the 4-character layout that
        ' GetOffSet parses.
        Ofs = Ofs & Format(Math.Abs(OffLeftOld), "000")
        If OffTopOld < 0 Then
            Ofs = Ofs & "-"
        Else
            Ofs = Ofs & "+"
        End If
        Ofs = Ofs & Format(Math.Abs(OffTopOld), "000")
        If LeftDiff < 0 Then
            Ofs = Ofs & "-"
        Else
            Ofs = Ofs & "+"
        End If
        Ofs = Ofs & Format(Math.Abs(LeftDiff), "000")
        If TopDiff < 0 Then
            Ofs = Ofs & "-"
        Else
            Ofs = Ofs & "+"
        End If
        Ofs = Ofs & Format(Math.Abs(TopDiff), "000")
        DsMessage.Tables("Patter").Rows(1).Item(1) = Ofs

        ' The command builder attaches to DaMessage and supplies the UPDATE command that Update
        ' needs.
        Dim CmBD = New OleDbCommandBuilder(DaMessage)
        DaMessage.Update(DsMessage, "Patter")
    End Sub

    Private Sub BtCheckMsg_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Sets the docking correction that ScaleWindow adds for each supported scale. Any other scale
    ''' leaves SclLeft and SclTop unchanged.
    ''' </summary>
    Private Sub SclAdjust()
        On Error Resume Next

        Select Case Scl
            Case 1
                SclLeft = 0
                SclTop = 0
            Case 1.25
                SclLeft = -2
                SclTop = -5
            Case 1.5
                SclLeft = -2
                SclTop = -10
            Case 1.75
                SclLeft = -2
                SclTop = -15
        End Select
    End Sub

    ''' <summary>
    ''' Switches the editor to module mode. Only the check event acts, and unsaved patter is offered
    ''' for saving first.
    ''' </summary>
    Private Sub OptModule_CheckedChanged(sender As Object, e As EventArgs) Handles OptModule.CheckedChanged
        On Error Resume Next

        If Not OptModule.Checked Then Exit Sub
        If PtrChanged Then
            Result = SavePatter(False, True)
            ' A SavePatter result of 1 means cancel or rejected input, so the option is unchecked
            ' and the panels stay as they are.
            If Result = 1 Then
                OptModule.Checked = False
                Exit Sub
            End If
        End If

        PnlPatter.Visible = False
        PnlModules.Visible = True
        BtTest.Visible = True
        ' 79 characters plus the 21-character prefix of a module line gives 100, the length
        ' allowed in patter mode.
        TxtSpecial.MaxLength = 79

        ListModCommands()
        ListModules()
    End Sub

    ''' <summary>
    ''' Fills LstCalls with calls from the groups enabled in the mask and fills LstActives with
    ''' group 12 calls. Each list starts with a blank entry.
    ''' </summary>
    Private Sub ListModCommands()
        On Error Resume Next
        Dim IdxC As Integer
        Dim CallID As Integer
        Dim CGroup As Integer
        Dim Slct As String
        Dim Cmd As String = ""

        LstCalls.Items.Clear()
        ' The blank entry lets the user clear a slot, because the double-click handlers turn blank
        ' text into call ID 0.
        LstCalls.Items.Add(New LstItem(0, Space(80), True))
        ' The mask is 14 flags, one per list. CGroup is a 1-based position in it, and only rows
        ' whose flag is "1" are listed.
        Slct = SelExtern.Substring(0, 8) & "001000"
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            CallID = CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0))
            CGroup = CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(1))
            ' With the six fixed flags, only group 11 is enabled among groups 9 to 14. For
            ' example, a group 12 call appears only in LstActives.
            If Slct.Substring(CGroup - 1, 1) = "1" Then
                ' Call ID 111 and calls with empty text in column 2 are never offered.
                If CallID <> 111 Then
                    If (IsDBNull(DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString)) Or (DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString = "") Then
                        Continue For
                    End If
                    Cmd = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                    LstCalls.Items.Add(New LstItem(CallID, Cmd, True))
                End If
            End If
        Next

        LstActives.Items.Clear()
        LstActives.Items.Add(New LstItem(0, Space(80), True))
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            CallID = CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0))
            CGroup = CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(1))
            If CGroup = 12 Then
                If (IsDBNull(DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString)) Or (DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString = "") Then
                    Continue For
                End If
                Cmd = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                LstActives.Items.Add(New LstItem(CallID, Cmd, True))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reloads LstModules from the module table, showing each phrase with its ID, and resets the
    ''' edit state.
    ''' </summary>
    Private Sub ListModules()
        On Error Resume Next
        Dim IdxM As Integer
        Dim ModID As Integer
        Dim ModLine As String
        Dim Txt As String

        ' IsBlocked stops the selection handler from saving or loading while the list is cleared
        ' and refilled.
        IsBlocked = True
        LstModules.Items.Clear()
        If ChkAZ.Checked Then
            LstModules.Sorted = True
        Else
            LstModules.Sorted = False
        End If
        For IdxM = 0 To DsModules.Tables("Patter").Rows.Count - 1
            ModLine = DsModules.Tables("Patter").Rows(IdxM).Item(1).ToString
            ModID = CInt(DsModules.Tables("Patter").Rows(IdxM).Item(0).ToString)
            ' The phrase starts at character 21, after twenty digits of call IDs and the '#'.
            Txt = ModLine.Substring(21)
            LstModules.Items.Add(New LstItem(ModID, Txt, True))
        Next
        IsBlocked = False

        LstModules.SelectedIndex = -1
        TxtSpecial.Text = ""
        ModChanged = False
        TxtSpecial.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Validates and saves the module being edited. It returns 1 when the caller should stop
    ''' (cancel or rejected input) and 0 otherwise, including when nothing changed, the user
    ''' declined or the write failed.
    ''' </summary>
    Private Function SaveModule(ByVal IsNew As Boolean, ByVal Confirm As Boolean) As Integer
        Dim NewID As Integer
        Dim LineModule As String = ""
        Dim ModuleNxt As String = ""
        Dim ModuleOld As String = ""
        Dim IdxD As Integer
        Dim IdxC As Integer
        Dim InCmd As Integer
        Dim CmBD As OleDbCommandBuilder
        Dim DsRow As DataRow

        If ModChanged = False Then
            TxtSpecial.BackColor = Color.White
            Return (0)
        End If

        If LstModules.SelectedIndex > -1 Then
            ' IndxGrid must already point to the selected module's row. The selection handler sets
            ' it by matching the ID.
            ModuleOld = DsModules.Tables("Patter").Rows(IndxGrid).Item(1).ToString.Substring(21)
        Else
            IsNew = True
        End If
        ModuleNxt = Trim(TxtSpecial.Text)

        If IsNew Then
            MsgTxt = "Add '" & ModuleNxt & "' as new?"
        Else
            MsgTxt = "Save '" & ModuleNxt & "'?"
        End If
        If Confirm Then
            ' An existing module offers Cancel so the user can stay on it, while a new module
            ' offers only Yes and No.
            If Not IsNew Then
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNoCancel)
            ElseIf IsNew = True Then
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.YesNo)
            End If
            If Messenger.DialogResult = DialogResult.No Then
                Return (0)
            ElseIf Messenger.DialogResult = DialogResult.Cancel Then
                Return (1)
            End If
        End If

        If Len(ModuleNxt) < 5 Then
            MsgTxt = "A module phrase must have at least 5 characters."
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            Return (1)
        End If

        ' Only non-zero tags are packed, so empty slots are closed up. With slot 1 empty and slots
        ' 2 and 3 holding 12 and 305, the IDs are stored first as "00120305".
        If CInt(LbCall1.Tag) > 0 Then
            InCmd += 1
            LineModule = LineModule & Format(CInt(LbCall1.Tag), "0000")
        End If
        If CInt(LbCall2.Tag) > 0 Then
            InCmd += 1
            LineModule = LineModule & Format(CInt(LbCall2.Tag), "0000")
        End If
        If CInt(LbCall3.Tag) > 0 Then
            InCmd += 1
            LineModule = LineModule & Format(CInt(LbCall3.Tag), "0000")
        End If
        If CInt(LbCall4.Tag) > 0 Then
            InCmd += 1
            LineModule = LineModule & Format(CInt(LbCall4.Tag), "0000")
        End If
        If CInt(LbCall5.Tag) > 0 Then
            InCmd += 1
            LineModule = LineModule & Format(CInt(LbCall5.Tag), "0000")
        End If

        ' Zero fields pad the IDs to 20 digits before the '#'. Two IDs take "000000000000#", so
        ' the prefix always ends at character 21.
        Select Case InCmd
            Case Is < 2
                MsgTxt = "A module must have at least 2 calls."
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                Return (1)
            Case 2
                LineModule = LineModule & "000000000000#"
            Case 3
                LineModule = LineModule & "00000000#"
            Case 4
                LineModule = LineModule & "0000#"
            Case 5
                LineModule = LineModule & "#"
        End Select

        For IdxD = 0 To DsModules.Tables("Patter").Rows.Count - 1
            If DsModules.Tables("Patter").Rows(IdxD).Item(1).ToString.ToLower.Substring(21) = ModuleNxt.ToLower Then
                ' A match on the row being edited is allowed, so saving an unchanged phrase is not
                ' reported as a duplicate.
                If IsNew Or IdxD <> IndxGrid Then
                    MsgTxt = "This phrase already exists as a module."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return (1)
                End If
            End If
        Next

        For IdxD = 0 To DsPatter.Tables("Patter").Rows.Count - 1
            If DsPatter.Tables("Patter").Rows(IdxD).Item(1).ToString.ToLower = ModuleNxt.ToLower Then
                MsgTxt = "This phrase already exists as patter."
                Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                Return (1)
            End If
        Next

        ' Columns 2 to 8 of each call row are checked, so the phrase cannot repeat any text of any
        ' call.
        For IdxD = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            For IdxC = 2 To 8
                If DsCalls.Tables("Calls").Rows(IdxD).Item(IdxC).ToString.ToLower = ModuleNxt.ToLower Then
                    MsgTxt = "This phrase already exists as a command."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return (1)
                End If
            Next
        Next

        LineModule = LineModule & ModuleNxt

        Try
            If Not IsNew Then
                DsModules.Tables("Patter").Rows(IndxGrid).Item(1) = LineModule
                CmBD = New OleDbCommandBuilder(DaModules)
                DaModules.Update(DsModules, "Patter")
            ElseIf IsNew = True Then
                ' The new ID is one above the last row's ID, with a floor that makes the first ID
                ' 1501. A last ID above 1699 refuses the save, so new IDs stop at 1700.
                If DsModules.Tables("Patter").Rows.Count > 0 Then
                    NewID = CInt(DsModules.Tables("Patter").Rows(DsModules.Tables("Patter").Rows.Count - 1).Item(0))
                Else
                    NewID = 1500
                End If
                If NewID < 1500 Then NewID = 1500
                If NewID > 1699 Then
                    MsgTxt = "Could not save module."
                    Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
                    Return (0)
                End If
                CmBD = New OleDbCommandBuilder(DaModules)
                DsRow = DsModules.Tables("Patter").NewRow
                DsRow("ID") = NewID + 1
                DsRow("Name") = LineModule
                DsModules.Tables("Patter").Rows.Add(DsRow)
                DaModules.Update(DsModules, "Patter")
            End If
        Catch ex As Exception
            MsgTxt = "Could not save module."
            Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)
            ' Discards the pending row changes so the table again matches what was loaded.
            DsModules.Tables("Patter").RejectChanges()
            Return (0)
        End Try
        ModChanged = False
        TxtSpecial.BackColor = Color.White

        ' After a save, the list is reloaded, and BtUpdate is enabled so UpdateVoice can apply the
        ' change.
        ListModules()
        VoiceChanged = True
        BtUpdate.Enabled = True
        Return (0)
    End Function

    ''' <summary>
    ''' Loads the chosen module into the editor after offering to save the current one. A result
    ''' above 0 leaves the editor unchanged.
    ''' </summary>
    Private Sub LstModules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstModules.SelectedIndexChanged
        On Error Resume Next
        Dim SvText As String
        Dim InCall As Integer
        Dim ModID As Integer
        Dim IdxG As Integer
        Dim IdxC As Integer

        If IsBlocked Then Exit Sub
        Result = SaveModule(False, True)
        If Result > 0 Then Exit Sub
        IsBlocked = True
        LbCall1.Text = ""
        LbCall2.Text = ""
        LbCall3.Text = ""
        LbCall4.Text = ""
        LbCall5.Text = ""
        ' The tags are what SaveModule stores, so they are cleared with the labels.
        LbCall1.Tag = "0"
        LbCall2.Tag = "0"
        LbCall3.Tag = "0"
        LbCall4.Tag = "0"
        LbCall5.Tag = "0"
        TxtSpecial.Text = DirectCast(LstModules.SelectedItem, LstItem).LstItemText
        ModID = DirectCast(LstModules.SelectedItem, LstItem).LstItemID
        IndxP = LstModules.SelectedIndex
        BtTest.Tag = ""

        ' Rows are found by ID because sorting by ChkAZ can make the list order differ from the
        ' table order. BtTest.Tag keeps the ID for testing.
        For IdxG = 0 To DsModules.Tables("Patter").Rows.Count - 1
            If CInt(DsModules.Tables("Patter").Rows(IdxG).Item(0)) = ModID Then
                BtTest.Tag = CStr(ModID)
                IndxGrid = IdxG
                Exit For
            End If
        Next

        SvText = DsModules.Tables("Patter").Rows(IndxGrid).Item(1).ToString
        ' The five fixed 4-digit fields at offsets 0, 4, 8, 12 and 16 are each looked up in the
        ' call table. A field with no matching call ID leaves its label empty and its tag at "0".
        InCall = CInt(SvText.Substring(0, 4))
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            If CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0)) = InCall Then
                LbCall1.Text = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                LbCall1.Tag = CStr(InCall)
                Exit For
            End If
        Next

        InCall = CInt(SvText.Substring(4, 4))
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            If CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0)) = InCall Then
                LbCall2.Text = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                LbCall2.Tag = CStr(InCall)
                Exit For
            End If
        Next

        InCall = CInt(SvText.Substring(8, 4))
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            If CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0)) = InCall Then
                LbCall3.Text = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                LbCall3.Tag = CStr(InCall)
                Exit For
            End If
        Next

        InCall = CInt(SvText.Substring(12, 4))
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            If CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0)) = InCall Then
                LbCall4.Text = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                LbCall4.Tag = CStr(InCall)
                Exit For
            End If
        Next

        InCall = CInt(SvText.Substring(16, 4))
        For IdxC = 0 To DsCalls.Tables("Calls").Rows.Count - 1
            If CInt(DsCalls.Tables("Calls").Rows(IdxC).Item(0)) = InCall Then
                LbCall5.Text = DsCalls.Tables("Calls").Rows(IdxC).Item(2).ToString
                LbCall5.Tag = CStr(InCall)
                Exit For
            End If
        Next

        ModChanged = False
        TxtSpecial.BackColor = Color.White
        IsBlocked = False
    End Sub

    ''' <summary>
    ''' Switches back to patter mode, offering to save the edited module first. A result of 1 keeps
    ''' module mode.
    ''' </summary>
    Private Sub OptPatter_CheckedChanged(sender As Object, e As EventArgs) Handles OptPatter.CheckedChanged
        On Error Resume Next

        If Not OptPatter.Checked Then Exit Sub
        If ModChanged Then
            Result = SaveModule(False, True)
            If Result = 1 Then
                OptPatter.Checked = False
                Exit Sub
            End If
        End If

        PnlModules.Visible = False
        BtTest.Visible = False
        PnlPatter.Visible = True
        TxtSpecial.MaxLength = 100
        ' IsBlocked is raised while focus moves, so handlers that check it ignore the change.
        IsBlocked = True
        BtAddPatter.Focus()
        IsBlocked = False
    End Sub

    ''' <summary>
    ''' Puts the double-clicked call into the slot chosen by ModCall. The blank entry gives ID 0,
    ''' which SaveModule skips.
    ''' </summary>
    Private Sub LstCalls_DoubleClick(sender As Object, e As EventArgs) Handles LstCalls.DoubleClick
        On Error Resume Next
        Dim CallID As Integer
        Dim Cmd As String

        Cmd = DirectCast(LstCalls.SelectedItem, LstItem).LstItemText
        If Trim(Cmd) = "" Then
            CallID = 0
        Else
            CallID = DirectCast(LstCalls.SelectedItem, LstItem).LstItemID
        End If

        Select Case ModCall
            Case 1
                LbCall1.Text = Trim(Cmd)
                LbCall1.Tag = CStr(CallID)
            Case 2
                LbCall2.Text = Trim(Cmd)
                LbCall2.Tag = CStr(CallID)
            Case 3
                LbCall3.Text = Trim(Cmd)
                LbCall3.Tag = CStr(CallID)
            Case 4
                LbCall4.Text = Trim(Cmd)
                LbCall4.Tag = CStr(CallID)

        End Select
        ModChanged = True
        ' The ControlLight background marks unsaved edits. Saving or loading a module resets it to
        ' white.
        TxtSpecial.BackColor = SystemColors.ControlLight

        PnlModCalls.Visible = False
    End Sub

    Private Sub LbModCallClose_Click(sender As Object, e As EventArgs) Handles LbModCallClose.Click
        PnlModCalls.Visible = False
    End Sub

    Private Sub BtTest_Click(sender As Object, e As EventArgs) Handles BtTest.Click
        On Error Resume Next

        ' Sends the selected module's ID. With no module loaded the tag is empty, so CInt fails
        ' and On Error Resume Next skips the send.
        SendMessageToCallarama(CInt(BtTest.Tag))
    End Sub

    ''' <summary>
    ''' Each label and its matching header select the same slot number before the call picker opens.
    ''' </summary>
    Private Sub LbCall1_Click(sender As Object, e As EventArgs) Handles LbCall1.Click
        On Error Resume Next

        ModCall = 1
        PnlModCalls.Visible = True
    End Sub

    Private Sub LbCall2_Click(sender As Object, e As EventArgs) Handles LbCall2.Click
        On Error Resume Next

        ModCall = 2
        PnlModCalls.Visible = True
    End Sub

    Private Sub HdCall1_Click(sender As Object, e As EventArgs) Handles HdCall1.Click
        On Error Resume Next

        ModCall = 1
        PnlModCalls.Visible = True
    End Sub

    Private Sub HdCall2_Click(sender As Object, e As EventArgs) Handles HdCall2.Click
        On Error Resume Next

        ModCall = 2
        PnlModCalls.Visible = True
    End Sub

    Private Sub LbCall3_Click(sender As Object, e As EventArgs) Handles LbCall3.Click
        On Error Resume Next

        ModCall = 3
        PnlModCalls.Visible = True
    End Sub

    Private Sub HdCall3_Click(sender As Object, e As EventArgs) Handles HdCall3.Click
        On Error Resume Next

        ModCall = 3
        PnlModCalls.Visible = True
    End Sub

    Private Sub LbCall4_Click(sender As Object, e As EventArgs) Handles LbCall4.Click
        On Error Resume Next

        ModCall = 4
        PnlModCalls.Visible = True
    End Sub

    Private Sub HdCall4_Click(sender As Object, e As EventArgs) Handles HdCall4.Click
        On Error Resume Next

        ModCall = 4
        PnlModCalls.Visible = True
    End Sub

    ''' <summary>
    ''' Works the same way as the LstCalls handler, but takes its entries from the group 12 list.
    ''' </summary>
    Private Sub LstActives_DoubleClick(sender As Object, e As EventArgs) Handles LstActives.DoubleClick
        On Error Resume Next
        Dim CallID As Integer
        Dim Cmd As String

        Cmd = DirectCast(LstActives.SelectedItem, LstItem).LstItemText
        If Trim(Cmd) = "" Then
            CallID = 0
        Else
            CallID = DirectCast(LstActives.SelectedItem, LstItem).LstItemID
        End If

        Select Case ModCall
            Case 1
                LbCall1.Text = Trim(Cmd)
                LbCall1.Tag = CStr(CallID)
            Case 2
                LbCall2.Text = Trim(Cmd)
                LbCall2.Tag = CStr(CallID)
            Case 3
                LbCall3.Text = Trim(Cmd)
                LbCall3.Tag = CStr(CallID)
            Case 4
                LbCall4.Text = Trim(Cmd)
                LbCall4.Tag = CStr(CallID)

        End Select
        ModChanged = True
        TxtSpecial.BackColor = SystemColors.ControlLight
        PnlModCalls.Visible = False
    End Sub
End Class
