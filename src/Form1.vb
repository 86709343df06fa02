' Declares the main Windows Forms window's controls, the form-wide state that its event handlers
' share, and Win32 entry points for exchanging registered window messages with another top-level
' window. Four DataSet and OleDbDataAdapter pairs hold data pulled in through OLE DB, alongside
' colour constants, flag strings, record indexes and change flags. The constructor builds the
' controls, and Dispose releases the component container before handing off to the base form.
Imports Microsoft.VisualBasic.FileIO   ' for File Subs/Functions
Imports System.IO                      ' File read/write
Imports System.Windows.Forms           ' Application
Imports System.Speech                  ' Synthesizer
Imports System.Runtime.InteropServices ' Message calls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that methods carrying Handles clauses receive their events; each
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents TxtSpecial As System.Windows.Forms.TextBox
    Friend WithEvents ChkAZ As System.Windows.Forms.CheckBox
    Friend WithEvents LbReceive As System.Windows.Forms.Label
    Friend WithEvents LbSend As System.Windows.Forms.Label
    Friend WithEvents ChkDock As System.Windows.Forms.CheckBox
    Friend WithEvents TxtSearch As System.Windows.Forms.TextBox
    Friend WithEvents LbFlag As System.Windows.Forms.Label
    Friend WithEvents MsgTimer As System.Windows.Forms.Timer
    Friend WithEvents BtScrlStop As System.Windows.Forms.PictureBox
    Friend WithEvents ScrlTimer As System.Windows.Forms.Timer
    Friend WithEvents LstSearch As System.Windows.Forms.ListBox
    Friend WithEvents PnlSearch As System.Windows.Forms.Panel
    Friend WithEvents LbSearchClose As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtUpdate As System.Windows.Forms.Button
    Friend WithEvents BtHelp As System.Windows.Forms.Button
    Friend WithEvents OptCall As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OptEdit As System.Windows.Forms.RadioButton
    Friend WithEvents LbAdjust As System.Windows.Forms.Label
    Friend WithEvents BtCheckMsg As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChkAudio As System.Windows.Forms.CheckBox
    Friend WithEvents PnlPatter As System.Windows.Forms.Panel
    Friend WithEvents OptModule As System.Windows.Forms.RadioButton
    Friend WithEvents OptPatter As System.Windows.Forms.RadioButton
    Friend WithEvents BtTest As System.Windows.Forms.Button
    Friend WithEvents LstCalls As System.Windows.Forms.ListBox
    Friend WithEvents HdCall4 As System.Windows.Forms.Label
    Friend WithEvents HdCall3 As System.Windows.Forms.Label
    Friend WithEvents HdCall2 As System.Windows.Forms.Label
    Friend WithEvents HdCall1 As System.Windows.Forms.Label
    Friend WithEvents LbCall4 As System.Windows.Forms.Label
    Friend WithEvents LbCall3 As System.Windows.Forms.Label
    Friend WithEvents LbCall2 As System.Windows.Forms.Label
    Friend WithEvents LbCall1 As System.Windows.Forms.Label
    Friend WithEvents LstModules As System.Windows.Forms.ListBox
    Friend WithEvents PnlModules As System.Windows.Forms.Panel
    Friend WithEvents PnlModCalls As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LbModCallClose As System.Windows.Forms.Label
    Friend WithEvents LbCall5 As System.Windows.Forms.Label
    Friend WithEvents HdCall5 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LstActives As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LstNames As System.Windows.Forms.ListBox
    Friend WithEvents LbLng As System.Windows.Forms.Label
    Friend WithEvents LbOpen As System.Windows.Forms.PictureBox

