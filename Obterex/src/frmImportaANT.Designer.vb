<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportaANT
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportaANT))
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.UDTimer = New System.Windows.Forms.NumericUpDown()
        Me.cmdConfig = New System.Windows.Forms.Button()
        Me.cmdReloaded = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblStatusCP = New System.Windows.Forms.Label()
        CType(Me.UDTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(8, 51)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(244, 37)
        Me.lblStatus.TabIndex = 9
        Me.lblStatus.Text = "Status"
        '
        'Timer
        '
        Me.Timer.Interval = 15000
        '
        'UDTimer
        '
        Me.UDTimer.Location = New System.Drawing.Point(35, 10)
        Me.UDTimer.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.UDTimer.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UDTimer.Name = "UDTimer"
        Me.UDTimer.Size = New System.Drawing.Size(49, 20)
        Me.UDTimer.TabIndex = 10
        Me.UDTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDTimer.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'cmdConfig
        '
        Me.cmdConfig.Image = My.Resources.Resources.Application
        Me.cmdConfig.Location = New System.Drawing.Point(142, 10)
        Me.cmdConfig.Name = "cmdConfig"
        Me.cmdConfig.Size = New System.Drawing.Size(37, 34)
        Me.cmdConfig.TabIndex = 99
        Me.cmdConfig.UseVisualStyleBackColor = True
        '
        'cmdReloaded
        '
        Me.cmdReloaded.Enabled = False
        Me.cmdReloaded.Image = My.Resources.Resources.Refresh1
        Me.cmdReloaded.Location = New System.Drawing.Point(185, 10)
        Me.cmdReloaded.Name = "cmdReloaded"
        Me.cmdReloaded.Size = New System.Drawing.Size(37, 34)
        Me.cmdReloaded.TabIndex = 100
        Me.cmdReloaded.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(258, 80)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(57, 49)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Image = My.Resources.Resources._Stop
        Me.cmdStop.Location = New System.Drawing.Point(228, 10)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(37, 34)
        Me.cmdStop.TabIndex = 101
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Image = My.Resources.Resources.Play
        Me.cmdStart.Location = New System.Drawing.Point(271, 10)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(37, 34)
        Me.cmdStart.TabIndex = 102
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.Alarm_clock
        Me.PictureBox2.Location = New System.Drawing.Point(11, 10)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(18, 20)
        Me.PictureBox2.TabIndex = 103
        Me.PictureBox2.TabStop = False
        '
        'lblStatusCP
        '
        Me.lblStatusCP.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusCP.Location = New System.Drawing.Point(8, 92)
        Me.lblStatusCP.Name = "lblStatusCP"
        Me.lblStatusCP.Size = New System.Drawing.Size(244, 37)
        Me.lblStatusCP.TabIndex = 104
        Me.lblStatusCP.Text = "Status"
        '
        'frmImportaANT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 136)
        Me.Controls.Add(Me.lblStatusCP)
        Me.Controls.Add(Me.cmdConfig)
        Me.Controls.Add(Me.cmdReloaded)
        Me.Controls.Add(Me.UDTimer)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportaANT"
        Me.Text = "ANT"
        CType(Me.UDTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents UDTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdReloaded As System.Windows.Forms.Button
    Friend WithEvents cmdConfig As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatusCP As System.Windows.Forms.Label
End Class
