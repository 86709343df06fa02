Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PnlHead = New System.Windows.Forms.Panel()
        Me.ChkTop = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LbAdjust = New System.Windows.Forms.Label()
        Me.LbSend = New System.Windows.Forms.Label()
        Me.LbReceive = New System.Windows.Forms.Label()
        Me.LbClose = New System.Windows.Forms.Label()
        Me.ChkDock = New System.Windows.Forms.CheckBox()
        Me.LbExit = New System.Windows.Forms.Label()
        Me.LbCommand = New System.Windows.Forms.Label()
        Me.LbListen = New System.Windows.Forms.Label()
        Me.GrpCalls = New System.Windows.Forms.GroupBox()
        Me.ChkCalls6 = New System.Windows.Forms.CheckBox()
        Me.ChkCalls5 = New System.Windows.Forms.CheckBox()
        Me.ChkCalls4 = New System.Windows.Forms.CheckBox()
        Me.ChkCalls3 = New System.Windows.Forms.CheckBox()
        Me.ChkCalls2 = New System.Windows.Forms.CheckBox()
        Me.ChkCalls1 = New System.Windows.Forms.CheckBox()
        Me.OptCalls2 = New System.Windows.Forms.RadioButton()
        Me.OptCalls0 = New System.Windows.Forms.RadioButton()
        Me.OptCalls1 = New System.Windows.Forms.RadioButton()
        Me.BtSave = New System.Windows.Forms.Button()
        Me.GrpType = New System.Windows.Forms.GroupBox()
        Me.OptType5 = New System.Windows.Forms.RadioButton()
        Me.OptType3 = New System.Windows.Forms.RadioButton()
        Me.OptType2 = New System.Windows.Forms.RadioButton()
        Me.OptType4 = New System.Windows.Forms.RadioButton()
        Me.OptType1 = New System.Windows.Forms.RadioButton()
        Me.OptType0 = New System.Windows.Forms.RadioButton()
        Me.BtRestore = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ChkEnable = New System.Windows.Forms.CheckBox()
        Me.ChkIndent = New System.Windows.Forms.CheckBox()
        Me.BtClear = New System.Windows.Forms.Button()
        Me.ChkAlias = New System.Windows.Forms.CheckBox()
        Me.BtClosePatter = New System.Windows.Forms.Button()
        Me.BtDeletePatter = New System.Windows.Forms.Button()
        Me.Txt1 = New System.Windows.Forms.TextBox()
        Me.BtSelect = New System.Windows.Forms.PictureBox()
        Me.BtScrlBottom = New System.Windows.Forms.PictureBox()
        Me.BtScrlDown = New System.Windows.Forms.PictureBox()
        Me.BtScrlUp = New System.Windows.Forms.PictureBox()
        Me.BtScrlTop = New System.Windows.Forms.PictureBox()
        Me.BtAddPatter = New System.Windows.Forms.Button()
        Me.BtSavePatter = New System.Windows.Forms.Button()
        Me.TxtSpecial = New System.Windows.Forms.TextBox()
        Me.ChkAZ = New System.Windows.Forms.CheckBox()
        Me.BtScrlStop = New System.Windows.Forms.PictureBox()
        Me.LstSearch = New System.Windows.Forms.ListBox()
        Me.LstCommands = New System.Windows.Forms.ComboBox()
        Me.BtUpdate = New System.Windows.Forms.Button()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.LstPatter = New System.Windows.Forms.ListBox()
        Me.LbSearchClose = New System.Windows.Forms.Label()
        Me.BtHelp = New System.Windows.Forms.Button()
        Me.OptEdit = New System.Windows.Forms.RadioButton()
        Me.OptCall = New System.Windows.Forms.RadioButton()
        Me.ChkAudio = New System.Windows.Forms.CheckBox()
        Me.OptPatter = New System.Windows.Forms.RadioButton()
        Me.OptModule = New System.Windows.Forms.RadioButton()
        Me.LstModules = New System.Windows.Forms.ListBox()
        Me.LstCalls = New System.Windows.Forms.ListBox()
        Me.BtTest = New System.Windows.Forms.Button()
        Me.LbModCallClose = New System.Windows.Forms.Label()
        Me.LstActives = New System.Windows.Forms.ListBox()
        Me.LbLng = New System.Windows.Forms.Label()
        Me.LstSort = New System.Windows.Forms.ListBox()
        Me.PnlCommands = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Txt0 = New System.Windows.Forms.Label()
        Me.LbTxt6 = New System.Windows.Forms.Label()
        Me.Txt6 = New System.Windows.Forms.TextBox()
        Me.LbTxt5 = New System.Windows.Forms.Label()
        Me.LbTxt4 = New System.Windows.Forms.Label()
        Me.LbTxt3 = New System.Windows.Forms.Label()
        Me.LbTxt2 = New System.Windows.Forms.Label()
        Me.LbTxt1 = New System.Windows.Forms.Label()
        Me.Txt5 = New System.Windows.Forms.TextBox()
        Me.Txt4 = New System.Windows.Forms.TextBox()
        Me.Txt3 = New System.Windows.Forms.TextBox()
        Me.Txt2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PnlSpecial = New System.Windows.Forms.Panel()
        Me.PnlModules = New System.Windows.Forms.Panel()
        Me.PnlModCalls = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LbCall1 = New System.Windows.Forms.Label()
        Me.LbCall2 = New System.Windows.Forms.Label()
        Me.LbCall3 = New System.Windows.Forms.Label()
        Me.LbCall4 = New System.Windows.Forms.Label()
        Me.HdCall4 = New System.Windows.Forms.Label()
        Me.HdCall1 = New System.Windows.Forms.Label()
        Me.HdCall3 = New System.Windows.Forms.Label()
        Me.HdCall2 = New System.Windows.Forms.Label()
        Me.HdCall5 = New System.Windows.Forms.Label()
        Me.LbCall5 = New System.Windows.Forms.Label()
        Me.PnlPatter = New System.Windows.Forms.Panel()
        Me.LbPatter = New System.Windows.Forms.Label()
        Me.PnlList = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.BtCheckMsg = New System.Windows.Forms.Button()
        Me.PnlSearch = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbType = New System.Windows.Forms.Label()
        Me.LbFlag = New System.Windows.Forms.Label()
        Me.MsgTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ScrlTimer = New System.Windows.Forms.Timer(Me.components)
        Me.LstNames = New System.Windows.Forms.ListBox()
        Me.LbOpen = New System.Windows.Forms.PictureBox()
        Me.PnlHead.SuspendLayout()
        Me.GrpCalls.SuspendLayout()
        Me.GrpType.SuspendLayout()
        CType(Me.BtSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtScrlBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtScrlDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtScrlUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtScrlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BtScrlStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlCommands.SuspendLayout()
        Me.PnlSpecial.SuspendLayout()
        Me.PnlModules.SuspendLayout()
        Me.PnlModCalls.SuspendLayout()
        Me.PnlPatter.SuspendLayout()
        Me.PnlList.SuspendLayout()
        Me.PnlSearch.SuspendLayout()
        CType(Me.LbOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlHead
        '
        Me.PnlHead.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.PnlHead.Controls.Add(Me.LbOpen)
        Me.PnlHead.Controls.Add(Me.ChkTop)
        Me.PnlHead.Controls.Add(Me.Label2)
        Me.PnlHead.Controls.Add(Me.LbAdjust)
        Me.PnlHead.Controls.Add(Me.LbSend)
        Me.PnlHead.Controls.Add(Me.LbReceive)
        Me.PnlHead.Controls.Add(Me.LbClose)
        Me.PnlHead.Controls.Add(Me.ChkDock)
        Me.PnlHead.Controls.Add(Me.LbExit)
        Me.PnlHead.Controls.Add(Me.LbCommand)
        Me.PnlHead.Controls.Add(Me.LbListen)
        Me.PnlHead.Location = New System.Drawing.Point(0, 0)
        Me.PnlHead.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PnlHead.Name = "PnlHead"
        Me.PnlHead.Size = New System.Drawing.Size(636, 28)
        Me.PnlHead.TabIndex = 5
        '
        'ChkTop
        '
        Me.ChkTop.Checked = True
        Me.ChkTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkTop.ForeColor = System.Drawing.Color.Black
        Me.ChkTop.Location = New System.Drawing.Point(280, 2)
        Me.ChkTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkTop.Name = "ChkTop"
        Me.ChkTop.Size = New System.Drawing.Size(18, 20)
        Me.ChkTop.TabIndex = 79
        Me.ChkTop.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkTop, "'Top On/Off'")
        Me.ChkTop.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = "LISTENING"
        Me.Label2.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(268, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 20)
        Me.Label2.TabIndex = 108
        Me.Label2.Text = "T"
        '
        'LbAdjust
        '
        Me.LbAdjust.AccessibleDescription = ""
        Me.LbAdjust.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LbAdjust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbAdjust.Location = New System.Drawing.Point(484, 4)
        Me.LbAdjust.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbAdjust.Name = "LbAdjust"
        Me.LbAdjust.Size = New System.Drawing.Size(52, 16)
        Me.LbAdjust.TabIndex = 94
        Me.LbAdjust.Text = "ADJUST"
        Me.LbAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.LbAdjust, "ADJUST DOCKING")
        '
        'LbSend
        '
        Me.LbSend.AccessibleDescription = ""
        Me.LbSend.BackColor = System.Drawing.Color.LightYellow
        Me.LbSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSend.Location = New System.Drawing.Point(552, 4)
        Me.LbSend.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbSend.Name = "LbSend"
        Me.LbSend.Size = New System.Drawing.Size(16, 16)
        Me.LbSend.TabIndex = 92
        Me.LbSend.Text = "S"
        Me.LbSend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.LbSend, "WAITING FOR CONNECTION TO CALLARAMA")
        '
        'LbReceive
        '
        Me.LbReceive.AccessibleDescription = ""
        Me.LbReceive.BackColor = System.Drawing.Color.LightYellow
        Me.LbReceive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbReceive.Location = New System.Drawing.Point(572, 4)
        Me.LbReceive.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbReceive.Name = "LbReceive"
        Me.LbReceive.Size = New System.Drawing.Size(16, 16)
        Me.LbReceive.TabIndex = 93
        Me.LbReceive.Text = "R"
        Me.LbReceive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.LbReceive, "WAITING TO RECEIVE FROM CALLARAMA")
        '
        'LbClose
        '
        Me.LbClose.AccessibleDescription = ""
        Me.LbClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LbClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbClose.Location = New System.Drawing.Point(320, 4)
        Me.LbClose.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbClose.Name = "LbClose"
        Me.LbClose.Size = New System.Drawing.Size(92, 16)
        Me.LbClose.TabIndex = 65
        Me.LbClose.Text = "CLOSE EDITOR"
        Me.LbClose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.LbClose, "'Close Editor'")
        '
        'ChkDock
        '
        Me.ChkDock.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.ChkDock.Checked = True
        Me.ChkDock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDock.ForeColor = System.Drawing.Color.Black
        Me.ChkDock.Location = New System.Drawing.Point(424, 2)
        Me.ChkDock.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkDock.Name = "ChkDock"
        Me.ChkDock.Size = New System.Drawing.Size(60, 20)
        Me.ChkDock.TabIndex = 91
        Me.ChkDock.Text = "DOCK"
        Me.ToolTip.SetToolTip(Me.ChkDock, "'Dock On/Off'")
        Me.ChkDock.UseVisualStyleBackColor = False
        '
        'LbExit
        '
        Me.LbExit.AccessibleDescription = ""
        Me.LbExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.LbExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbExit.Image = CType(resources.GetObject("LbExit.Image"), System.Drawing.Image)
        Me.LbExit.Location = New System.Drawing.Point(596, 0)
        Me.LbExit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbExit.Name = "LbExit"
        Me.LbExit.Size = New System.Drawing.Size(22, 24)
        Me.LbExit.TabIndex = 22
        Me.LbExit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip.SetToolTip(Me.LbExit, "CLOSE VOICE")
        '
        'LbCommand
        '
        Me.LbCommand.AccessibleDescription = ""
        Me.LbCommand.BackColor = System.Drawing.Color.White
        Me.LbCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCommand.Location = New System.Drawing.Point(20, 4)
        Me.LbCommand.Margin = New System.Windows.Forms.Padding(0)
        Me.LbCommand.Name = "LbCommand"
        Me.LbCommand.Size = New System.Drawing.Size(248, 16)
        Me.LbCommand.TabIndex = 3
        Me.LbCommand.Text = "None"
        Me.LbCommand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.LbCommand, "COMMAND RECOGNIZED")
        '
        'LbListen
        '
        Me.LbListen.AccessibleDescription = ""
        Me.LbListen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LbListen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbListen.Location = New System.Drawing.Point(4, 4)
        Me.LbListen.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbListen.Name = "LbListen"
        Me.LbListen.Size = New System.Drawing.Size(12, 16)
        Me.LbListen.TabIndex = 2
        Me.LbListen.Text = "S"
        Me.LbListen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.LbListen, "'Stop Listening'")
        '
        'GrpCalls
        '
        Me.GrpCalls.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GrpCalls.Controls.Add(Me.ChkCalls6)
        Me.GrpCalls.Controls.Add(Me.ChkCalls5)
        Me.GrpCalls.Controls.Add(Me.ChkCalls4)
        Me.GrpCalls.Controls.Add(Me.ChkCalls3)
        Me.GrpCalls.Controls.Add(Me.ChkCalls2)
        Me.GrpCalls.Controls.Add(Me.ChkCalls1)
        Me.GrpCalls.Controls.Add(Me.OptCalls2)
        Me.GrpCalls.Controls.Add(Me.OptCalls0)
        Me.GrpCalls.Controls.Add(Me.OptCalls1)
        Me.GrpCalls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCalls.ForeColor = System.Drawing.Color.Black
        Me.GrpCalls.Location = New System.Drawing.Point(10, 354)
        Me.GrpCalls.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GrpCalls.Name = "GrpCalls"
        Me.GrpCalls.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GrpCalls.Size = New System.Drawing.Size(300, 55)
        Me.GrpCalls.TabIndex = 40
        Me.GrpCalls.TabStop = False
        Me.GrpCalls.Text = "CALLS"
        '
        'ChkCalls6
        '
        Me.ChkCalls6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalls6.Location = New System.Drawing.Point(240, 28)
        Me.ChkCalls6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkCalls6.Name = "ChkCalls6"
        Me.ChkCalls6.Size = New System.Drawing.Size(60, 20)
        Me.ChkCalls6.TabIndex = 66
        Me.ChkCalls6.Text = "CUST"
        Me.ChkCalls6.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkCalls6, "'Custom On/Off'")
        Me.ChkCalls6.UseVisualStyleBackColor = True
        '
        'ChkCalls5
        '
        Me.ChkCalls5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalls5.Location = New System.Drawing.Point(178, 28)
        Me.ChkCalls5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkCalls5.Name = "ChkCalls5"
        Me.ChkCalls5.Size = New System.Drawing.Size(62, 20)
        Me.ChkCalls5.TabIndex = 65
        Me.ChkCalls5.Text = "EXTRA"
        Me.ChkCalls5.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkCalls5, "'Extra On/Off'")
        Me.ChkCalls5.UseVisualStyleBackColor = True
        '
        'ChkCalls4
        '
        Me.ChkCalls4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalls4.Location = New System.Drawing.Point(138, 28)
        Me.ChkCalls4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkCalls4.Name = "ChkCalls4"
        Me.ChkCalls4.Size = New System.Drawing.Size(46, 20)
        Me.ChkCalls4.TabIndex = 64
        Me.ChkCalls4.Text = "A2"
        Me.ChkCalls4.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkCalls4, "'A2 On/Off'")
        Me.ChkCalls4.UseVisualStyleBackColor = True
        '
        'ChkCalls3
        '
        Me.ChkCalls3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalls3.Location = New System.Drawing.Point(98, 28)
        Me.ChkCalls3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkCalls3.Name = "ChkCalls3"
        Me.ChkCalls3.Size = New System.Drawing.Size(44, 20)
        Me.ChkCalls3.TabIndex = 63
        Me.ChkCalls3.Text = "A1"
        Me.ChkCalls3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkCalls3, "'A1 On/Off'")
        Me.ChkCalls3.UseVisualStyleBackColor = True
        '
        'ChkCalls2
        '
        Me.ChkCalls2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalls2.Location = New System.Drawing.Point(42, 28)
        Me.ChkCalls2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkCalls2.Name = "ChkCalls2"
        Me.ChkCalls2.Size = New System.Drawing.Size(54, 20)
        Me.ChkCalls2.TabIndex = 62
        Me.ChkCalls2.Text = "PLUS"
        Me.ChkCalls2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkCalls2, "'Plus On/Off'")
        Me.ChkCalls2.UseVisualStyleBackColor = True
        '
        'ChkCalls1
        '
        Me.ChkCalls1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCalls1.Location = New System.Drawing.Point(2, 28)
        Me.ChkCalls1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkCalls1.Name = "ChkCalls1"
        Me.ChkCalls1.Size = New System.Drawing.Size(42, 20)
        Me.ChkCalls1.TabIndex = 61
        Me.ChkCalls1.Text = "MS"
        Me.ChkCalls1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkCalls1, "'Mainstream On/Off'")
        Me.ChkCalls1.UseVisualStyleBackColor = True
        '
        'OptCalls2
        '
        Me.OptCalls2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptCalls2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCalls2.ForeColor = System.Drawing.Color.Black
        Me.OptCalls2.Location = New System.Drawing.Point(194, 10)
        Me.OptCalls2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptCalls2.Name = "OptCalls2"
        Me.OptCalls2.Size = New System.Drawing.Size(86, 20)
        Me.OptCalls2.TabIndex = 44
        Me.OptCalls2.Text = "SELECTED"
        Me.ToolTip.SetToolTip(Me.OptCalls2, "'Selected Calls'")
        Me.OptCalls2.UseVisualStyleBackColor = True
        '
        'OptCalls0
        '
        Me.OptCalls0.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptCalls0.Checked = True
        Me.OptCalls0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCalls0.ForeColor = System.Drawing.Color.Black
        Me.OptCalls0.Location = New System.Drawing.Point(42, 10)
        Me.OptCalls0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptCalls0.Name = "OptCalls0"
        Me.OptCalls0.Size = New System.Drawing.Size(48, 20)
        Me.OptCalls0.TabIndex = 43
        Me.OptCalls0.TabStop = True
        Me.OptCalls0.Text = "ALL"
        Me.ToolTip.SetToolTip(Me.OptCalls0, "'All Calls'")
        Me.OptCalls0.UseVisualStyleBackColor = True
        '
        'OptCalls1
        '
        Me.OptCalls1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptCalls1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCalls1.ForeColor = System.Drawing.Color.Black
        Me.OptCalls1.Location = New System.Drawing.Point(96, 10)
        Me.OptCalls1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptCalls1.Name = "OptCalls1"
        Me.OptCalls1.Size = New System.Drawing.Size(96, 20)
        Me.OptCalls1.TabIndex = 36
        Me.OptCalls1.Text = "CALLARAMA"
        Me.ToolTip.SetToolTip(Me.OptCalls1, "'Callarama Calls'")
        Me.OptCalls1.UseVisualStyleBackColor = True
        '
        'BtSave
        '
        Me.BtSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSave.Location = New System.Drawing.Point(166, 260)
        Me.BtSave.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtSave.Name = "BtSave"
        Me.BtSave.Size = New System.Drawing.Size(52, 24)
        Me.BtSave.TabIndex = 44
        Me.BtSave.Text = "Save"
        Me.ToolTip.SetToolTip(Me.BtSave, "'Save'")
        Me.BtSave.UseVisualStyleBackColor = False
        '
        'GrpType
        '
        Me.GrpType.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GrpType.Controls.Add(Me.OptType5)
        Me.GrpType.Controls.Add(Me.OptType3)
        Me.GrpType.Controls.Add(Me.OptType2)
        Me.GrpType.Controls.Add(Me.OptType4)
        Me.GrpType.Controls.Add(Me.OptType1)
        Me.GrpType.Controls.Add(Me.OptType0)
        Me.GrpType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpType.ForeColor = System.Drawing.Color.Black
        Me.GrpType.Location = New System.Drawing.Point(10, 292)
        Me.GrpType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GrpType.Name = "GrpType"
        Me.GrpType.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GrpType.Size = New System.Drawing.Size(300, 52)
        Me.GrpType.TabIndex = 59
        Me.GrpType.TabStop = False
        Me.GrpType.Text = "LIST"
        '
        'OptType5
        '
        Me.OptType5.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptType5.ForeColor = System.Drawing.Color.Black
        Me.OptType5.Location = New System.Drawing.Point(168, 28)
        Me.OptType5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptType5.Name = "OptType5"
        Me.OptType5.Size = New System.Drawing.Size(122, 20)
        Me.OptType5.TabIndex = 46
        Me.OptType5.Text = "VOICE BUTTONS"
        Me.ToolTip.SetToolTip(Me.OptType5, "'List Voice Buttons'")
        Me.OptType5.UseVisualStyleBackColor = True
        '
        'OptType3
        '
        Me.OptType3.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptType3.ForeColor = System.Drawing.Color.Black
        Me.OptType3.Location = New System.Drawing.Point(14, 28)
        Me.OptType3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptType3.Name = "OptType3"
        Me.OptType3.Size = New System.Drawing.Size(146, 20)
        Me.OptType3.TabIndex = 45
        Me.OptType3.Text = "CALLARAMA BUTTONS"
        Me.ToolTip.SetToolTip(Me.OptType3, "'List Callarama Buttons'")
        Me.OptType3.UseVisualStyleBackColor = True
        '
        'OptType2
        '
        Me.OptType2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptType2.ForeColor = System.Drawing.Color.Black
        Me.OptType2.Location = New System.Drawing.Point(144, 10)
        Me.OptType2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptType2.Name = "OptType2"
        Me.OptType2.Size = New System.Drawing.Size(72, 20)
        Me.OptType2.TabIndex = 44
        Me.OptType2.Text = "ACTIVES"
        Me.ToolTip.SetToolTip(Me.OptType2, "'List Actives'")
        Me.OptType2.UseVisualStyleBackColor = True
        '
        'OptType4
        '
        Me.OptType4.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptType4.ForeColor = System.Drawing.Color.Black
        Me.OptType4.Location = New System.Drawing.Point(222, 10)
        Me.OptType4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptType4.Name = "OptType4"
        Me.OptType4.Size = New System.Drawing.Size(72, 20)
        Me.OptType4.TabIndex = 43
        Me.OptType4.Text = "SPECIAL"
        Me.ToolTip.SetToolTip(Me.OptType4, "'List Special'")
        Me.OptType4.UseVisualStyleBackColor = True
        '
        'OptType1
        '
        Me.OptType1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptType1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptType1.ForeColor = System.Drawing.Color.Black
        Me.OptType1.Location = New System.Drawing.Point(82, 10)
        Me.OptType1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptType1.Name = "OptType1"
        Me.OptType1.Size = New System.Drawing.Size(58, 20)
        Me.OptType1.TabIndex = 41
        Me.OptType1.Text = "CALLS"
        Me.ToolTip.SetToolTip(Me.OptType1, "'List Calls'")
        Me.OptType1.UseVisualStyleBackColor = True
        '
        'OptType0
        '
        Me.OptType0.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptType0.Checked = True
        Me.OptType0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptType0.ForeColor = System.Drawing.Color.Black
        Me.OptType0.Location = New System.Drawing.Point(30, 10)
        Me.OptType0.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptType0.Name = "OptType0"
        Me.OptType0.Size = New System.Drawing.Size(46, 20)
        Me.OptType0.TabIndex = 21
        Me.OptType0.TabStop = True
        Me.OptType0.Text = "ALL"
        Me.ToolTip.SetToolTip(Me.OptType0, "'List All'")
        Me.OptType0.UseVisualStyleBackColor = True
        '
        'BtRestore
        '
        Me.BtRestore.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtRestore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtRestore.Location = New System.Drawing.Point(106, 260)
        Me.BtRestore.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtRestore.Name = "BtRestore"
        Me.BtRestore.Size = New System.Drawing.Size(52, 24)
        Me.BtRestore.TabIndex = 62
        Me.BtRestore.Text = "Reset"
        Me.ToolTip.SetToolTip(Me.BtRestore, "'Reset'")
        Me.BtRestore.UseVisualStyleBackColor = False
        '
        'ChkEnable
        '
        Me.ChkEnable.Checked = True
        Me.ChkEnable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkEnable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkEnable.Location = New System.Drawing.Point(6, 26)
        Me.ChkEnable.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkEnable.Name = "ChkEnable"
        Me.ChkEnable.Size = New System.Drawing.Size(20, 20)
        Me.ChkEnable.TabIndex = 60
        Me.ToolTip.SetToolTip(Me.ChkEnable, "'Default On/Off'")
        Me.ChkEnable.UseVisualStyleBackColor = True
        '
        'ChkIndent
        '
        Me.ChkIndent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkIndent.ForeColor = System.Drawing.Color.White
        Me.ChkIndent.Location = New System.Drawing.Point(252, 10)
        Me.ChkIndent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkIndent.Name = "ChkIndent"
        Me.ChkIndent.Size = New System.Drawing.Size(78, 20)
        Me.ChkIndent.TabIndex = 92
        Me.ChkIndent.Text = "INDENT"
        Me.ChkIndent.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkIndent, "'Indent On/Off'")
        Me.ChkIndent.UseVisualStyleBackColor = True
        '
        'BtClear
        '
        Me.BtClear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtClear.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtClear.Location = New System.Drawing.Point(12, 32)
        Me.BtClear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtClear.Name = "BtClear"
        Me.BtClear.Size = New System.Drawing.Size(20, 20)
        Me.BtClear.TabIndex = 93
        Me.BtClear.Text = "X"
        Me.BtClear.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip.SetToolTip(Me.BtClear, "'Clear Search'")
        Me.BtClear.UseVisualStyleBackColor = False
        '
        'ChkAlias
        '
        Me.ChkAlias.Checked = True
        Me.ChkAlias.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAlias.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAlias.ForeColor = System.Drawing.Color.White
        Me.ChkAlias.Location = New System.Drawing.Point(186, 10)
        Me.ChkAlias.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkAlias.Name = "ChkAlias"
        Me.ChkAlias.Size = New System.Drawing.Size(60, 20)
        Me.ChkAlias.TabIndex = 89
        Me.ChkAlias.Text = "ALIAS"
        Me.ChkAlias.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkAlias, "'Alias On/Off'")
        Me.ChkAlias.UseVisualStyleBackColor = True
        '
        'BtClosePatter
        '
        Me.BtClosePatter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtClosePatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtClosePatter.Location = New System.Drawing.Point(488, 336)
        Me.BtClosePatter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtClosePatter.Name = "BtClosePatter"
        Me.BtClosePatter.Size = New System.Drawing.Size(82, 20)
        Me.BtClosePatter.TabIndex = 92
        Me.BtClosePatter.Text = "Close Special"
        Me.ToolTip.SetToolTip(Me.BtClosePatter, "'Close Special'")
        Me.BtClosePatter.UseVisualStyleBackColor = False
        '
        'BtDeletePatter
        '
        Me.BtDeletePatter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtDeletePatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDeletePatter.Location = New System.Drawing.Point(360, 336)
        Me.BtDeletePatter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtDeletePatter.Name = "BtDeletePatter"
        Me.BtDeletePatter.Size = New System.Drawing.Size(58, 20)
        Me.BtDeletePatter.TabIndex = 94
        Me.BtDeletePatter.Text = "Delete"
        Me.ToolTip.SetToolTip(Me.BtDeletePatter, "'Delete'")
        Me.BtDeletePatter.UseVisualStyleBackColor = False
        '
        'Txt1
        '
        Me.Txt1.BackColor = System.Drawing.Color.White
        Me.Txt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt1.Location = New System.Drawing.Point(28, 68)
        Me.Txt1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt1.MaxLength = 50
        Me.Txt1.Name = "Txt1"
        Me.Txt1.Size = New System.Drawing.Size(260, 20)
        Me.Txt1.TabIndex = 61
        Me.ToolTip.SetToolTip(Me.Txt1, "EDIT ALIAS")
        '
        'BtSelect
        '
        Me.BtSelect.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BtSelect.Image = CType(resources.GetObject("BtSelect.Image"), System.Drawing.Image)
        Me.BtSelect.InitialImage = Nothing
        Me.BtSelect.Location = New System.Drawing.Point(12, 60)
        Me.BtSelect.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtSelect.Name = "BtSelect"
        Me.BtSelect.Size = New System.Drawing.Size(20, 20)
        Me.BtSelect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtSelect.TabIndex = 88
        Me.BtSelect.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtSelect, "'Select Command'")
        '
        'BtScrlBottom
        '
        Me.BtScrlBottom.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtScrlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BtScrlBottom.Image = CType(resources.GetObject("BtScrlBottom.Image"), System.Drawing.Image)
        Me.BtScrlBottom.InitialImage = Nothing
        Me.BtScrlBottom.Location = New System.Drawing.Point(12, 196)
        Me.BtScrlBottom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtScrlBottom.Name = "BtScrlBottom"
        Me.BtScrlBottom.Size = New System.Drawing.Size(20, 20)
        Me.BtScrlBottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtScrlBottom.TabIndex = 89
        Me.BtScrlBottom.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtScrlBottom, "'Scroll To Bottom'")
        '
        'BtScrlDown
        '
        Me.BtScrlDown.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtScrlDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BtScrlDown.Image = CType(resources.GetObject("BtScrlDown.Image"), System.Drawing.Image)
        Me.BtScrlDown.InitialImage = Nothing
        Me.BtScrlDown.Location = New System.Drawing.Point(12, 172)
        Me.BtScrlDown.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtScrlDown.Name = "BtScrlDown"
        Me.BtScrlDown.Size = New System.Drawing.Size(20, 20)
        Me.BtScrlDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtScrlDown.TabIndex = 90
        Me.BtScrlDown.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtScrlDown, "'Scroll (One) Down'")
        '
        'BtScrlUp
        '
        Me.BtScrlUp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtScrlUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BtScrlUp.Image = CType(resources.GetObject("BtScrlUp.Image"), System.Drawing.Image)
        Me.BtScrlUp.InitialImage = Nothing
        Me.BtScrlUp.Location = New System.Drawing.Point(12, 124)
        Me.BtScrlUp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtScrlUp.Name = "BtScrlUp"
        Me.BtScrlUp.Size = New System.Drawing.Size(20, 20)
        Me.BtScrlUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtScrlUp.TabIndex = 91
        Me.BtScrlUp.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtScrlUp, "'Scroll (One) Up'")
        '
        'BtScrlTop
        '
        Me.BtScrlTop.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtScrlTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BtScrlTop.Image = CType(resources.GetObject("BtScrlTop.Image"), System.Drawing.Image)
        Me.BtScrlTop.InitialImage = Nothing
        Me.BtScrlTop.Location = New System.Drawing.Point(12, 100)
        Me.BtScrlTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtScrlTop.Name = "BtScrlTop"
        Me.BtScrlTop.Size = New System.Drawing.Size(20, 20)
        Me.BtScrlTop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtScrlTop.TabIndex = 92
        Me.BtScrlTop.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtScrlTop, "'Scroll To Top'")
        '
        'BtAddPatter
        '
        Me.BtAddPatter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtAddPatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtAddPatter.Location = New System.Drawing.Point(286, 336)
        Me.BtAddPatter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtAddPatter.Name = "BtAddPatter"
        Me.BtAddPatter.Size = New System.Drawing.Size(58, 20)
        Me.BtAddPatter.TabIndex = 93
        Me.BtAddPatter.Text = "Add"
        Me.ToolTip.SetToolTip(Me.BtAddPatter, "'Add'")
        Me.BtAddPatter.UseVisualStyleBackColor = False
        '
        'BtSavePatter
        '
        Me.BtSavePatter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtSavePatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSavePatter.Location = New System.Drawing.Point(212, 336)
        Me.BtSavePatter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtSavePatter.Name = "BtSavePatter"
        Me.BtSavePatter.Size = New System.Drawing.Size(58, 20)
        Me.BtSavePatter.TabIndex = 96
        Me.BtSavePatter.Text = "Save"
        Me.ToolTip.SetToolTip(Me.BtSavePatter, "'Save'")
        Me.BtSavePatter.UseVisualStyleBackColor = False
        '
        'TxtSpecial
        '
        Me.TxtSpecial.BackColor = System.Drawing.Color.White
        Me.TxtSpecial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSpecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSpecial.Location = New System.Drawing.Point(16, 309)
        Me.TxtSpecial.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxtSpecial.MaxLength = 100
        Me.TxtSpecial.Name = "TxtSpecial"
        Me.TxtSpecial.Size = New System.Drawing.Size(588, 20)
        Me.TxtSpecial.TabIndex = 100
        Me.ToolTip.SetToolTip(Me.TxtSpecial, "EDIT PATTER")
        '
        'ChkAZ
        '
        Me.ChkAZ.Checked = True
        Me.ChkAZ.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAZ.ForeColor = System.Drawing.Color.White
        Me.ChkAZ.Location = New System.Drawing.Point(114, 334)
        Me.ChkAZ.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkAZ.Name = "ChkAZ"
        Me.ChkAZ.Size = New System.Drawing.Size(50, 20)
        Me.ChkAZ.TabIndex = 104
        Me.ChkAZ.Text = "A-Z"
        Me.ChkAZ.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkAZ, "'A To Z On/Off'")
        Me.ChkAZ.UseVisualStyleBackColor = True
        '
        'BtScrlStop
        '
        Me.BtScrlStop.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtScrlStop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BtScrlStop.Image = CType(resources.GetObject("BtScrlStop.Image"), System.Drawing.Image)
        Me.BtScrlStop.InitialImage = Nothing
        Me.BtScrlStop.Location = New System.Drawing.Point(12, 148)
        Me.BtScrlStop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtScrlStop.Name = "BtScrlStop"
        Me.BtScrlStop.Size = New System.Drawing.Size(20, 20)
        Me.BtScrlStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BtScrlStop.TabIndex = 97
        Me.BtScrlStop.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtScrlStop, "'Stop Scrolling'")
        '
        'LstSearch
        '
        Me.LstSearch.BackColor = System.Drawing.Color.LavenderBlush
        Me.LstSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSearch.FormattingEnabled = True
        Me.LstSearch.Location = New System.Drawing.Point(4, 20)
        Me.LstSearch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstSearch.MaximumSize = New System.Drawing.Size(192, 236)
        Me.LstSearch.Name = "LstSearch"
        Me.LstSearch.Size = New System.Drawing.Size(180, 158)
        Me.LstSearch.TabIndex = 106
        Me.ToolTip.SetToolTip(Me.LstSearch, "CLICK TO EDIT COMMAND")
        '
        'LstCommands
        '
        Me.LstCommands.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.LstCommands.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.LstCommands.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LstCommands.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.LstCommands.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LstCommands.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCommands.Location = New System.Drawing.Point(36, 32)
        Me.LstCommands.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstCommands.MaxDropDownItems = 1
        Me.LstCommands.Name = "LstCommands"
        Me.LstCommands.Size = New System.Drawing.Size(280, 340)
        Me.LstCommands.TabIndex = 88
        Me.ToolTip.SetToolTip(Me.LstCommands, "CLICK TO EDIT COMMAND")
        '
        'BtUpdate
        '
        Me.BtUpdate.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtUpdate.Enabled = False
        Me.BtUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtUpdate.Location = New System.Drawing.Point(230, 260)
        Me.BtUpdate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtUpdate.Name = "BtUpdate"
        Me.BtUpdate.Size = New System.Drawing.Size(80, 24)
        Me.BtUpdate.TabIndex = 104
        Me.BtUpdate.Text = "Update Voice"
        Me.ToolTip.SetToolTip(Me.BtUpdate, "'Update Voice'")
        Me.BtUpdate.UseVisualStyleBackColor = False
        '
        'TxtSearch
        '
        Me.TxtSearch.BackColor = System.Drawing.Color.White
        Me.TxtSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtSearch.Location = New System.Drawing.Point(36, 32)
        Me.TxtSearch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TxtSearch.MaxLength = 50
        Me.TxtSearch.Name = "TxtSearch"
        Me.TxtSearch.Size = New System.Drawing.Size(278, 20)
        Me.TxtSearch.TabIndex = 95
        Me.ToolTip.SetToolTip(Me.TxtSearch, "SEARCH")
        '
        'LstPatter
        '
        Me.LstPatter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstPatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstPatter.FormattingEnabled = True
        Me.LstPatter.Location = New System.Drawing.Point(12, 6)
        Me.LstPatter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstPatter.Name = "LstPatter"
        Me.LstPatter.Size = New System.Drawing.Size(588, 236)
        Me.LstPatter.Sorted = True
        Me.LstPatter.TabIndex = 99
        Me.ToolTip.SetToolTip(Me.LstPatter, "CLICK TO EDIT PATTER")
        '
        'LbSearchClose
        '
        Me.LbSearchClose.AccessibleDescription = ""
        Me.LbSearchClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LbSearchClose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbSearchClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbSearchClose.ForeColor = System.Drawing.Color.White
        Me.LbSearchClose.Location = New System.Drawing.Point(168, 4)
        Me.LbSearchClose.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbSearchClose.Name = "LbSearchClose"
        Me.LbSearchClose.Size = New System.Drawing.Size(16, 15)
        Me.LbSearchClose.TabIndex = 107
        Me.LbSearchClose.Text = "X"
        Me.ToolTip.SetToolTip(Me.LbSearchClose, "CLOSE SEARCH")
        '
        'BtHelp
        '
        Me.BtHelp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtHelp.Location = New System.Drawing.Point(12, 260)
        Me.BtHelp.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtHelp.Name = "BtHelp"
        Me.BtHelp.Size = New System.Drawing.Size(42, 24)
        Me.BtHelp.TabIndex = 105
        Me.BtHelp.Text = "Help"
        Me.BtHelp.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip.SetToolTip(Me.BtHelp, "SHOW HELP")
        Me.BtHelp.UseVisualStyleBackColor = False
        '
        'OptEdit
        '
        Me.OptEdit.BackColor = System.Drawing.Color.Transparent
        Me.OptEdit.Checked = True
        Me.OptEdit.ForeColor = System.Drawing.Color.White
        Me.OptEdit.Location = New System.Drawing.Point(80, 4)
        Me.OptEdit.Name = "OptEdit"
        Me.OptEdit.Size = New System.Drawing.Size(84, 16)
        Me.OptEdit.TabIndex = 106
        Me.OptEdit.TabStop = True
        Me.OptEdit.Text = "TO EDITOR"
        Me.ToolTip.SetToolTip(Me.OptEdit, "SEND COMMANDS TO EDITOR")
        Me.OptEdit.UseVisualStyleBackColor = False
        '
        'OptCall
        '
        Me.OptCall.BackColor = System.Drawing.Color.Transparent
        Me.OptCall.ForeColor = System.Drawing.Color.White
        Me.OptCall.Location = New System.Drawing.Point(180, 4)
        Me.OptCall.Name = "OptCall"
        Me.OptCall.Size = New System.Drawing.Size(116, 16)
        Me.OptCall.TabIndex = 108
        Me.OptCall.Text = "TO CALLARAMA"
        Me.ToolTip.SetToolTip(Me.OptCall, "SEND COMMANDS TO CALLARAMA")
        Me.OptCall.UseVisualStyleBackColor = False
        '
        'ChkAudio
        '
        Me.ChkAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAudio.ForeColor = System.Drawing.Color.White
        Me.ChkAudio.Location = New System.Drawing.Point(256, 370)
        Me.ChkAudio.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ChkAudio.Name = "ChkAudio"
        Me.ChkAudio.Size = New System.Drawing.Size(60, 20)
        Me.ChkAudio.TabIndex = 107
        Me.ChkAudio.Text = "AUDIO"
        Me.ChkAudio.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolTip.SetToolTip(Me.ChkAudio, "ACTIVATE AUDIO FEEDBACK")
        Me.ChkAudio.UseVisualStyleBackColor = True
        '
        'OptPatter
        '
        Me.OptPatter.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptPatter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OptPatter.Checked = True
        Me.OptPatter.ForeColor = System.Drawing.Color.Black
        Me.OptPatter.Location = New System.Drawing.Point(16, 8)
        Me.OptPatter.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptPatter.Name = "OptPatter"
        Me.OptPatter.Size = New System.Drawing.Size(100, 20)
        Me.OptPatter.TabIndex = 105
        Me.OptPatter.TabStop = True
        Me.OptPatter.Text = "EDIT PATTER"
        Me.ToolTip.SetToolTip(Me.OptPatter, "'Edit Patter'")
        Me.OptPatter.UseVisualStyleBackColor = False
        '
        'OptModule
        '
        Me.OptModule.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.OptModule.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.OptModule.ForeColor = System.Drawing.Color.Black
        Me.OptModule.Location = New System.Drawing.Point(128, 8)
        Me.OptModule.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.OptModule.Name = "OptModule"
        Me.OptModule.Size = New System.Drawing.Size(110, 20)
        Me.OptModule.TabIndex = 106
        Me.OptModule.Text = "EDIT MODULES"
        Me.ToolTip.SetToolTip(Me.OptModule, "'Edit Modules'")
        Me.OptModule.UseVisualStyleBackColor = False
        '
        'LstModules
        '
        Me.LstModules.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstModules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstModules.FormattingEnabled = True
        Me.LstModules.Location = New System.Drawing.Point(11, 11)
        Me.LstModules.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstModules.Name = "LstModules"
        Me.LstModules.Size = New System.Drawing.Size(588, 119)
        Me.LstModules.Sorted = True
        Me.LstModules.TabIndex = 108
        Me.ToolTip.SetToolTip(Me.LstModules, "CLICK TO EDIT MODULE")
        '
        'LstCalls
        '
        Me.LstCalls.BackColor = System.Drawing.Color.Thistle
        Me.LstCalls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstCalls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCalls.FormattingEnabled = True
        Me.LstCalls.Location = New System.Drawing.Point(258, 22)
        Me.LstCalls.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstCalls.Name = "LstCalls"
        Me.LstCalls.Size = New System.Drawing.Size(240, 210)
        Me.LstCalls.Sorted = True
        Me.LstCalls.TabIndex = 110
        Me.ToolTip.SetToolTip(Me.LstCalls, "DBL.CLICK TO SELECT CALL")
        '
        'BtTest
        '
        Me.BtTest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtTest.Location = New System.Drawing.Point(26, 336)
        Me.BtTest.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtTest.Name = "BtTest"
        Me.BtTest.Size = New System.Drawing.Size(58, 20)
        Me.BtTest.TabIndex = 122
        Me.BtTest.Text = "Test"
        Me.ToolTip.SetToolTip(Me.BtTest, "CLICK TO TEST MODULE")
        Me.BtTest.UseVisualStyleBackColor = False
        Me.BtTest.Visible = False
        '
        'LbModCallClose
        '
        Me.LbModCallClose.AccessibleDescription = ""
        Me.LbModCallClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(135, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.LbModCallClose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbModCallClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbModCallClose.ForeColor = System.Drawing.Color.White
        Me.LbModCallClose.Location = New System.Drawing.Point(482, 4)
        Me.LbModCallClose.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbModCallClose.Name = "LbModCallClose"
        Me.LbModCallClose.Size = New System.Drawing.Size(16, 15)
        Me.LbModCallClose.TabIndex = 111
        Me.LbModCallClose.Text = "X"
        Me.ToolTip.SetToolTip(Me.LbModCallClose, "CLOSE LIST")
        '
        'LstActives
        '
        Me.LstActives.BackColor = System.Drawing.Color.Thistle
        Me.LstActives.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LstActives.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstActives.FormattingEnabled = True
        Me.LstActives.Location = New System.Drawing.Point(10, 22)
        Me.LstActives.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstActives.Name = "LstActives"
        Me.LstActives.Size = New System.Drawing.Size(240, 210)
        Me.LstActives.Sorted = True
        Me.LstActives.TabIndex = 113
        Me.ToolTip.SetToolTip(Me.LstActives, "DBL.CLICK TO SELECT CALL")
        '
        'LbLng
        '
        Me.LbLng.AccessibleDescription = ""
        Me.LbLng.BackColor = System.Drawing.Color.Transparent
        Me.LbLng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbLng.ForeColor = System.Drawing.Color.White
        Me.LbLng.Location = New System.Drawing.Point(92, 371)
        Me.LbLng.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbLng.Name = "LbLng"
        Me.LbLng.Size = New System.Drawing.Size(56, 16)
        Me.LbLng.TabIndex = 114
        Me.LbLng.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip.SetToolTip(Me.LbLng, "RECOGNITION LANGUAGE")
        '
        'LstSort
        '
        Me.LstSort.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LstSort.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LstSort.DisplayMember = "ID"
        Me.LstSort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSort.FormattingEnabled = True
        Me.LstSort.Location = New System.Drawing.Point(664, 57)
        Me.LstSort.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstSort.Name = "LstSort"
        Me.LstSort.Size = New System.Drawing.Size(240, 65)
        Me.LstSort.Sorted = True
        Me.LstSort.TabIndex = 65
        Me.LstSort.ValueMember = "ID"
        Me.LstSort.Visible = False
        '
        'PnlCommands
        '
        Me.PnlCommands.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.PnlCommands.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlCommands.Controls.Add(Me.OptCall)
        Me.PnlCommands.Controls.Add(Me.Label1)
        Me.PnlCommands.Controls.Add(Me.OptEdit)
        Me.PnlCommands.Controls.Add(Me.Txt0)
        Me.PnlCommands.Controls.Add(Me.LbTxt6)
        Me.PnlCommands.Controls.Add(Me.Txt6)
        Me.PnlCommands.Controls.Add(Me.LbTxt5)
        Me.PnlCommands.Controls.Add(Me.LbTxt4)
        Me.PnlCommands.Controls.Add(Me.LbTxt3)
        Me.PnlCommands.Controls.Add(Me.LbTxt2)
        Me.PnlCommands.Controls.Add(Me.LbTxt1)
        Me.PnlCommands.Controls.Add(Me.Txt5)
        Me.PnlCommands.Controls.Add(Me.Txt4)
        Me.PnlCommands.Controls.Add(Me.Txt3)
        Me.PnlCommands.Controls.Add(Me.Txt2)
        Me.PnlCommands.Controls.Add(Me.Txt1)
        Me.PnlCommands.Controls.Add(Me.Label3)
        Me.PnlCommands.Controls.Add(Me.ChkEnable)
        Me.PnlCommands.Location = New System.Drawing.Point(10, 36)
        Me.PnlCommands.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PnlCommands.Name = "PnlCommands"
        Me.PnlCommands.Size = New System.Drawing.Size(300, 216)
        Me.PnlCommands.TabIndex = 67
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = "LISTENING"
        Me.Label1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 20)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Voice 2"
        '
        'Txt0
        '
        Me.Txt0.AccessibleDescription = ""
        Me.Txt0.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Txt0.BackColor = System.Drawing.Color.Gainsboro
        Me.Txt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt0.ForeColor = System.Drawing.Color.Black
        Me.Txt0.Location = New System.Drawing.Point(28, 28)
        Me.Txt0.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Txt0.Name = "Txt0"
        Me.Txt0.Size = New System.Drawing.Size(260, 20)
        Me.Txt0.TabIndex = 75
        '
        'LbTxt6
        '
        Me.LbTxt6.AccessibleDescription = ""
        Me.LbTxt6.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbTxt6.BackColor = System.Drawing.Color.LightGray
        Me.LbTxt6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTxt6.Location = New System.Drawing.Point(8, 188)
        Me.LbTxt6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbTxt6.Name = "LbTxt6"
        Me.LbTxt6.Size = New System.Drawing.Size(12, 16)
        Me.LbTxt6.TabIndex = 72
        Me.LbTxt6.Text = "6"
        Me.LbTxt6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt6
        '
        Me.Txt6.BackColor = System.Drawing.Color.White
        Me.Txt6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt6.Location = New System.Drawing.Point(28, 188)
        Me.Txt6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt6.MaxLength = 50
        Me.Txt6.Name = "Txt6"
        Me.Txt6.Size = New System.Drawing.Size(260, 20)
        Me.Txt6.TabIndex = 71
        '
        'LbTxt5
        '
        Me.LbTxt5.AccessibleDescription = ""
        Me.LbTxt5.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbTxt5.BackColor = System.Drawing.Color.LightGray
        Me.LbTxt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTxt5.Location = New System.Drawing.Point(8, 164)
        Me.LbTxt5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbTxt5.Name = "LbTxt5"
        Me.LbTxt5.Size = New System.Drawing.Size(12, 16)
        Me.LbTxt5.TabIndex = 70
        Me.LbTxt5.Text = "5"
        Me.LbTxt5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTxt4
        '
        Me.LbTxt4.AccessibleDescription = ""
        Me.LbTxt4.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbTxt4.BackColor = System.Drawing.Color.LightGray
        Me.LbTxt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTxt4.Location = New System.Drawing.Point(8, 140)
        Me.LbTxt4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbTxt4.Name = "LbTxt4"
        Me.LbTxt4.Size = New System.Drawing.Size(12, 16)
        Me.LbTxt4.TabIndex = 69
        Me.LbTxt4.Text = "4"
        Me.LbTxt4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTxt3
        '
        Me.LbTxt3.AccessibleDescription = ""
        Me.LbTxt3.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbTxt3.BackColor = System.Drawing.Color.LightGray
        Me.LbTxt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTxt3.Location = New System.Drawing.Point(8, 116)
        Me.LbTxt3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbTxt3.Name = "LbTxt3"
        Me.LbTxt3.Size = New System.Drawing.Size(12, 16)
        Me.LbTxt3.TabIndex = 68
        Me.LbTxt3.Text = "3"
        Me.LbTxt3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTxt2
        '
        Me.LbTxt2.AccessibleDescription = ""
        Me.LbTxt2.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbTxt2.BackColor = System.Drawing.Color.LightGray
        Me.LbTxt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTxt2.Location = New System.Drawing.Point(8, 92)
        Me.LbTxt2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbTxt2.Name = "LbTxt2"
        Me.LbTxt2.Size = New System.Drawing.Size(12, 16)
        Me.LbTxt2.TabIndex = 67
        Me.LbTxt2.Text = "2"
        Me.LbTxt2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LbTxt1
        '
        Me.LbTxt1.AccessibleDescription = ""
        Me.LbTxt1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbTxt1.BackColor = System.Drawing.Color.LightGray
        Me.LbTxt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbTxt1.Location = New System.Drawing.Point(8, 68)
        Me.LbTxt1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbTxt1.Name = "LbTxt1"
        Me.LbTxt1.Size = New System.Drawing.Size(12, 16)
        Me.LbTxt1.TabIndex = 66
        Me.LbTxt1.Text = "1"
        Me.LbTxt1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Txt5
        '
        Me.Txt5.BackColor = System.Drawing.Color.White
        Me.Txt5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt5.Location = New System.Drawing.Point(28, 164)
        Me.Txt5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt5.MaxLength = 50
        Me.Txt5.Name = "Txt5"
        Me.Txt5.Size = New System.Drawing.Size(260, 20)
        Me.Txt5.TabIndex = 65
        '
        'Txt4
        '
        Me.Txt4.BackColor = System.Drawing.Color.White
        Me.Txt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt4.Location = New System.Drawing.Point(28, 140)
        Me.Txt4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt4.MaxLength = 50
        Me.Txt4.Name = "Txt4"
        Me.Txt4.Size = New System.Drawing.Size(260, 20)
        Me.Txt4.TabIndex = 64
        '
        'Txt3
        '
        Me.Txt3.BackColor = System.Drawing.Color.White
        Me.Txt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt3.Location = New System.Drawing.Point(28, 116)
        Me.Txt3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt3.MaxLength = 50
        Me.Txt3.Name = "Txt3"
        Me.Txt3.Size = New System.Drawing.Size(260, 20)
        Me.Txt3.TabIndex = 63
        '
        'Txt2
        '
        Me.Txt2.BackColor = System.Drawing.Color.White
        Me.Txt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt2.Location = New System.Drawing.Point(28, 92)
        Me.Txt2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Txt2.MaxLength = 50
        Me.Txt2.Name = "Txt2"
        Me.Txt2.Size = New System.Drawing.Size(260, 20)
        Me.Txt2.TabIndex = 62
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = "LISTENING"
        Me.Label3.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(26, 49)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "ALIAS"
        '
        'PnlSpecial
        '
        Me.PnlSpecial.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.PnlSpecial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSpecial.Controls.Add(Me.PnlModules)
        Me.PnlSpecial.Controls.Add(Me.PnlPatter)
        Me.PnlSpecial.Controls.Add(Me.OptModule)
        Me.PnlSpecial.Controls.Add(Me.BtTest)
        Me.PnlSpecial.Controls.Add(Me.OptPatter)
        Me.PnlSpecial.Controls.Add(Me.ChkAZ)
        Me.PnlSpecial.Controls.Add(Me.TxtSpecial)
        Me.PnlSpecial.Controls.Add(Me.BtSavePatter)
        Me.PnlSpecial.Controls.Add(Me.BtDeletePatter)
        Me.PnlSpecial.Controls.Add(Me.BtAddPatter)
        Me.PnlSpecial.Controls.Add(Me.BtClosePatter)
        Me.PnlSpecial.Location = New System.Drawing.Point(10, 418)
        Me.PnlSpecial.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PnlSpecial.Name = "PnlSpecial"
        Me.PnlSpecial.Size = New System.Drawing.Size(628, 551)
        Me.PnlSpecial.TabIndex = 75
        Me.PnlSpecial.Visible = False
        '
        'PnlModules
        '
        Me.PnlModules.Controls.Add(Me.PnlModCalls)
        Me.PnlModules.Controls.Add(Me.Label5)
        Me.PnlModules.Controls.Add(Me.LstModules)
        Me.PnlModules.Controls.Add(Me.LbCall1)
        Me.PnlModules.Controls.Add(Me.LbCall2)
        Me.PnlModules.Controls.Add(Me.LbCall3)
        Me.PnlModules.Controls.Add(Me.LbCall4)
        Me.PnlModules.Controls.Add(Me.HdCall4)
        Me.PnlModules.Controls.Add(Me.HdCall1)
        Me.PnlModules.Controls.Add(Me.HdCall3)
        Me.PnlModules.Controls.Add(Me.HdCall2)
        Me.PnlModules.Controls.Add(Me.HdCall5)
        Me.PnlModules.Controls.Add(Me.LbCall5)
        Me.PnlModules.Location = New System.Drawing.Point(6, 32)
        Me.PnlModules.Name = "PnlModules"
        Me.PnlModules.Size = New System.Drawing.Size(610, 270)
        Me.PnlModules.TabIndex = 100
        '
        'PnlModCalls
        '
        Me.PnlModCalls.Controls.Add(Me.LstActives)
        Me.PnlModCalls.Controls.Add(Me.LstCalls)
        Me.PnlModCalls.Controls.Add(Me.Label10)
        Me.PnlModCalls.Controls.Add(Me.LbModCallClose)
        Me.PnlModCalls.Location = New System.Drawing.Point(32, 30)
        Me.PnlModCalls.Name = "PnlModCalls"
        Me.PnlModCalls.Size = New System.Drawing.Size(508, 240)
        Me.PnlModCalls.TabIndex = 108
        Me.PnlModCalls.Visible = False
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = ""
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(6, 4)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 112
        Me.Label10.Text = "SELECT COMMAND"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = ""
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 142)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(256, 116)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'LbCall1
        '
        Me.LbCall1.AccessibleDescription = ""
        Me.LbCall1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LbCall1.BackColor = System.Drawing.Color.Gainsboro
        Me.LbCall1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCall1.ForeColor = System.Drawing.Color.Black
        Me.LbCall1.Location = New System.Drawing.Point(324, 140)
        Me.LbCall1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCall1.Name = "LbCall1"
        Me.LbCall1.Size = New System.Drawing.Size(260, 20)
        Me.LbCall1.TabIndex = 111
        '
        'LbCall2
        '
        Me.LbCall2.AccessibleDescription = ""
        Me.LbCall2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LbCall2.BackColor = System.Drawing.Color.Gainsboro
        Me.LbCall2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCall2.ForeColor = System.Drawing.Color.Black
        Me.LbCall2.Location = New System.Drawing.Point(324, 164)
        Me.LbCall2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCall2.Name = "LbCall2"
        Me.LbCall2.Size = New System.Drawing.Size(260, 20)
        Me.LbCall2.TabIndex = 112
        '
        'LbCall3
        '
        Me.LbCall3.AccessibleDescription = ""
        Me.LbCall3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LbCall3.BackColor = System.Drawing.Color.Gainsboro
        Me.LbCall3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCall3.ForeColor = System.Drawing.Color.Black
        Me.LbCall3.Location = New System.Drawing.Point(324, 188)
        Me.LbCall3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCall3.Name = "LbCall3"
        Me.LbCall3.Size = New System.Drawing.Size(260, 20)
        Me.LbCall3.TabIndex = 113
        '
        'LbCall4
        '
        Me.LbCall4.AccessibleDescription = ""
        Me.LbCall4.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LbCall4.BackColor = System.Drawing.Color.Gainsboro
        Me.LbCall4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCall4.ForeColor = System.Drawing.Color.Black
        Me.LbCall4.Location = New System.Drawing.Point(324, 212)
        Me.LbCall4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCall4.Name = "LbCall4"
        Me.LbCall4.Size = New System.Drawing.Size(260, 20)
        Me.LbCall4.TabIndex = 114
        '
        'HdCall4
        '
        Me.HdCall4.AccessibleDescription = "LISTENING"
        Me.HdCall4.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.HdCall4.BackColor = System.Drawing.Color.LightGray
        Me.HdCall4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.HdCall4.ForeColor = System.Drawing.Color.Black
        Me.HdCall4.Location = New System.Drawing.Point(272, 212)
        Me.HdCall4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HdCall4.Name = "HdCall4"
        Me.HdCall4.Size = New System.Drawing.Size(48, 20)
        Me.HdCall4.TabIndex = 118
        Me.HdCall4.Text = "Cmd 4"
        '
        'HdCall1
        '
        Me.HdCall1.AccessibleDescription = "LISTENING"
        Me.HdCall1.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.HdCall1.BackColor = System.Drawing.Color.LightGray
        Me.HdCall1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.HdCall1.ForeColor = System.Drawing.Color.Black
        Me.HdCall1.Location = New System.Drawing.Point(272, 140)
        Me.HdCall1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HdCall1.Name = "HdCall1"
        Me.HdCall1.Size = New System.Drawing.Size(48, 20)
        Me.HdCall1.TabIndex = 115
        Me.HdCall1.Text = "Cmd 1"
        '
        'HdCall3
        '
        Me.HdCall3.AccessibleDescription = "LISTENING"
        Me.HdCall3.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.HdCall3.BackColor = System.Drawing.Color.LightGray
        Me.HdCall3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.HdCall3.ForeColor = System.Drawing.Color.Black
        Me.HdCall3.Location = New System.Drawing.Point(272, 188)
        Me.HdCall3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HdCall3.Name = "HdCall3"
        Me.HdCall3.Size = New System.Drawing.Size(48, 20)
        Me.HdCall3.TabIndex = 117
        Me.HdCall3.Text = "Cmd 3"
        '
        'HdCall2
        '
        Me.HdCall2.AccessibleDescription = "LISTENING"
        Me.HdCall2.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.HdCall2.BackColor = System.Drawing.Color.LightGray
        Me.HdCall2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.HdCall2.ForeColor = System.Drawing.Color.Black
        Me.HdCall2.Location = New System.Drawing.Point(272, 164)
        Me.HdCall2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HdCall2.Name = "HdCall2"
        Me.HdCall2.Size = New System.Drawing.Size(48, 20)
        Me.HdCall2.TabIndex = 116
        Me.HdCall2.Text = "Cmd 2"
        '
        'HdCall5
        '
        Me.HdCall5.AccessibleDescription = "LISTENING"
        Me.HdCall5.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.HdCall5.BackColor = System.Drawing.Color.LightGray
        Me.HdCall5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.HdCall5.ForeColor = System.Drawing.Color.Black
        Me.HdCall5.Location = New System.Drawing.Point(272, 236)
        Me.HdCall5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.HdCall5.Name = "HdCall5"
        Me.HdCall5.Size = New System.Drawing.Size(48, 20)
        Me.HdCall5.TabIndex = 124
        Me.HdCall5.Text = "Cmd 5"
        '
        'LbCall5
        '
        Me.LbCall5.AccessibleDescription = ""
        Me.LbCall5.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.LbCall5.BackColor = System.Drawing.Color.Gainsboro
        Me.LbCall5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbCall5.ForeColor = System.Drawing.Color.Black
        Me.LbCall5.Location = New System.Drawing.Point(324, 236)
        Me.LbCall5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbCall5.Name = "LbCall5"
        Me.LbCall5.Size = New System.Drawing.Size(260, 20)
        Me.LbCall5.TabIndex = 123
        '
        'PnlPatter
        '
        Me.PnlPatter.Controls.Add(Me.LbPatter)
        Me.PnlPatter.Controls.Add(Me.LstPatter)
        Me.PnlPatter.Location = New System.Drawing.Point(33, 365)
        Me.PnlPatter.Name = "PnlPatter"
        Me.PnlPatter.Size = New System.Drawing.Size(610, 270)
        Me.PnlPatter.TabIndex = 107
        '
        'LbPatter
        '
        Me.LbPatter.AccessibleDescription = ""
        Me.LbPatter.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LbPatter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbPatter.ForeColor = System.Drawing.Color.Black
        Me.LbPatter.Location = New System.Drawing.Point(12, 248)
        Me.LbPatter.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbPatter.Name = "LbPatter"
        Me.LbPatter.Size = New System.Drawing.Size(150, 16)
        Me.LbPatter.TabIndex = 95
        Me.LbPatter.Text = "PATTER PHRASES"
        '
        'PnlList
        '
        Me.PnlList.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.PnlList.Controls.Add(Me.LbLng)
        Me.PnlList.Controls.Add(Me.Label6)
        Me.PnlList.Controls.Add(Me.BtCheckMsg)
        Me.PnlList.Controls.Add(Me.PnlSearch)
        Me.PnlList.Controls.Add(Me.BtScrlStop)
        Me.PnlList.Controls.Add(Me.TxtSearch)
        Me.PnlList.Controls.Add(Me.BtScrlDown)
        Me.PnlList.Controls.Add(Me.BtScrlUp)
        Me.PnlList.Controls.Add(Me.BtScrlTop)
        Me.PnlList.Controls.Add(Me.BtSelect)
        Me.PnlList.Controls.Add(Me.BtScrlBottom)
        Me.PnlList.Controls.Add(Me.ChkIndent)
        Me.PnlList.Controls.Add(Me.BtClear)
        Me.PnlList.Controls.Add(Me.ChkAlias)
        Me.PnlList.Controls.Add(Me.LstCommands)
        Me.PnlList.Controls.Add(Me.LbType)
        Me.PnlList.Controls.Add(Me.ChkAudio)
        Me.PnlList.Controls.Add(Me.LbFlag)
        Me.PnlList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PnlList.Location = New System.Drawing.Point(302, 26)
        Me.PnlList.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PnlList.Name = "PnlList"
        Me.PnlList.Size = New System.Drawing.Size(324, 393)
        Me.PnlList.TabIndex = 87
        '
        'Label6
        '
        Me.Label6.AccessibleDescription = ""
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(36, 372)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 16)
        Me.Label6.TabIndex = 113
        Me.Label6.Text = "Language:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtCheckMsg
        '
        Me.BtCheckMsg.BackColor = System.Drawing.Color.Fuchsia
        Me.BtCheckMsg.Location = New System.Drawing.Point(148, 336)
        Me.BtCheckMsg.Margin = New System.Windows.Forms.Padding(2)
        Me.BtCheckMsg.Name = "BtCheckMsg"
        Me.BtCheckMsg.Size = New System.Drawing.Size(64, 22)
        Me.BtCheckMsg.TabIndex = 106
        Me.BtCheckMsg.Text = "Admin"
        Me.BtCheckMsg.UseVisualStyleBackColor = False
        Me.BtCheckMsg.Visible = False
        '
        'PnlSearch
        '
        Me.PnlSearch.Controls.Add(Me.Label4)
        Me.PnlSearch.Controls.Add(Me.LbSearchClose)
        Me.PnlSearch.Controls.Add(Me.LstSearch)
        Me.PnlSearch.Location = New System.Drawing.Point(106, 75)
        Me.PnlSearch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PnlSearch.Name = "PnlSearch"
        Me.PnlSearch.Size = New System.Drawing.Size(190, 208)
        Me.PnlSearch.TabIndex = 106
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = ""
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(2, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(158, 16)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "SEARCH RESULTS"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbType
        '
        Me.LbType.AccessibleDescription = "LISTENING"
        Me.LbType.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.LbType.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(180, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.LbType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbType.ForeColor = System.Drawing.Color.Black
        Me.LbType.Location = New System.Drawing.Point(36, 10)
        Me.LbType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbType.Name = "LbType"
        Me.LbType.Size = New System.Drawing.Size(142, 16)
        Me.LbType.TabIndex = 87
        Me.LbType.Text = "ALL COMMANDS"
        '
        'LbFlag
        '
        Me.LbFlag.AccessibleDescription = ""
        Me.LbFlag.BackColor = System.Drawing.Color.Transparent
        Me.LbFlag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbFlag.ForeColor = System.Drawing.Color.White
        Me.LbFlag.Location = New System.Drawing.Point(36, 390)
        Me.LbFlag.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LbFlag.Name = "LbFlag"
        Me.LbFlag.Size = New System.Drawing.Size(200, 20)
        Me.LbFlag.TabIndex = 96
        Me.LbFlag.Text = "ZP11111101001000C0020800392S100"
        Me.LbFlag.Visible = False
        '
        'MsgTimer
        '
        Me.MsgTimer.Interval = 500
        '
        'ScrlTimer
        '
        Me.ScrlTimer.Interval = 500
        '
        'LstNames
        '
        Me.LstNames.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LstNames.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LstNames.DisplayMember = "ID"
        Me.LstNames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstNames.FormattingEnabled = True
        Me.LstNames.Location = New System.Drawing.Point(666, 154)
        Me.LstNames.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LstNames.Name = "LstNames"
        Me.LstNames.Size = New System.Drawing.Size(240, 65)
        Me.LstNames.TabIndex = 106
        Me.LstNames.ValueMember = "ID"
        Me.LstNames.Visible = False
        '
        'LbOpen
        '
        Me.LbOpen.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.LbOpen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbOpen.Image = CType(resources.GetObject("LbOpen.Image"), System.Drawing.Image)
        Me.LbOpen.InitialImage = Nothing
        Me.LbOpen.Location = New System.Drawing.Point(296, 4)
        Me.LbOpen.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LbOpen.Name = "LbOpen"
        Me.LbOpen.Size = New System.Drawing.Size(14, 16)
        Me.LbOpen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LbOpen.TabIndex = 109
        Me.LbOpen.TabStop = False
        Me.ToolTip.SetToolTip(Me.LbOpen, "'Scroll (One) Down'")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1100, 847)
        Me.ControlBox = False
        Me.Controls.Add(Me.LstNames)
        Me.Controls.Add(Me.PnlSpecial)
        Me.Controls.Add(Me.BtHelp)
        Me.Controls.Add(Me.BtUpdate)
        Me.Controls.Add(Me.PnlCommands)
        Me.Controls.Add(Me.LstSort)
        Me.Controls.Add(Me.BtRestore)
        Me.Controls.Add(Me.GrpType)
        Me.Controls.Add(Me.BtSave)
        Me.Controls.Add(Me.GrpCalls)
        Me.Controls.Add(Me.PnlHead)
        Me.Controls.Add(Me.PnlList)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.TopMost = True
        Me.PnlHead.ResumeLayout(False)
        Me.GrpCalls.ResumeLayout(False)
        Me.GrpType.ResumeLayout(False)
        CType(Me.BtSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtScrlBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtScrlDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtScrlUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtScrlTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtScrlStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCommands.ResumeLayout(False)
        Me.PnlCommands.PerformLayout()
        Me.PnlSpecial.ResumeLayout(False)
        Me.PnlSpecial.PerformLayout()
        Me.PnlModules.ResumeLayout(False)
        Me.PnlModCalls.ResumeLayout(False)
        Me.PnlPatter.ResumeLayout(False)
        Me.PnlList.ResumeLayout(False)
        Me.PnlList.PerformLayout()
        Me.PnlSearch.ResumeLayout(False)
        CType(Me.LbOpen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