#Region "Variables"

    Const VoiceTwoMessage = "VoiceTwoMessage"
    Const Receive = "RECEIVE"

    ''' <summary>
    ''' Each DataSet is created here, but every adapter stays Nothing until assigned, so filling or
    ''' updating through one before then throws NullReferenceException.
    ''' </summary>
    Dim DsCalls As New DataSet
    Dim DaCalls As OleDb.OleDbDataAdapter
    Dim DsPatter As New DataSet
    Dim DaPatter As OleDb.OleDbDataAdapter
    Dim DsModules As New DataSet
    Dim DaModules As OleDb.OleDbDataAdapter
    Dim DsMessage As New DataSet
    Dim DaMessage As OleDb.OleDbDataAdapter

    'commands status colors
    Dim ColGreen As Color = Color.FromArgb(192, 255, 192)
    ''' <summary>
    ''' Pale tints, with red at 255,192,192 and yellow at 255,255,224, are light enough to sit
    ''' behind dark text as status backgrounds.
    ''' </summary>
    Dim ColRed As Color = Color.FromArgb(255, 192, 192)
    Dim ColYellow As Color = Color.FromArgb(255, 255, 224)
    ''' <summary>
    ''' ColBack (99,97,132) and ColChanged (132,84,132) are much darker than the tints above, so the
    ''' two groups contrast with each other.
    ''' </summary>
    Dim ColBack As Color = Color.FromArgb(99, 97, 132)
    Dim ColChanged As Color = Color.FromArgb(132, 84, 132)
    Dim ColIndented As Color = Color.FromArgb(240, 240, 255)

    'update selection flag strings
    Dim SelChecks As String = "00000000000000"
    ''' <summary>
    ''' SelList and SelEdit hold the same 14 characters, SelChecks is 14 zeros and SelOptions is 17
    ''' long, so code reading them by character position must stay within each string's own length.
    ''' </summary>
    Dim SelList As String = "11110011001111"
    Dim SelEdit As String = "11110011001111"
    Dim SelOptions As String = "10000010000000010"

    'command currently edited
    Dim CmdChanged As Boolean
    ''' <summary>
    ''' An upper bound of 6 gives seven elements, indexes 0 through 6.
    ''' </summary>
    Dim CommandNames(6) As String
    Dim CommandCheck As Boolean
    Dim CommandID As Integer

    'various record pointers
    Dim Result As Integer
    ''' <summary>
    ''' These Integers start at 0 until assigned.
    ''' </summary>
    Dim IndxGrid As Integer
    Dim IndxC As Integer
    Dim IndxP As Integer

    'patter currently selected
    Dim PtrChanged As Boolean
    ''' <summary>
    ''' Two fields share this declaration: a Boolean and an Integer.
    ''' </summary>
    Dim ModChanged As Boolean, ModCall As Integer

    'audio settings changed
    Dim VoiceChanged As Boolean

    'message to send data & receipt flag
    Dim MsgTxt As String
    Dim MsgFlag As String
    ''' <summary>
    ''' Starts False, as do all Boolean fields here until set.
    ''' </summary>
    Dim Startup As Boolean

    'auto scroll mode
    Dim ScrlMode As Integer
    ''' <summary>
    ''' ScrlMode and StartScl default to 0 until assigned.
    ''' </summary>
    Dim StartScl As Single

    'download/upload allowed
    Dim Admin As Boolean
#End Region
#Region "message passing"
    Dim FromCallarama As Boolean
    ''' <summary>
    ''' Nothing for an IntPtr is IntPtr.Zero, the same value the Win32 calls below return when they
    ''' fail or find nothing.
    ''' </summary>
    Dim messageId As IntPtr = Nothing
    Dim hwndTarget As IntPtr = Nothing

    ''' <summary>
    ''' The same string yields the same message identifier in every process, which lets two programs
    ''' agree on a private message number; zero means registration failed.
    ''' </summary>
    Private Declare Function RegisterWindowMessage _
              Lib "user32" Alias "RegisterWindowMessageA" _
              (ByVal lpString As String) As IntPtr
    ''' <summary>
    ''' Returns the handle of a top-level window matching the class name and title; passing Nothing
    ''' for either matches any, and zero comes back when no window matches.
    ''' </summary>
    Private Declare Function FindWindow _
              Lib "user32" Alias "FindWindowA" _
              (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, _
               ByVal lpWindowName As String) As IntPtr
    ''' <summary>
    ''' Queues the message on the target window's thread and returns at once without waiting for it
    ''' to be handled; a nonzero result means it was posted.
    ''' </summary>
    Private Declare Function PostMessage _
              Lib "user32" Alias "PostMessageA" _
              (ByVal hwnd As IntPtr, ByVal wMsg As IntPtr, _
               ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, since every control field is Nothing until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
