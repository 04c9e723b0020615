<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTempo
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
	'Non modificarla mediante l'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTempo))
		Me.txtSec = New System.Windows.Forms.NumericUpDown()
		Me.txtMin = New System.Windows.Forms.NumericUpDown()
		Me.txtOra = New System.Windows.Forms.NumericUpDown()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.CmdOk = New System.Windows.Forms.Button()
		Me.CmdAnnulla = New System.Windows.Forms.Button()
		CType(Me.txtSec, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtMin, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtOra, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtSec
		'
		Me.txtSec.Location = New System.Drawing.Point(176, 41)
		Me.txtSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
		Me.txtSec.Name = "txtSec"
		Me.txtSec.Size = New System.Drawing.Size(46, 20)
		Me.txtSec.TabIndex = 23
		Me.txtSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtMin
		'
		Me.txtMin.Location = New System.Drawing.Point(104, 41)
		Me.txtMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
		Me.txtMin.Name = "txtMin"
		Me.txtMin.Size = New System.Drawing.Size(46, 20)
		Me.txtMin.TabIndex = 22
		Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtOra
		'
		Me.txtOra.Location = New System.Drawing.Point(32, 41)
		Me.txtOra.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
		Me.txtOra.Name = "txtOra"
		Me.txtOra.Size = New System.Drawing.Size(46, 20)
		Me.txtOra.TabIndex = 21
		Me.txtOra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(173, 20)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(57, 17)
		Me.Label3.TabIndex = 20
		Me.Label3.Text = "Secondo"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(101, 20)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(57, 17)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Minuto"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(29, 20)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(49, 17)
		Me.Label1.TabIndex = 18
		Me.Label1.Text = "Ora"
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(32, 80)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(73, 25)
		Me.CmdOk.TabIndex = 24
		Me.CmdOk.Text = "&Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'CmdAnnulla
		'
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(149, 80)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
		Me.CmdAnnulla.TabIndex = 25
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		'
		'FrmTempo
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(249, 117)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.txtSec)
		Me.Controls.Add(Me.txtMin)
		Me.Controls.Add(Me.txtOra)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmTempo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Tempo Partenza"
		CType(Me.txtSec, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtMin, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtOra, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents txtSec As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtMin As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtOra As System.Windows.Forms.NumericUpDown
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
End Class
