<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Chk1 = New System.Windows.Forms.Label()
        Me.Chk2 = New System.Windows.Forms.Label()
        Me.Chk3 = New System.Windows.Forms.Label()
        Me.Chk4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbTitle = New System.Windows.Forms.Label()
        Me.TxtData = New System.Windows.Forms.TextBox()
        Me.BtContinue = New System.Windows.Forms.Button()
        Me.BtEnd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LbTitle
        '
        Me.LbTitle.Location = New System.Drawing.Point(8, 8)
        Me.LbTitle.Name = "LbTitle"
        Me.LbTitle.Size = New System.Drawing.Size(268, 20)
        Me.LbTitle.Text = "Callarama Voice 2 could not start these parts:"
        '
        'Chk1
        '
        Me.Chk1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Chk1.Location = New System.Drawing.Point(12, 32)
        Me.Chk1.Name = "Chk1"
        Me.Chk1.Size = New System.Drawing.Size(16, 16)
        Me.Chk1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(36, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 16)
        Me.Label1.Text = "Speech recognizer"
        '
        'Chk2
        '
        Me.Chk2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Chk2.Location = New System.Drawing.Point(12, 54)
        Me.Chk2.Name = "Chk2"
        Me.Chk2.Size = New System.Drawing.Size(16, 16)
        Me.Chk2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(36, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 16)
        Me.Label2.Text = "Audio input and its events"
        '
        'Chk3
        '
        Me.Chk3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Chk3.Location = New System.Drawing.Point(12, 76)
        Me.Chk3.Name = "Chk3"
        Me.Chk3.Size = New System.Drawing.Size(16, 16)
        Me.Chk3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(36, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(240, 16)
        Me.Label3.Text = "Speech output"
        '
        'Chk4
        '
        Me.Chk4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Chk4.Location = New System.Drawing.Point(12, 98)
        Me.Chk4.Name = "Chk4"
        Me.Chk4.Size = New System.Drawing.Size(16, 16)
        Me.Chk4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(36, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 16)
        Me.Label4.Text = "Database Callbase.dat"
        '
        'TxtData
        '
        Me.TxtData.Location = New System.Drawing.Point(12, 124)
        Me.TxtData.Name = "TxtData"
        Me.TxtData.ReadOnly = True
        Me.TxtData.Size = New System.Drawing.Size(264, 20)
        Me.TxtData.TabIndex = 2
        '
        'BtContinue
        '
        Me.BtContinue.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtContinue.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.BtContinue.Location = New System.Drawing.Point(124, 154)
        Me.BtContinue.Name = "BtContinue"
        Me.BtContinue.Size = New System.Drawing.Size(72, 22)
        Me.BtContinue.TabIndex = 0
        Me.BtContinue.Text = "Continue"
        Me.BtContinue.UseVisualStyleBackColor = False
        '
        'BtEnd
        '
        Me.BtEnd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtEnd.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.BtEnd.Location = New System.Drawing.Point(204, 154)
        Me.BtEnd.Name = "BtEnd"
        Me.BtEnd.Size = New System.Drawing.Size(72, 22)
        Me.BtEnd.TabIndex = 1
        Me.BtEnd.Text = "End"
        Me.BtEnd.UseVisualStyleBackColor = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        ' 18 more than the controls need: Mono draws a tool window's caption inside its client size.
        Me.ClientSize = New System.Drawing.Size(288, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.BtEnd)
        Me.Controls.Add(Me.BtContinue)
        Me.Controls.Add(Me.TxtData)
        Me.Controls.Add(Me.Chk1)
        Me.Controls.Add(Me.Chk2)
        Me.Controls.Add(Me.Chk3)
        Me.Controls.Add(Me.Chk4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LbTitle)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VOICE 2 STARTUP ERROR"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LbTitle As System.Windows.Forms.Label
    Friend WithEvents Chk1 As System.Windows.Forms.Label
    Friend WithEvents Chk2 As System.Windows.Forms.Label
    Friend WithEvents Chk3 As System.Windows.Forms.Label
    Friend WithEvents Chk4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtData As System.Windows.Forms.TextBox
    Friend WithEvents BtContinue As System.Windows.Forms.Button
    Friend WithEvents BtEnd As System.Windows.Forms.Button
End Class
