<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPuntiRadioObterex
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPuntiRadioObterex))
        Me.Evento = New System.Windows.Forms.Label()
        Me.txtEvento = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.UDTimer = New System.Windows.Forms.NumericUpDown()
        Me.cmdReloaded = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        CType(Me.UDTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Evento
        '
        Me.Evento.AutoSize = True
        Me.Evento.Location = New System.Drawing.Point(12, 18)
        Me.Evento.Name = "Evento"
        Me.Evento.Size = New System.Drawing.Size(41, 13)
        Me.Evento.TabIndex = 6
        Me.Evento.Text = "Evento"
        '
        'txtEvento
        '
        Me.txtEvento.Location = New System.Drawing.Point(59, 15)
        Me.txtEvento.Name = "txtEvento"
        Me.txtEvento.Size = New System.Drawing.Size(80, 20)
        Me.txtEvento.TabIndex = 7
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 75)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(253, 49)
        Me.lblStatus.TabIndex = 9
        Me.lblStatus.Text = "Status"
        '
        'Timer
        '
        Me.Timer.Interval = 15000
        '
        'UDTimer
        '
        Me.UDTimer.Location = New System.Drawing.Point(90, 41)
        Me.UDTimer.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.UDTimer.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UDTimer.Name = "UDTimer"
        Me.UDTimer.Size = New System.Drawing.Size(49, 20)
        Me.UDTimer.TabIndex = 10
        Me.UDTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDTimer.Value = New Decimal(New Integer() {15, 0, 0, 0})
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
        Me.PictureBox1.Image = My.Resources.Resources.radio
        Me.PictureBox1.Location = New System.Drawing.Point(271, 84)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(38, 40)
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
        'frmPuntiRadioObterex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 136)
        Me.Controls.Add(Me.cmdReloaded)
        Me.Controls.Add(Me.UDTimer)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtEvento)
        Me.Controls.Add(Me.Evento)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPuntiRadioObterex"
        Me.Text = "Punti GSM Obterex"
        CType(Me.UDTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents Evento As System.Windows.Forms.Label
    Friend WithEvents txtEvento As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents UDTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdReloaded As System.Windows.Forms.Button
End Class
