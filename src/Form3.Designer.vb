<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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
        Me.LstHelp = New System.Windows.Forms.ListBox()
        Me.TxtHelp = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'LstHelp
        '
        Me.LstHelp.Items.AddRange(New Object() {"Listening", "Command list and views", "Aliases", "Search", "Patter", "Modules", "Docking", "Update voice", "Exit"})
        Me.LstHelp.Location = New System.Drawing.Point(8, 8)
        Me.LstHelp.Name = "LstHelp"
        Me.LstHelp.Size = New System.Drawing.Size(150, 212)
        Me.LstHelp.TabIndex = 0
        '
        'TxtHelp
        '
        Me.TxtHelp.BackColor = System.Drawing.Color.White
        Me.TxtHelp.Location = New System.Drawing.Point(166, 8)
        Me.TxtHelp.Multiline = True
        Me.TxtHelp.Name = "TxtHelp"
        Me.TxtHelp.ReadOnly = True
        Me.TxtHelp.Size = New System.Drawing.Size(290, 212)
        Me.TxtHelp.TabIndex = 1
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Lavender
        Me.ClientSize = New System.Drawing.Size(464, 228)
        Me.Controls.Add(Me.TxtHelp)
        Me.Controls.Add(Me.LstHelp)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form3"
        Me.Text = "VOICE 2 HELP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LstHelp As System.Windows.Forms.ListBox
    Friend WithEvents TxtHelp As System.Windows.Forms.TextBox
End Class
