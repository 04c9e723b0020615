<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaCronologico
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdStampa As System.Windows.Forms.Button
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	Public WithEvents ChkTutto2 As System.Windows.Forms.CheckBox
	Public WithEvents ChkStato As System.Windows.Forms.CheckBox
	Public WithEvents ChkSocieta As System.Windows.Forms.CheckBox
	Public WithEvents ChkNome As System.Windows.Forms.CheckBox
	Public WithEvents ChkPettorale As System.Windows.Forms.CheckBox
	Public WithEvents Stampa1 As System.Windows.Forms.GroupBox
	Public WithEvents ChkTutto As System.Windows.Forms.CheckBox
	Public WithEvents ChkSQU As System.Windows.Forms.CheckBox
	Public WithEvents ChkRIT As System.Windows.Forms.CheckBox
	Public WithEvents ChkCLA As System.Windows.Forms.CheckBox
	Public WithEvents ChkFTM As System.Windows.Forms.CheckBox
	Public WithEvents ChkERR As System.Windows.Forms.CheckBox
	Public WithEvents chkMAN As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Stampa2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampaCronologico))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdStampa = New System.Windows.Forms.Button()
		Me.CmdAnnulla = New System.Windows.Forms.Button()
		Me.Stampa1 = New System.Windows.Forms.GroupBox()
		Me.ChkTutto2 = New System.Windows.Forms.CheckBox()
		Me.ChkStato = New System.Windows.Forms.CheckBox()
		Me.ChkSocieta = New System.Windows.Forms.CheckBox()
		Me.ChkNome = New System.Windows.Forms.CheckBox()
		Me.ChkPettorale = New System.Windows.Forms.CheckBox()
		Me.Stampa2 = New System.Windows.Forms.GroupBox()
		Me.ChkTutto = New System.Windows.Forms.CheckBox()
		Me.ChkSQU = New System.Windows.Forms.CheckBox()
		Me.ChkRIT = New System.Windows.Forms.CheckBox()
		Me.ChkCLA = New System.Windows.Forms.CheckBox()
		Me.ChkFTM = New System.Windows.Forms.CheckBox()
		Me.ChkERR = New System.Windows.Forms.CheckBox()
		Me.chkMAN = New System.Windows.Forms.CheckBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Stampa1.SuspendLayout()
		Me.Stampa2.SuspendLayout()
		Me.SuspendLayout()
		Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
		Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdStampa.Location = New System.Drawing.Point(240, 184)
		Me.CmdStampa.Name = "CmdStampa"
		Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdStampa.Size = New System.Drawing.Size(97, 25)
		Me.CmdStampa.TabIndex = 15
		Me.CmdStampa.Text = "&Stampa"
		Me.CmdStampa.UseVisualStyleBackColor = False
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(240, 216)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(97, 25)
		Me.CmdAnnulla.TabIndex = 16
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		Me.Stampa1.BackColor = System.Drawing.SystemColors.Control
		Me.Stampa1.Controls.Add(ChkTutto2)
		Me.Stampa1.Controls.Add(ChkStato)
		Me.Stampa1.Controls.Add(ChkSocieta)
		Me.Stampa1.Controls.Add(ChkNome)
		Me.Stampa1.Controls.Add(ChkPettorale)
		Me.Stampa1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Stampa1.Location = New System.Drawing.Point(232, 8)
		Me.Stampa1.Name = "Stampa1"
		Me.Stampa1.Padding = New System.Windows.Forms.Padding(0)
		Me.Stampa1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Stampa1.Size = New System.Drawing.Size(113, 153)
		Me.Stampa1.TabIndex = 4
		Me.Stampa1.TabStop = False
		Me.Stampa1.Text = "Dati da Stampare"
		Me.ChkTutto2.BackColor = System.Drawing.SystemColors.Control
		Me.ChkTutto2.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkTutto2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkTutto2.Location = New System.Drawing.Point(16, 120)
		Me.ChkTutto2.Name = "ChkTutto2"
		Me.ChkTutto2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkTutto2.Size = New System.Drawing.Size(73, 17)
		Me.ChkTutto2.TabIndex = 14
		Me.ChkTutto2.Text = "Tutto"
		Me.ChkTutto2.UseVisualStyleBackColor = False
		Me.ChkStato.BackColor = System.Drawing.SystemColors.Control
		Me.ChkStato.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkStato.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkStato.Location = New System.Drawing.Point(16, 88)
		Me.ChkStato.Name = "ChkStato"
		Me.ChkStato.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkStato.Size = New System.Drawing.Size(89, 25)
		Me.ChkStato.TabIndex = 13
		Me.ChkStato.Text = "Stato"
		Me.ChkStato.UseVisualStyleBackColor = False
		Me.ChkSocieta.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSocieta.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSocieta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSocieta.Location = New System.Drawing.Point(16, 64)
		Me.ChkSocieta.Name = "ChkSocieta"
		Me.ChkSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSocieta.Size = New System.Drawing.Size(81, 25)
		Me.ChkSocieta.TabIndex = 12
		Me.ChkSocieta.Text = "Società"
		Me.ChkSocieta.UseVisualStyleBackColor = False
		Me.ChkNome.BackColor = System.Drawing.SystemColors.Control
		Me.ChkNome.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkNome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkNome.Location = New System.Drawing.Point(16, 40)
		Me.ChkNome.Name = "ChkNome"
		Me.ChkNome.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkNome.Size = New System.Drawing.Size(89, 25)
		Me.ChkNome.TabIndex = 11
		Me.ChkNome.Text = "Nome Atleta"
		Me.ChkNome.UseVisualStyleBackColor = False
		Me.ChkPettorale.BackColor = System.Drawing.SystemColors.Control
		Me.ChkPettorale.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkPettorale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkPettorale.Location = New System.Drawing.Point(16, 16)
		Me.ChkPettorale.Name = "ChkPettorale"
		Me.ChkPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkPettorale.Size = New System.Drawing.Size(81, 25)
		Me.ChkPettorale.TabIndex = 10
		Me.ChkPettorale.Text = "Pettorale"
		Me.ChkPettorale.UseVisualStyleBackColor = False
		Me.Stampa2.BackColor = System.Drawing.SystemColors.Control
		Me.Stampa2.Controls.Add(ChkTutto)
		Me.Stampa2.Controls.Add(ChkSQU)
		Me.Stampa2.Controls.Add(ChkRIT)
		Me.Stampa2.Controls.Add(ChkCLA)
		Me.Stampa2.Controls.Add(ChkFTM)
		Me.Stampa2.Controls.Add(ChkERR)
		Me.Stampa2.Controls.Add(chkMAN)
		Me.Stampa2.Controls.Add(Label1)
		Me.Stampa2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Stampa2.Location = New System.Drawing.Point(8, 8)
		Me.Stampa2.Name = "Stampa2"
		Me.Stampa2.Padding = New System.Windows.Forms.Padding(0)
		Me.Stampa2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Stampa2.Size = New System.Drawing.Size(217, 233)
		Me.Stampa2.TabIndex = 0
		Me.Stampa2.TabStop = False
		Me.Stampa2.Text = "Stato da Stampare"
		Me.ChkTutto.BackColor = System.Drawing.SystemColors.Control
		Me.ChkTutto.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkTutto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkTutto.Location = New System.Drawing.Point(16, 168)
		Me.ChkTutto.Name = "ChkTutto"
		Me.ChkTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkTutto.Size = New System.Drawing.Size(198, 21)
		Me.ChkTutto.TabIndex = 9
		Me.ChkTutto.Text = "Tutto"
		Me.ChkTutto.UseVisualStyleBackColor = False
		Me.ChkSQU.BackColor = System.Drawing.SystemColors.Control
		Me.ChkSQU.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkSQU.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkSQU.Location = New System.Drawing.Point(16, 136)
		Me.ChkSQU.Name = "ChkSQU"
		Me.ChkSQU.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkSQU.Size = New System.Drawing.Size(185, 25)
		Me.ChkSQU.TabIndex = 8
		Me.ChkSQU.Text = "SQ - Squalificati *"
		Me.ChkSQU.UseVisualStyleBackColor = False
		Me.ChkRIT.BackColor = System.Drawing.SystemColors.Control
		Me.ChkRIT.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkRIT.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkRIT.Location = New System.Drawing.Point(16, 112)
		Me.ChkRIT.Name = "ChkRIT"
		Me.ChkRIT.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkRIT.Size = New System.Drawing.Size(185, 25)
		Me.ChkRIT.TabIndex = 7
		Me.ChkRIT.Text = "RI - Ritirati *"
		Me.ChkRIT.UseVisualStyleBackColor = False
		Me.ChkCLA.BackColor = System.Drawing.SystemColors.Control
		Me.ChkCLA.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkCLA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkCLA.Location = New System.Drawing.Point(16, 16)
		Me.ChkCLA.Name = "ChkCLA"
		Me.ChkCLA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkCLA.Size = New System.Drawing.Size(185, 25)
		Me.ChkCLA.TabIndex = 1
		Me.ChkCLA.Text = "CL - Classificati"
		Me.ChkCLA.UseVisualStyleBackColor = False
		Me.ChkFTM.BackColor = System.Drawing.SystemColors.Control
		Me.ChkFTM.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkFTM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkFTM.Location = New System.Drawing.Point(16, 40)
		Me.ChkFTM.Name = "ChkFTM"
		Me.ChkFTM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkFTM.Size = New System.Drawing.Size(198, 25)
		Me.ChkFTM.TabIndex = 3
		Me.ChkFTM.Text = "FT - Fuori Tempo Massimo *"
		Me.ChkFTM.UseVisualStyleBackColor = False
		Me.ChkERR.BackColor = System.Drawing.SystemColors.Control
		Me.ChkERR.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkERR.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkERR.Location = New System.Drawing.Point(16, 64)
		Me.ChkERR.Name = "ChkERR"
		Me.ChkERR.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkERR.Size = New System.Drawing.Size(198, 25)
		Me.ChkERR.TabIndex = 5
		Me.ChkERR.Text = "PE - Punzonatura Errata *"
		Me.ChkERR.UseVisualStyleBackColor = False
		Me.chkMAN.BackColor = System.Drawing.SystemColors.Control
		Me.chkMAN.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMAN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMAN.Location = New System.Drawing.Point(16, 88)
		Me.chkMAN.Name = "chkMAN"
		Me.chkMAN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMAN.Size = New System.Drawing.Size(198, 25)
		Me.chkMAN.TabIndex = 6
		Me.chkMAN.Text = "PM - Punzonatura Mancante *"
		Me.chkMAN.UseVisualStyleBackColor = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 192)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(198, 33)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "* Se il tempo non è stato inserito il progressivo risulterà sbagliato"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(352, 248)
		Me.Controls.Add(CmdStampa)
		Me.Controls.Add(CmdAnnulla)
		Me.Controls.Add(Stampa1)
		Me.Controls.Add(Stampa2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmStampaCronologico"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Stampa Cronologico"
		Me.Stampa1.ResumeLayout(False)
		Me.Stampa2.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
