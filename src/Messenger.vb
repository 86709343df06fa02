''' <summary>
''' A modal dialog that stands in for a message box and also hosts a docking panel for adjusting
''' Form1's position. ShowMsg shows only the buttons matching the requested MessageBoxButtons,
''' records a Combi code and starts ButTimer. The first tick focuses the default button, and for a
''' plain OK message a later tick closes the dialog by itself. ShowDocking uses the same timer with
''' Combi 4. The scroll bars write the shared OffLeft and OffTop offsets and move Form1 while
''' IsBlocked is False and Form1's dock checkbox is ticked.
''' </summary>
Public Class Messenger

    Private Sub Messenger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Size scales with DpiF: at DpiF 1.5 the form becomes 432 by 210.
        Me.Width = CInt(288 * DpiF)
        Me.Height = CInt(140 * DpiF)
    End Sub

    Private Sub BtCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BtOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub BtYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Public Sub ShowMsg(ByVal Msg As String, ByVal Buttons As MessageBoxButtons)
        On Error Resume Next
        ' All four buttons are hidden first so a layout from an earlier call does not linger; any
        ' other Buttons value leaves none visible and Combi unchanged.
        Me.BtYes.Visible = False
        Me.BtNo.Visible = False
        Me.BtOK.Visible = False
        Me.BtCancel.Visible = False
        Me.LbMsg.Text = Msg
        Select Case Buttons
            Case Windows.Forms.MessageBoxButtons.OK
                Me.BtOK.Visible = True
                ' Combi tells ButTimer_Tick which button to focus; YesNo and YesNoCancel share 3
                ' since both focus Yes.
                Me.Combi = 1
            Case Windows.Forms.MessageBoxButtons.OKCancel
                Me.BtOK.Visible = True
                Me.BtCancel.Visible = True
                Me.Combi = 2
            Case Windows.Forms.MessageBoxButtons.YesNo
                Me.BtYes.Visible = True
                Me.BtNo.Visible = True
                Me.Combi = 3
            Case Windows.Forms.MessageBoxButtons.YesNoCancel
                Me.BtYes.Visible = True
                Me.BtNo.Visible = True
                Me.BtCancel.Visible = True
                Me.Combi = 3
        End Select
        ' Focus is set from a tick 200 ms later, because ShowDialog blocks until the form closes.
        Me.ButTimer.Interval = 200
        Me.ButTimer.Enabled = True
        Me.ShowDialog()
        ' An OK clicked before the 4 s close would leave the timer to close the hidden form.
        Me.ButTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Maps numeric command IDs to the button handlers, passing an empty string as sender; unknown
    ''' IDs do nothing.
    ''' </summary>
    Public Sub WindowCommand(ByVal ID As Integer)
        Select Case ID
            Case 1320
                Me.BtOK_Click("", EventArgs.Empty)
            Case 1322
                Me.BtYes_Click("", EventArgs.Empty)
            Case 1323
                Me.BtNo_Click("", EventArgs.Empty)
            Case 1321
                Me.BtCancel_Click("", EventArgs.Empty)
        End Select
    End Sub

    ''' <summary>
    ''' Combi: 0 closes on the next tick, 1 is OK only, 2 OK/Cancel, 3 Yes default, 4 docking.
    ''' </summary>
    Dim Combi As Integer
    Dim MsgTop As Integer

    Private Sub ButTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTimer.Tick
        ' OK only: the 200 ms tick focuses OK, sets Combi 0 and a 4000 ms interval, and the check
        ' below leaves the timer running, so the next tick closes the form about 4.2 s after
        ' showing; every other case stops the timer after one tick.
        Select Case Combi
            Case 0
                Me.ButTimer.Enabled = False
                Me.Close()
            Case 1
                Me.BtOK.Focus()
                Me.ButTimer.Interval = 4000
                Combi = 0
            Case 2
                Me.BtOK.Focus()
            Case 3
                Me.BtYes.Focus()
            Case 4
                Me.MsgTop = Me.Top
                ' Moves the dialog 148 scaled pixels above Form1, e.g. Form1.Top 500 at DpiF 1
                ' gives 352.
                Me.Top = CInt(Form1.Top - 148 * DpiF)
                Me.BtDockOK.Focus()
        End Select
        If Combi > 0 Then Me.ButTimer.Enabled = False
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Me.Close()
    End Sub

    Private Sub BtDockReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDockReset.Click
        On Error Resume Next
        ' IsBlocked stops the scroll handlers from recomputing offsets while each bar is set in
        ' turn.
        IsBlocked = True
        Form1.GetOffSet()
        Me.ScrlH.Value = OffLeft
        Me.ScrlV.Value = OffTop
        ' Worked example: PosLeft 100, OffLeft 10, SclLeft 0, DpiF 1 and Scl 2 give Left 120.
        Form1.Left = PosLeft + CInt((OffLeft + SclLeft) * DpiF * Scl)
        Form1.Top = PosTop + CInt((OffTop + SclTop) * DpiF * Scl)
        IsBlocked = False
    End Sub

    Private Sub ScrlV_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrlV.ValueChanged
        On Error Resume Next
        ' Each scroll handler reads both bars, so changing either one updates both axes.
        If IsBlocked = True Or Form1.ChkDock.Checked = False Then Exit Sub
        OffLeft = Me.ScrlH.Value
        OffTop = Me.ScrlV.Value
        Form1.Left = PosLeft + CInt((OffLeft + SclLeft) * DpiF * Scl)
        Form1.Top = PosTop + CInt((OffTop + SclTop) * DpiF * Scl)
    End Sub

    Private Sub ScrlH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrlH.ValueChanged
        On Error Resume Next
        If IsBlocked = True Or Form1.ChkDock.Checked = False Then Exit Sub
        OffLeft = Me.ScrlH.Value
        OffTop = Me.ScrlV.Value
        Form1.Left = PosLeft + CInt((OffLeft + SclLeft) * DpiF * Scl)
        Form1.Top = PosTop + CInt((OffTop + SclTop) * DpiF * Scl)
    End Sub

    Private Sub BtDockOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtDockOK.Click
        On Error Resume Next
        ' Hiding the panel restores the message layout for later ShowMsg calls.
        Me.PnlDock.Visible = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Sub ShowDocking()
        ' Blocking here keeps loading the saved offsets into the bars from moving Form1.
        IsBlocked = True
        Me.ScrlH.Value = OffLeft
        Me.ScrlV.Value = OffTop
        IsBlocked = False
        Me.PnlDock.Left = 0
        Me.PnlDock.Top = 0
        Me.PnlDock.Visible = True
        Combi = 4
        Me.ButTimer.Interval = 200
        Me.ButTimer.Enabled = True
        Me.ShowDialog()
        Me.Refresh()
    End Sub

End Class
