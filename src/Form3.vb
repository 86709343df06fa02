''' <summary>
''' The help window: a topic for each part of the main window. Closing it puts Form1's top-most
''' state back as it was before help opened.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Entry i is the help for topic i of LstHelp, so these nine texts must stay in the same order
    ''' as LstHelp's items. A topic index past the last entry would throw IndexOutOfRangeException.
    ''' </summary>
    Private HelpTexts() As String = { _
        "The S/L box in the header stops and starts listening, as do 'Stop Listening' and 'Start Listening'. While listening, a spoken call, action or module is shown in the header and sent to Callarama. S turns green when Voice 2 sends to Callarama, R when Callarama's messages arrive. T keeps the window on top.", _
        "ALL lists every command, A-Z or grouped with INDENT. CALLS lists all calls, Callarama's calls or the selected groups (MS, PLUS, A1, A2, EXTRA, CUST). ACTIVES, CALLARAMA BUTTONS and VOICE BUTTONS list those commands. The arrow buttons move through the list or scroll it.", _
        "A call can have up to 6 aliases, each said in place of its name; ALIAS lists them under the command. An alias needs 3 characters and may not be a patter phrase, a module, another call's name or alias, or a string of other calls. Unticking the box switches the call's own name off and needs an alias. Save or Enter stores the aliases, Reset puts them back.", _
        "Typing in the search box selects the first command that starts with the text and lists the commands that contain it. Click one to select it; X clears the search.", _
        "SPECIAL, EDIT PATTER lists the patter phrases said after a call. Type a phrase and Add it, select one and Save a change, or Delete it; the first two are kept. A phrase needs 3 characters and may not be a call or a module.", _
        "SPECIAL, EDIT MODULES lists the modules: one phrase for several calls. Select one to see its calls, click Cmd 1-4 to pick a call, then Add or Save. A module needs at least 2 calls and 5 characters. Test sends it to Callarama.", _
        "DOCK places the window beside Callarama and moves it with Callarama. ADJUST opens sliders to move it; OK stores the offset, Reset goes back to the stored one.", _
        "After changing aliases, patter or modules, Update Voice reloads the vocabulary so the changes are heard.", _
        "The X in the header closes Voice 2 and tells Callarama; a change not yet saved is offered for saving first."}

    Private Sub LstHelp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstHelp.SelectedIndexChanged
        ' SelectedIndex is -1 when no topic is selected, for example after the list is cleared.
        ' The guard skips that case and leaves the last topic's text in the box.
        If LstHelp.SelectedIndex > -1 Then TxtHelp.Text = HelpTexts(LstHelp.SelectedIndex)
    End Sub

    Private Sub Form3_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' TopStatus is the shared value from Globals, not a field of this form, so this restores
        ' whatever was stored there before help opened. If nothing was ever stored, the Boolean
        ' default False unticks the box.
        Form1.ChkTop.Checked = TopStatus
    End Sub

End Class
