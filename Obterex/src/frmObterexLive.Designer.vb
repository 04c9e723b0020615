<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObterexLive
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObterexLive))
        Me.Evento = New System.Windows.Forms.Label()
        Me.txtEvento = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.UDTimer = New System.Windows.Forms.NumericUpDown()
        Me.cmdInviaGriglie = New System.Windows.Forms.Button()
        Me.cmdStop = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkPuntoRadio = New System.Windows.Forms.CheckBox()
        Me.chkTempoAssoluto = New System.Windows.Forms.CheckBox()
        Me.chkSyncObterexStart = New System.Windows.Forms.CheckBox()
        Me.cmdLog = New System.Windows.Forms.Button()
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
        Me.txtEvento.Location = New System.Drawing.Point(71, 15)
        Me.txtEvento.Name = "txtEvento"
        Me.txtEvento.Size = New System.Drawing.Size(80, 20)
        Me.txtEvento.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 112)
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
        Me.UDTimer.Increment = New Decimal(New Integer() {30, 0, 0, 0})
        Me.UDTimer.Location = New System.Drawing.Point(102, 67)
        Me.UDTimer.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.UDTimer.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.UDTimer.Name = "UDTimer"
        Me.UDTimer.Size = New System.Drawing.Size(49, 20)
        Me.UDTimer.TabIndex = 4
        Me.UDTimer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDTimer.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'cmdInviaGriglie
        '
        Me.cmdInviaGriglie.Image = CType(resources.GetObject("cmdInviaGriglie.Image"), System.Drawing.Image)
        Me.cmdInviaGriglie.Location = New System.Drawing.Point(198, 10)
        Me.cmdInviaGriglie.Name = "cmdInviaGriglie"
        Me.cmdInviaGriglie.Size = New System.Drawing.Size(37, 34)
        Me.cmdInviaGriglie.TabIndex = 100
        Me.ToolTip1.SetToolTip(Me.cmdInviaGriglie, "Invia Griglia")
        Me.cmdInviaGriglie.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Enabled = False
        Me.cmdStop.Image = My.Resources.Resources._Stop
        Me.cmdStop.Location = New System.Drawing.Point(238, 10)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(37, 34)
        Me.cmdStop.TabIndex = 101
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Image = My.Resources.Resources.Play
        Me.cmdStart.Location = New System.Drawing.Point(279, 10)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(37, 34)
        Me.cmdStart.TabIndex = 102
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(71, 41)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(80, 20)
        Me.txtPassword.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Password"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(271, 126)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 46)
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        '
        'chkPuntoRadio
        '
        Me.chkPuntoRadio.AutoSize = True
        Me.chkPuntoRadio.Location = New System.Drawing.Point(15, 68)
        Me.chkPuntoRadio.Name = "chkPuntoRadio"
        Me.chkPuntoRadio.Size = New System.Drawing.Size(81, 17)
        Me.chkPuntoRadio.TabIndex = 3
        Me.chkPuntoRadio.Text = "Punti Radio"
        Me.chkPuntoRadio.UseVisualStyleBackColor = True
        '
        'chkTempoAssoluto
        '
        Me.chkTempoAssoluto.AutoSize = True
        Me.chkTempoAssoluto.Location = New System.Drawing.Point(15, 90)
        Me.chkTempoAssoluto.Name = "chkTempoAssoluto"
        Me.chkTempoAssoluto.Size = New System.Drawing.Size(102, 17)
        Me.chkTempoAssoluto.TabIndex = 5
        Me.chkTempoAssoluto.Text = "Tempo Assoluto"
        Me.chkTempoAssoluto.UseVisualStyleBackColor = True
        '
        'chkSyncObterexStart
        '
        Me.chkSyncObterexStart.AutoSize = True
        Me.chkSyncObterexStart.Location = New System.Drawing.Point(163, 90)
        Me.chkSyncObterexStart.Name = "chkSyncObterexStart"
        Me.chkSyncObterexStart.Size = New System.Drawing.Size(138, 17)
        Me.chkSyncObterexStart.TabIndex = 106
        Me.chkSyncObterexStart.Text = "Sincronizza Obterex.Start"
        Me.chkSyncObterexStart.UseVisualStyleBackColor = True
        '
        'cmdLog
        '
        Me.cmdLog.Image = CType(resources.GetObject("cmdLog.Image"), System.Drawing.Image)
        Me.cmdLog.Location = New System.Drawing.Point(159, 10)
        Me.cmdLog.Name = "cmdLog"
        Me.cmdLog.Size = New System.Drawing.Size(37, 34)
        Me.cmdLog.TabIndex = 99
        Me.ToolTip1.SetToolTip(Me.cmdLog, "Obterex.Start Log")
        Me.cmdLog.UseVisualStyleBackColor = True
        Me.cmdLog.Visible = False
        '
        'frmObterexLive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 168)
        Me.Controls.Add(Me.cmdLog)
        Me.Controls.Add(Me.chkSyncObterexStart)
        Me.Controls.Add(Me.chkTempoAssoluto)
        Me.Controls.Add(Me.chkPuntoRadio)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdInviaGriglie)
        Me.Controls.Add(Me.UDTimer)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtEvento)
        Me.Controls.Add(Me.Evento)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmObterexLive"
        Me.Text = "Obterex Live"
        CType(Me.UDTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents Evento As System.Windows.Forms.Label
    Friend WithEvents txtEvento As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents UDTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdInviaGriglie As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkPuntoRadio As System.Windows.Forms.CheckBox
    Friend WithEvents chkTempoAssoluto As System.Windows.Forms.CheckBox
    Friend WithEvents chkSyncObterexStart As System.Windows.Forms.CheckBox
    Friend WithEvents cmdLog As System.Windows.Forms.Button
End Class
