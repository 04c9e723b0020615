<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpostazioniGara
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpScarico = New System.Windows.Forms.GroupBox()
        Me.chkValidaLanterneMancanti = New System.Windows.Forms.CheckBox()
        Me.chkControlloTempoFinish = New System.Windows.Forms.CheckBox()
        Me.chkRichiediNomeScarico = New System.Windows.Forms.CheckBox()
        Me.chkRichiediNomeSoloNoleggio = New System.Windows.Forms.CheckBox()
        Me.chkScaricoSRR = New System.Windows.Forms.CheckBox()
        Me.lblTipoTempoPartenza = New System.Windows.Forms.Label()
        Me.cmbTipoTempoPartenza = New System.Windows.Forms.ComboBox()
        Me.lblTipoTempoFine = New System.Windows.Forms.Label()
        Me.cmbTipoTempoFine = New System.Windows.Forms.ComboBox()
        Me.grpGara = New System.Windows.Forms.GroupBox()
        Me.chkImportaDecimi = New System.Windows.Forms.CheckBox()
        Me.chkPursuit = New System.Windows.Forms.CheckBox()
        Me.chkAbilitaFrazioni = New System.Windows.Forms.CheckBox()
        Me.chkPettStaffettaXXXS = New System.Windows.Forms.CheckBox()
        Me.chkSpostaCardStaffetta = New System.Windows.Forms.CheckBox()
        Me.udSpostaCardFrazionisti = New System.Windows.Forms.NumericUpDown()
        Me.grpTrail = New System.Windows.Forms.GroupBox()
        Me.chkTrailSoloTempo = New System.Windows.Forms.CheckBox()
        Me.chkTrailGSS = New System.Windows.Forms.CheckBox()
        Me.chkTrailTempoLimiteStaffettaAtleta = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.grpScarico.SuspendLayout()
        Me.grpGara.SuspendLayout()
        Me.grpTrail.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpScarico
        '
        Me.grpScarico.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkValidaLanterneMancanti, Me.chkControlloTempoFinish, Me.chkRichiediNomeScarico, Me.chkRichiediNomeSoloNoleggio, Me.chkScaricoSRR, Me.lblTipoTempoPartenza, Me.cmbTipoTempoPartenza, Me.lblTipoTempoFine, Me.cmbTipoTempoFine})
        Me.grpScarico.Location = New System.Drawing.Point(12, 12)
        Me.grpScarico.Name = "grpScarico"
        Me.grpScarico.Size = New System.Drawing.Size(396, 166)
        Me.grpScarico.TabIndex = 0
        Me.grpScarico.Text = "Scarico card"
        '
        'chkValidaLanterneMancanti
        '
        Me.chkValidaLanterneMancanti.Location = New System.Drawing.Point(10, 20)
        Me.chkValidaLanterneMancanti.Name = "chkValidaLanterneMancanti"
        Me.chkValidaLanterneMancanti.Size = New System.Drawing.Size(376, 20)
        Me.chkValidaLanterneMancanti.TabIndex = 1
        Me.chkValidaLanterneMancanti.Text = "Convalida lanterne mancanti (stazioni non funzionanti)"
        '
        'chkControlloTempoFinish
        '
        Me.chkControlloTempoFinish.Location = New System.Drawing.Point(10, 42)
        Me.chkControlloTempoFinish.Name = "chkControlloTempoFinish"
        Me.chkControlloTempoFinish.Size = New System.Drawing.Size(376, 20)
        Me.chkControlloTempoFinish.TabIndex = 2
        Me.chkControlloTempoFinish.Text = "Controllo tempo di arrivo"
        '
        'chkRichiediNomeScarico
        '
        Me.chkRichiediNomeScarico.Location = New System.Drawing.Point(10, 64)
        Me.chkRichiediNomeScarico.Name = "chkRichiediNomeScarico"
        Me.chkRichiediNomeScarico.Size = New System.Drawing.Size(376, 20)
        Me.chkRichiediNomeScarico.TabIndex = 3
        Me.chkRichiediNomeScarico.Text = "Richiedi il nome allo scarico"
        '
        'chkRichiediNomeSoloNoleggio
        '
        Me.chkRichiediNomeSoloNoleggio.Location = New System.Drawing.Point(10, 86)
        Me.chkRichiediNomeSoloNoleggio.Name = "chkRichiediNomeSoloNoleggio"
        Me.chkRichiediNomeSoloNoleggio.Size = New System.Drawing.Size(376, 20)
        Me.chkRichiediNomeSoloNoleggio.TabIndex = 4
        Me.chkRichiediNomeSoloNoleggio.Text = "Richiedi il nome solo per le Si-Card a noleggio"
        '
        'chkScaricoSRR
        '
        Me.chkScaricoSRR.Location = New System.Drawing.Point(10, 108)
        Me.chkScaricoSRR.Name = "chkScaricoSRR"
        Me.chkScaricoSRR.Size = New System.Drawing.Size(376, 20)
        Me.chkScaricoSRR.TabIndex = 5
        Me.chkScaricoSRR.Text = "Crea scarico da punti radio (SRR - SIAC)"
        '
        'lblTipoTempoPartenza
        '
        Me.lblTipoTempoPartenza.Location = New System.Drawing.Point(10, 137)
        Me.lblTipoTempoPartenza.Name = "lblTipoTempoPartenza"
        Me.lblTipoTempoPartenza.Size = New System.Drawing.Size(55, 17)
        Me.lblTipoTempoPartenza.Text = "Partenza"
        '
        'cmbTipoTempoPartenza
        '
        Me.cmbTipoTempoPartenza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoTempoPartenza.Location = New System.Drawing.Point(68, 134)
        Me.cmbTipoTempoPartenza.Name = "cmbTipoTempoPartenza"
        Me.cmbTipoTempoPartenza.Size = New System.Drawing.Size(125, 21)
        Me.cmbTipoTempoPartenza.TabIndex = 19
        '
        'lblTipoTempoFine
        '
        Me.lblTipoTempoFine.Location = New System.Drawing.Point(205, 137)
        Me.lblTipoTempoFine.Name = "lblTipoTempoFine"
        Me.lblTipoTempoFine.Size = New System.Drawing.Size(50, 17)
        Me.lblTipoTempoFine.Text = "Arrivo"
        '
        'cmbTipoTempoFine
        '
        Me.cmbTipoTempoFine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoTempoFine.Location = New System.Drawing.Point(258, 134)
        Me.cmbTipoTempoFine.Name = "cmbTipoTempoFine"
        Me.cmbTipoTempoFine.Size = New System.Drawing.Size(128, 21)
        Me.cmbTipoTempoFine.TabIndex = 20
        '
        'grpGara
        '
        Me.grpGara.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkImportaDecimi, Me.chkPursuit, Me.chkAbilitaFrazioni, Me.chkPettStaffettaXXXS, Me.chkSpostaCardStaffetta, Me.udSpostaCardFrazionisti})
        Me.grpGara.Location = New System.Drawing.Point(12, 184)
        Me.grpGara.Name = "grpGara"
        Me.grpGara.Size = New System.Drawing.Size(396, 160)
        Me.grpGara.TabIndex = 6
        Me.grpGara.Text = "Gara"
        '
        'chkImportaDecimi
        '
        Me.chkImportaDecimi.Location = New System.Drawing.Point(10, 20)
        Me.chkImportaDecimi.Name = "chkImportaDecimi"
        Me.chkImportaDecimi.Size = New System.Drawing.Size(376, 20)
        Me.chkImportaDecimi.TabIndex = 7
        Me.chkImportaDecimi.Text = "Importa i decimi di secondo"
        '
        'chkPursuit
        '
        Me.chkPursuit.Location = New System.Drawing.Point(10, 42)
        Me.chkPursuit.Name = "chkPursuit"
        Me.chkPursuit.Size = New System.Drawing.Size(376, 20)
        Me.chkPursuit.TabIndex = 8
        Me.chkPursuit.Text = "Gara a inseguimento (Pursuit)"
        '
        'chkAbilitaFrazioni
        '
        Me.chkAbilitaFrazioni.Location = New System.Drawing.Point(10, 64)
        Me.chkAbilitaFrazioni.Name = "chkAbilitaFrazioni"
        Me.chkAbilitaFrazioni.Size = New System.Drawing.Size(376, 20)
        Me.chkAbilitaFrazioni.TabIndex = 9
        Me.chkAbilitaFrazioni.Text = "Staffette: abilita tempi di frazione"
        '
        'chkPettStaffettaXXXS
        '
        Me.chkPettStaffettaXXXS.Location = New System.Drawing.Point(10, 86)
        Me.chkPettStaffettaXXXS.Name = "chkPettStaffettaXXXS"
        Me.chkPettStaffettaXXXS.Size = New System.Drawing.Size(376, 20)
        Me.chkPettStaffettaXXXS.TabIndex = 10
        Me.chkPettStaffettaXXXS.Text = "Staffette: pettorali formato XXXS"
        '
        'chkSpostaCardStaffetta
        '
        Me.chkSpostaCardStaffetta.Location = New System.Drawing.Point(10, 108)
        Me.chkSpostaCardStaffetta.Name = "chkSpostaCardStaffetta"
        Me.chkSpostaCardStaffetta.Size = New System.Drawing.Size(260, 20)
        Me.chkSpostaCardStaffetta.TabIndex = 11
        Me.chkSpostaCardStaffetta.Text = "Staffette: Si-Card passata tra frazionisti"
        '
        'udSpostaCardFrazionisti
        '
        Me.udSpostaCardFrazionisti.Minimum = 2
        Me.udSpostaCardFrazionisti.Maximum = 20
        Me.udSpostaCardFrazionisti.Location = New System.Drawing.Point(280, 108)
        Me.udSpostaCardFrazionisti.Name = "udSpostaCardFrazionisti"
        Me.udSpostaCardFrazionisti.Size = New System.Drawing.Size(50, 20)
        Me.udSpostaCardFrazionisti.TabIndex = 12
        '
        'grpTrail
        '
        Me.grpTrail.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkTrailSoloTempo, Me.chkTrailGSS, Me.chkTrailTempoLimiteStaffettaAtleta})
        Me.grpTrail.Location = New System.Drawing.Point(12, 350)
        Me.grpTrail.Name = "grpTrail"
        Me.grpTrail.Size = New System.Drawing.Size(396, 60)
        Me.grpTrail.TabIndex = 13
        Me.grpTrail.Text = "Trail-O"
        '
        'chkTrailSoloTempo
        '
        Me.chkTrailSoloTempo.Location = New System.Drawing.Point(10, 16)
        Me.chkTrailSoloTempo.Name = "chkTrailSoloTempo"
        Me.chkTrailSoloTempo.Size = New System.Drawing.Size(180, 20)
        Me.chkTrailSoloTempo.TabIndex = 14
        Me.chkTrailSoloTempo.Text = "Solo tempo"
        '
        'chkTrailGSS
        '
        Me.chkTrailGSS.Location = New System.Drawing.Point(195, 16)
        Me.chkTrailGSS.Name = "chkTrailGSS"
        Me.chkTrailGSS.Size = New System.Drawing.Size(190, 20)
        Me.chkTrailGSS.TabIndex = 15
        Me.chkTrailGSS.Text = "Campionati Studenteschi"
        '
        'chkTrailTempoLimiteStaffettaAtleta
        '
        Me.chkTrailTempoLimiteStaffettaAtleta.Location = New System.Drawing.Point(10, 36)
        Me.chkTrailTempoLimiteStaffettaAtleta.Name = "chkTrailTempoLimiteStaffettaAtleta"
        Me.chkTrailTempoLimiteStaffettaAtleta.Size = New System.Drawing.Size(376, 20)
        Me.chkTrailTempoLimiteStaffettaAtleta.TabIndex = 16
        Me.chkTrailTempoLimiteStaffettaAtleta.Text = "Staffette: tempo limite per atleta"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(252, 416)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 17
        Me.cmdOk.Text = "Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(333, 416)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 18
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmImpostazioniGara
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(420, 446)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpScarico, Me.grpGara, Me.grpTrail, Me.cmdOk, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImpostazioniGara"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni Gara"
        Me.grpScarico.ResumeLayout(False)
        Me.grpGara.ResumeLayout(False)
        Me.grpTrail.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpScarico As System.Windows.Forms.GroupBox
    Friend WithEvents chkValidaLanterneMancanti As System.Windows.Forms.CheckBox
    Friend WithEvents chkControlloTempoFinish As System.Windows.Forms.CheckBox
    Friend WithEvents chkRichiediNomeScarico As System.Windows.Forms.CheckBox
    Friend WithEvents chkRichiediNomeSoloNoleggio As System.Windows.Forms.CheckBox
    Friend WithEvents chkScaricoSRR As System.Windows.Forms.CheckBox
    Friend WithEvents lblTipoTempoPartenza As System.Windows.Forms.Label
    Friend WithEvents cmbTipoTempoPartenza As System.Windows.Forms.ComboBox
    Friend WithEvents lblTipoTempoFine As System.Windows.Forms.Label
    Friend WithEvents cmbTipoTempoFine As System.Windows.Forms.ComboBox
    Friend WithEvents grpGara As System.Windows.Forms.GroupBox
    Friend WithEvents chkImportaDecimi As System.Windows.Forms.CheckBox
    Friend WithEvents chkPursuit As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbilitaFrazioni As System.Windows.Forms.CheckBox
    Friend WithEvents chkPettStaffettaXXXS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpostaCardStaffetta As System.Windows.Forms.CheckBox
    Friend WithEvents udSpostaCardFrazionisti As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpTrail As System.Windows.Forms.GroupBox
    Friend WithEvents chkTrailSoloTempo As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrailGSS As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrailTempoLimiteStaffettaAtleta As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
