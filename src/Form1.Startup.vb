Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Initialisation "

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing step below is skipped silently and loading carries on, so a later step can
        ' run with values an earlier step never set.
        On Error Resume Next
        ' screen scaling
        IsBlocked = True
        Startup = True

        Dim g As Graphics = Me.CreateGraphics
        ' DpiF scales every 96-dpi design size below. At 144 dpi it is 1.5, so the 316 wide window
        ' becomes 474 pixels.
        DpiF = g.DpiX / 96
        g.Dispose()

        ' set the window size
        Me.Width = 316F * DpiF
        Me.Height = 24 * DpiF

        ' and position
        Me.Left = 200
        Me.Top = 200

        ' set the panel sizes
        PnlSearch.Left = 104F * DpiF
        PnlSearch.Top = 74F * DpiF
        PnlSearch.Width = 188F * DpiF
        PnlSearch.Height = 208F * DpiF

        PnlPatter.Left = 4F * DpiF
        PnlPatter.Top = 36F * DpiF
        PnlPatter.Width = 610F * DpiF
        PnlPatter.Height = 270F * DpiF

        PnlModules.Left = 4F * DpiF
        PnlModules.Top = 36F * DpiF
        PnlModules.Width = 610F * DpiF
        PnlModules.Height = 270F * DpiF

        PnlModCalls.Left = 32F * DpiF
        PnlModCalls.Top = 30F * DpiF

        DatOpen()
        GetOffSet()
        CheckMessage()

        ' Startup and IsBlocked are cleared only after DatOpen, GetOffSet and CheckMessage have
        ' run.
        Startup = False
        IsBlocked = False
        ' window always on top
        Me.TopMost = True

        ' disable command buttons
        OptCallsEnable(False)

        ' selected/editted lists
        SelList = SelExtern.Substring(0, 8) & "001111"
        ListCommands(True)

        ' populate the lists
        ListPatter()
        ListModules()

        'change form scale
        If StartScl > 1 Then
            ScaleWindow(StartScl)
        End If

        LoadCommands()
        Pause = False

        ' setup link to callarama 
        messageId = ToCallMessageId
        ' A zero id means the message could not be registered. Yellow means it was registered but
        ' nothing has been sent yet.
        If messageId.ToInt32 <> 0 Then
            LbSend.BackColor = ColYellow
            ToolTip.SetToolTip(LbSend, "WAITING TO SEND TO CALLARAMA")
        Else
            LbSend.BackColor = ColRed
            ToolTip.SetToolTip(LbSend, "UNABLE TO SEND TO CALLARAMA")
        End If
        ' let callarama know we are starting
        SendMessageToCallarama(998)

        ' show opening message
        MsgTxt = ""
        Messenger.PnlOpen.Left = 0
        Messenger.PnlOpen.Top = 0
        Messenger.PnlOpen.Visible = True
        Messenger.ShowMsg(MsgTxt, MessageBoxButtons.OK)

        ' Retry from the opening message puts the window back at 200,200 with scale 1, for a
        ' window that ended up off screen or badly sized.
        If Messenger.DialogResult = Windows.Forms.DialogResult.Retry Then
            ' reset screen position and size
            Me.Left = 200
            Me.Top = 200
            PosLeft = 200
            PosTop = 200
            ScaleWindow(1)
            LbOpen_Click("", EventArgs.Empty)
        End If

        Messenger.PnlOpen.Visible = False

        ' show autospeak commands
        MsgTimer.Enabled = True
        MsgTimer.Start()

    End Sub

#End Region

#Region "Link to Callarama Window"
    Public ReadOnly Property ToCallMessageId() As IntPtr
        Get
            ' The id is registered once and cached. A zero result stays uncached, so registration
            ' is tried again on the next read. Both programs registering the same VoiceTwoMessage
            ' string get the same id.
            If ndxMessageId.Equals(IntPtr.Zero) Then
                ' Link to callarama.  the command sends messages to this program 
                '     and the programs sends messages to the command
                ndxMessageId = RegisterWindowMessage(VoiceTwoMessage)
            End If
            Return ndxMessageId
        End Get
    End Property

    ''' <summary>
    ''' Always returns True, even when nothing was sent. A failure shows only in LbSend's colour.
    ''' </summary>
    Public Function SendMessageToCallarama(ByVal CmdID As Integer) As Boolean
        ' sends an entry (CmdId) to listbox in callarama

        ' test for link to callarama
        If messageId.ToInt32 = 0 Then
            LbSend.BackColor = ColRed
            ToolTip.SetToolTip(LbSend, "UNABLE TO SEND TO CALLARAMA")
            Return True                    ' no link
        End If
        'test for callarama window
        hwndTarget = CallWindowHandle
        If hwndTarget.ToInt32 = 0 Then
            LbSend.BackColor = ColRed
            ToolTip.SetToolTip(LbSend, "UNABLE TO SEND TO CALLARAMA")
            Return True
        End If

        ' send message to callarama
        Try
            ' PostMessage queues the code and returns without waiting. Green only means no
            ' exception was raised here.
            PostMessage(hwndTarget, messageId, CmdID, 0)
            LbSend.BackColor = ColGreen
            ToolTip.SetToolTip(LbSend, "SENDING TO CALLARAMA")
        Catch
            LbSend.BackColor = ColRed
            ToolTip.SetToolTip(LbSend, "UNABLE TO SEND TO CALLARAMA")
            Return True
        End Try
        Return True

    End Function

    Public ReadOnly Property CallWindowHandle() As IntPtr
        Get
            ' A null class name matches a window of any class whose title is exactly Receive. Zero
            ' means no such window exists.
            hwndCallWindow = FindWindow(vbNullString, Receive)   ' search callarama window by its title
            Return hwndCallWindow
        End Get
    End Property

#End Region

#Region " Form Closure "

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        con.Close()
    End Sub

#End Region

End Class
