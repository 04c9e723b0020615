<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTestWebServer
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.Log = New System.Windows.Forms.RichTextBox()
        Me.udAttesa = New System.Windows.Forms.NumericUpDown()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Attesa (ms)", .Location = New System.Drawing.Point(8, 12), .AutoSize = True})
        Me.udAttesa.Location = New System.Drawing.Point(90, 9)
        Me.udAttesa.Maximum = 60000
        Me.udAttesa.Name = "udAttesa"
        Me.udAttesa.Size = New System.Drawing.Size(80, 20)
        Me.udAttesa.Value = 1000
        Me.cmdStart.Location = New System.Drawing.Point(190, 7)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(75, 25)
        Me.cmdStart.Text = "Start"
        Me.cmdStop.Location = New System.Drawing.Point(271, 7)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(75, 25)
        Me.cmdStop.Text = "Stop"
        Me.Log.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Log.Location = New System.Drawing.Point(8, 40)
        Me.Log.Name = "Log"
        Me.Log.Size = New System.Drawing.Size(384, 250)
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.udAttesa, Me.cmdStart, Me.cmdStop, Me.Log})
        Me.Name = "frmTestWebServer"
        Me.Text = "Stress WebServer"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Log As System.Windows.Forms.RichTextBox
    Friend WithEvents udAttesa As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
End Class
