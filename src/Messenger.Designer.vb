<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Messenger
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Messenger))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BtYes = New System.Windows.Forms.Button()
        Me.BtNo = New System.Windows.Forms.Button()
        Me.BtCancel = New System.Windows.Forms.Button()
        Me.BtOK = New System.Windows.Forms.Button()
        Me.LbMsg = New System.Windows.Forms.Label()
        Me.PnlButtons = New System.Windows.Forms.Panel()
        Me.ButTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PnlOpen = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PnlDock = New System.Windows.Forms.Panel()
        Me.BtDockReset = New System.Windows.Forms.Button()
        Me.BtDockOK = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ScrlV = New System.Windows.Forms.VScrollBar()
        Me.ScrlH = New System.Windows.Forms.HScrollBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlOpen.SuspendLayout()
        Me.PnlDock.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'BtYes
        '
        Me.BtYes.BackColor = System.Drawing.SystemColors.ButtonFace
        ' 8 pt like its siblings: at 8.25 pt Mono draws no caption on a button this high.
        Me.BtYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtYes.Location = New System.Drawing.Point(36, 88)
        Me.BtYes.Name = "BtYes"
        Me.BtYes.Size = New System.Drawing.Size(52, 20)
        Me.BtYes.TabIndex = 7
        Me.BtYes.Text = "Yes"
        Me.BtYes.UseVisualStyleBackColor = False
        '
        'BtNo
        '
        Me.BtNo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtNo.Location = New System.Drawing.Point(96, 88)
        Me.BtNo.Name = "BtNo"
        Me.BtNo.Size = New System.Drawing.Size(52, 20)
        Me.BtNo.TabIndex = 6
        Me.BtNo.Text = "No"
        Me.BtNo.UseVisualStyleBackColor = False
        '
        'BtCancel
        '
        Me.BtCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtCancel.Location = New System.Drawing.Point(216, 88)
        Me.BtCancel.Name = "BtCancel"
        Me.BtCancel.Size = New System.Drawing.Size(52, 20)
        Me.BtCancel.TabIndex = 5
        Me.BtCancel.Text = "Cancel"
        Me.BtCancel.UseVisualStyleBackColor = False
        '
        'BtOK
        '
        Me.BtOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtOK.Location = New System.Drawing.Point(156, 88)
        Me.BtOK.Name = "BtOK"
        Me.BtOK.Size = New System.Drawing.Size(52, 20)
        Me.BtOK.TabIndex = 4
        Me.BtOK.Text = "OK"
        Me.BtOK.UseVisualStyleBackColor = False
        '
        'LbMsg
        '
        Me.LbMsg.BackColor = System.Drawing.Color.Transparent
        Me.LbMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LbMsg.Location = New System.Drawing.Point(78, 12)
        Me.LbMsg.MaximumSize = New System.Drawing.Size(200, 60)
        Me.LbMsg.MinimumSize = New System.Drawing.Size(192, 20)
        Me.LbMsg.Name = "LbMsg"
        Me.LbMsg.Size = New System.Drawing.Size(200, 60)
        Me.LbMsg.TabIndex = 8
        '
        'PnlButtons
        '
        Me.PnlButtons.BackColor = System.Drawing.Color.Lavender
        Me.PnlButtons.Location = New System.Drawing.Point(-2, 82)
        Me.PnlButtons.Name = "PnlButtons"
        Me.PnlButtons.Size = New System.Drawing.Size(284, 34)
        Me.PnlButtons.TabIndex = 9
        '
        'ButTimer
        '
        Me.ButTimer.Interval = 200
        '
        'PnlOpen
        '
        Me.PnlOpen.BackColor = System.Drawing.Color.Lavender
        Me.PnlOpen.Controls.Add(Me.Label2)
        Me.PnlOpen.Controls.Add(Me.Label1)
        Me.PnlOpen.Location = New System.Drawing.Point(18, 168)
        Me.PnlOpen.Name = "PnlOpen"
        Me.PnlOpen.Size = New System.Drawing.Size(284, 120)
        Me.PnlOpen.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(26, 68)
        Me.Label2.MaximumSize = New System.Drawing.Size(272, 80)
        Me.Label2.MinimumSize = New System.Drawing.Size(192, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 36)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Click here if Voice 2 has previously failed to display properly"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.MaximumSize = New System.Drawing.Size(272, 80)
        Me.Label1.MinimumSize = New System.Drawing.Size(192, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 68)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Opening Callarama Voice 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Version 1.21" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright (C) 2012/2014 by Sample Author" & _
            " and Sample Studio"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PnlDock
        '
        Me.PnlDock.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PnlDock.Controls.Add(Me.BtDockReset)
        Me.PnlDock.Controls.Add(Me.BtDockOK)
        Me.PnlDock.Controls.Add(Me.Label3)
        Me.PnlDock.Controls.Add(Me.ScrlV)
        Me.PnlDock.Controls.Add(Me.ScrlH)
        Me.PnlDock.Location = New System.Drawing.Point(298, 32)
        Me.PnlDock.Name = "PnlDock"
        Me.PnlDock.Size = New System.Drawing.Size(284, 120)
        Me.PnlDock.TabIndex = 109
        Me.PnlDock.Visible = False
        '
        'BtDockReset
        '
        Me.BtDockReset.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtDockReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDockReset.Location = New System.Drawing.Point(154, 90)
        Me.BtDockReset.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtDockReset.Name = "BtDockReset"
        Me.BtDockReset.Size = New System.Drawing.Size(60, 20)
        Me.BtDockReset.TabIndex = 109
        Me.BtDockReset.Text = "Reset"
        Me.BtDockReset.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtDockReset.UseVisualStyleBackColor = False
        '
        'BtDockOK
        '
        Me.BtDockOK.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtDockOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDockOK.Location = New System.Drawing.Point(224, 90)
        Me.BtDockOK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtDockOK.Name = "BtDockOK"
        Me.BtDockOK.Size = New System.Drawing.Size(48, 20)
        Me.BtDockOK.TabIndex = 108
        Me.BtDockOK.Text = "OK"
        Me.BtDockOK.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtDockOK.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = ""
        Me.Label3.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolTip
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(30, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 82)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "ADJUST DOCKING" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Make sure that Voice is do" & _
            "cked and moving with  Callarama. Then move the sliders to adjust " & _
            "the position."
        '
        'ScrlV
        '
        Me.ScrlV.Location = New System.Drawing.Point(4, 4)
        Me.ScrlV.Maximum = 600
        Me.ScrlV.Minimum = -199
        Me.ScrlV.Name = "ScrlV"
        Me.ScrlV.Size = New System.Drawing.Size(16, 92)
        Me.ScrlV.TabIndex = 1
        Me.ScrlV.Value = 192
        '
        'ScrlH
        '
        Me.ScrlH.Location = New System.Drawing.Point(20, 98)
        Me.ScrlH.Maximum = 300
        Me.ScrlH.Minimum = -299
        Me.ScrlH.Name = "ScrlH"
        Me.ScrlH.Size = New System.Drawing.Size(92, 16)
        Me.ScrlH.TabIndex = 0
        Me.ScrlH.Value = 8
        '
        'Messenger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(598, 303)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlDock)
        Me.Controls.Add(Me.PnlOpen)
        Me.Controls.Add(Me.BtYes)
        Me.Controls.Add(Me.BtNo)
        Me.Controls.Add(Me.BtCancel)
        Me.Controls.Add(Me.BtOK)
        Me.Controls.Add(Me.PnlButtons)
        Me.Controls.Add(Me.LbMsg)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Messenger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VOICE 2 MESSAGE"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlOpen.ResumeLayout(False)
        Me.PnlDock.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BtYes As System.Windows.Forms.Button
    Friend WithEvents BtNo As System.Windows.Forms.Button
    Friend WithEvents BtCancel As System.Windows.Forms.Button
    Friend WithEvents BtOK As System.Windows.Forms.Button
    Friend WithEvents LbMsg As System.Windows.Forms.Label
    Friend WithEvents PnlButtons As System.Windows.Forms.Panel
    Friend WithEvents ButTimer As System.Windows.Forms.Timer
    Friend WithEvents PnlOpen As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PnlDock As System.Windows.Forms.Panel
    Friend WithEvents BtDockReset As System.Windows.Forms.Button
    Friend WithEvents BtDockOK As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ScrlV As System.Windows.Forms.VScrollBar
    Friend WithEvents ScrlH As System.Windows.Forms.HScrollBar
End Class
