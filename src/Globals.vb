Module Globals

    ' IsBlocked makes control handlers ignore changes made by code; ListenBlock keeps a spoken
    ' "listen" from resuming; TopStatus keeps the top-most state while help is open. IsBlocked
    ' starts raised, so the handlers ignore the designer's settings while Form1 is built.
    Public IsBlocked As Boolean = True
    Public ListenBlock As Boolean
    Public TopStatus As Boolean

    ' DpiF is the screen dpi / 96 and Scl the window scale; every size is multiplied by both.
    Public DpiF As Single
    Public Scl As Single = 1

    ' Docking offset, its per-scale correction, and Callarama's window position.
    Public OffLeft, OffTop, SclLeft, SclTop, PosLeft, PosTop As Integer

    ' Callarama's 14 program-selection flags, one per call group.
    Public SelExtern As String
    ' 2 for a German recognizer.
    Public VcLanguage As Integer

    Public con As New OleDb.OleDbConnection
    Public dbProvider, dbSource, Sql As String
    ' The program's own folder, where Callbase.dat lies.
    Public StrBasePath As String = Application.StartupPath

    Public ndxMessageId, hwndCallWindow As IntPtr
    ' The last message text CheckMessage handled.
    Public LastMessage As String

    Private Declare Function ReleaseCapture Lib "user32" () As Boolean
    Private Declare Function SendMessage _
              Lib "user32" Alias "SendMessageA" _
              (ByVal hwnd As IntPtr, ByVal wMsg As Integer, _
               ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr

    Public Sub Sleep(ByVal milliseconds As Integer)
        Threading.Thread.Sleep(milliseconds)
    End Sub

    ''' <summary>
    ''' Lets the user drag the window: the mouse press is handed to Windows as a press on the
    ''' caption (WM_NCLBUTTONDOWN, HTCAPTION).
    ''' </summary>
    Public Sub wMove(ByVal hwnd As IntPtr)
        ReleaseCapture()
        SendMessage(hwnd, &HA1, 2, 0)
    End Sub

End Module
