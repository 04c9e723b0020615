<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGriglieWizard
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGriglieWizard))
        Me.GroupPaginaVacanti = New System.Windows.Forms.GroupBox()
        Me.lblNonSeparare = New System.Windows.Forms.Label()
        Me.UDNonSeparare = New System.Windows.Forms.NumericUpDown()
        Me.ChkSeparaAtleti = New System.Windows.Forms.CheckBox()
        Me.cmdManSpaziLiberi = New System.Windows.Forms.Button()
        Me.chkStessiSpaziLiberi = New System.Windows.Forms.CheckBox()
        Me.chkAggiungiSpaziLiberi = New System.Windows.Forms.CheckBox()
        Me.UDSpaziFine = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UDSpazi = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdFine = New System.Windows.Forms.Button()
        Me.cmdAvanti = New System.Windows.Forms.Button()
        Me.cmdIndietro = New System.Windows.Forms.Button()
        Me.cmdModAvanzata = New System.Windows.Forms.Button()
        Me.GroupPaginaPartenzaPercorsi = New System.Windows.Forms.GroupBox()
        Me.cmdAbbinamentoPercorsi = New System.Windows.Forms.Button()
        Me.UDIntervalloPercorsi = New System.Windows.Forms.NumericUpDown()
        Me.optPartenzaPercorsiMinuti = New System.Windows.Forms.RadioButton()
        Me.chkAbbinamentoPercorsiAutomatico = New System.Windows.Forms.CheckBox()
        Me.optPartenzaPercorsiPariDispari = New System.Windows.Forms.RadioButton()
        Me.GroupPaginaListaBase = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAbbinaListe = New System.Windows.Forms.Button()
        Me.chkListaBaseOrdineInverso = New System.Windows.Forms.CheckBox()
        Me.chkUsaListaBase = New System.Windows.Forms.CheckBox()
        Me.GroupPaginaMinutiDistacco = New System.Windows.Forms.GroupBox()
        Me.cmdIntervalloSingoleCategorie = New System.Windows.Forms.Button()
        Me.chkUsaStessoIntervallo = New System.Windows.Forms.CheckBox()
        Me.chkUsaIntervallo30Sec = New System.Windows.Forms.CheckBox()
        Me.UDIntervalli = New System.Windows.Forms.NumericUpDown()
        Me.lblIntervallo = New System.Windows.Forms.Label()
        Me.GroupPartenzeCategorie = New System.Windows.Forms.GroupBox()
        Me.chkOrdineAutomaticoCategorie = New System.Windows.Forms.CheckBox()
        Me.cmdModificaOridineCat = New System.Windows.Forms.Button()
        Me.GroupFine = New System.Windows.Forms.GroupBox()
        Me.cmdRivediImpostazioni = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBlocchi = New System.Windows.Forms.GroupBox()
        Me.chkGruppiMantieniOrdine = New System.Windows.Forms.CheckBox()
        Me.lblGruppi = New System.Windows.Forms.Label()
        Me.udGruppi = New System.Windows.Forms.NumericUpDown()
        Me.optGruppiAutomatici = New System.Windows.Forms.RadioButton()
        Me.chkUsaGruppi = New System.Windows.Forms.CheckBox()
        Me.optGruppiPredefiniti = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkGruppiAtleti = New System.Windows.Forms.CheckBox()
        Me.boxGruppiSocieta = New System.Windows.Forms.GroupBox()
        Me.GroupPaginaVacanti.SuspendLayout()
        CType(Me.UDNonSeparare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSpaziFine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSpazi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPaginaPartenzaPercorsi.SuspendLayout()
        CType(Me.UDIntervalloPercorsi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPaginaListaBase.SuspendLayout()
        Me.GroupPaginaMinutiDistacco.SuspendLayout()
        CType(Me.UDIntervalli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPartenzeCategorie.SuspendLayout()
        Me.GroupFine.SuspendLayout()
        Me.GroupBlocchi.SuspendLayout()
        CType(Me.udGruppi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.boxGruppiSocieta.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupPaginaVacanti
        '
        Me.GroupPaginaVacanti.Controls.Add(Me.lblNonSeparare)
        Me.GroupPaginaVacanti.Controls.Add(Me.UDNonSeparare)
        Me.GroupPaginaVacanti.Controls.Add(Me.ChkSeparaAtleti)
        Me.GroupPaginaVacanti.Controls.Add(Me.cmdManSpaziLiberi)
        Me.GroupPaginaVacanti.Controls.Add(Me.chkStessiSpaziLiberi)
        Me.GroupPaginaVacanti.Controls.Add(Me.chkAggiungiSpaziLiberi)
        Me.GroupPaginaVacanti.Controls.Add(Me.UDSpaziFine)
        Me.GroupPaginaVacanti.Controls.Add(Me.Label4)
        Me.GroupPaginaVacanti.Controls.Add(Me.UDSpazi)
        Me.GroupPaginaVacanti.Controls.Add(Me.Label2)
        Me.GroupPaginaVacanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupPaginaVacanti.Location = New System.Drawing.Point(10, 3)
        Me.GroupPaginaVacanti.Name = "GroupPaginaVacanti"
        Me.GroupPaginaVacanti.Size = New System.Drawing.Size(463, 312)
        Me.GroupPaginaVacanti.TabIndex = 0
        Me.GroupPaginaVacanti.TabStop = False
        Me.GroupPaginaVacanti.Text = "Spazi Liberi"
        '
        'lblNonSeparare
        '
        Me.lblNonSeparare.AutoSize = True
        Me.lblNonSeparare.Location = New System.Drawing.Point(50, 241)
        Me.lblNonSeparare.Name = "lblNonSeparare"
        Me.lblNonSeparare.Size = New System.Drawing.Size(238, 13)
        Me.lblNonSeparare.TabIndex = 75
        Me.lblNonSeparare.Text = "Non separare se il numero degli atleti è inferiore a"
        '
        'UDNonSeparare
        '
        Me.UDNonSeparare.Location = New System.Drawing.Point(315, 239)
        Me.UDNonSeparare.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDNonSeparare.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UDNonSeparare.Name = "UDNonSeparare"
        Me.UDNonSeparare.Size = New System.Drawing.Size(34, 20)
        Me.UDNonSeparare.TabIndex = 6
        Me.UDNonSeparare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDNonSeparare.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ChkSeparaAtleti
        '
        Me.ChkSeparaAtleti.AutoSize = True
        Me.ChkSeparaAtleti.Location = New System.Drawing.Point(9, 216)
        Me.ChkSeparaAtleti.Name = "ChkSeparaAtleti"
        Me.ChkSeparaAtleti.Size = New System.Drawing.Size(180, 17)
        Me.ChkSeparaAtleti.TabIndex = 5
        Me.ChkSeparaAtleti.Text = "Separa atleti della stessa società"
        Me.ChkSeparaAtleti.UseVisualStyleBackColor = True
        '
        'cmdManSpaziLiberi
        '
        Me.cmdManSpaziLiberi.Location = New System.Drawing.Point(25, 161)
        Me.cmdManSpaziLiberi.Name = "cmdManSpaziLiberi"
        Me.cmdManSpaziLiberi.Size = New System.Drawing.Size(160, 23)
        Me.cmdManSpaziLiberi.TabIndex = 4
        Me.cmdManSpaziLiberi.Text = "Modifica singole categorie"
        Me.cmdManSpaziLiberi.UseVisualStyleBackColor = True
        '
        'chkStessiSpaziLiberi
        '
        Me.chkStessiSpaziLiberi.AutoSize = True
        Me.chkStessiSpaziLiberi.Location = New System.Drawing.Point(25, 38)
        Me.chkStessiSpaziLiberi.Name = "chkStessiSpaziLiberi"
        Me.chkStessiSpaziLiberi.Size = New System.Drawing.Size(252, 17)
        Me.chkStessiSpaziLiberi.TabIndex = 1
        Me.chkStessiSpaziLiberi.Text = "Usa le stesse impostazioni per tutte le categorie:"
        Me.chkStessiSpaziLiberi.UseVisualStyleBackColor = True
        '
        'chkAggiungiSpaziLiberi
        '
        Me.chkAggiungiSpaziLiberi.AutoSize = True
        Me.chkAggiungiSpaziLiberi.Location = New System.Drawing.Point(53, 267)
        Me.chkAggiungiSpaziLiberi.Name = "chkAggiungiSpaziLiberi"
        Me.chkAggiungiSpaziLiberi.Size = New System.Drawing.Size(366, 17)
        Me.chkAggiungiSpaziLiberi.TabIndex = 7
        Me.chkAggiungiSpaziLiberi.Text = "Aggiungi spazi liberi in automatico per separare atleti della stessa società"
        Me.chkAggiungiSpaziLiberi.UseVisualStyleBackColor = True
        '
        'UDSpaziFine
        '
        Me.UDSpaziFine.Location = New System.Drawing.Point(179, 87)
        Me.UDSpaziFine.Name = "UDSpaziFine"
        Me.UDSpaziFine.Size = New System.Drawing.Size(45, 20)
        Me.UDSpaziFine.TabIndex = 3
        Me.UDSpaziFine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(50, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Spazi liberi (fine)"
        '
        'UDSpazi
        '
        Me.UDSpazi.Location = New System.Drawing.Point(179, 61)
        Me.UDSpazi.Name = "UDSpazi"
        Me.UDSpazi.Size = New System.Drawing.Size(45, 20)
        Me.UDSpazi.TabIndex = 2
        Me.UDSpazi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(50, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Spazi liberi"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnnulla.Location = New System.Drawing.Point(10, 321)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnnulla.Size = New System.Drawing.Size(96, 33)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = False
        '
        'cmdFine
        '
        Me.cmdFine.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFine.Enabled = False
        Me.cmdFine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFine.Location = New System.Drawing.Point(408, 321)
        Me.cmdFine.Name = "cmdFine"
        Me.cmdFine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFine.Size = New System.Drawing.Size(65, 33)
        Me.cmdFine.TabIndex = 5
        Me.cmdFine.Text = "Fine"
        Me.cmdFine.UseVisualStyleBackColor = False
        '
        'cmdAvanti
        '
        Me.cmdAvanti.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAvanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAvanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAvanti.Location = New System.Drawing.Point(336, 321)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAvanti.Size = New System.Drawing.Size(65, 33)
        Me.cmdAvanti.TabIndex = 4
        Me.cmdAvanti.Text = "Avanti ->"
        Me.cmdAvanti.UseVisualStyleBackColor = False
        '
        'cmdIndietro
        '
        Me.cmdIndietro.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIndietro.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIndietro.Enabled = False
        Me.cmdIndietro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIndietro.Location = New System.Drawing.Point(265, 321)
        Me.cmdIndietro.Name = "cmdIndietro"
        Me.cmdIndietro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIndietro.Size = New System.Drawing.Size(65, 33)
        Me.cmdIndietro.TabIndex = 3
        Me.cmdIndietro.Text = "<- Indietro"
        Me.cmdIndietro.UseVisualStyleBackColor = False
        '
        'cmdModAvanzata
        '
        Me.cmdModAvanzata.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModAvanzata.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModAvanzata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModAvanzata.Location = New System.Drawing.Point(112, 321)
        Me.cmdModAvanzata.Name = "cmdModAvanzata"
        Me.cmdModAvanzata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModAvanzata.Size = New System.Drawing.Size(147, 33)
        Me.cmdModAvanzata.TabIndex = 2
        Me.cmdModAvanzata.Text = "Mod. Avanzata"
        Me.cmdModAvanzata.UseVisualStyleBackColor = False
        '
        'GroupPaginaPartenzaPercorsi
        '
        Me.GroupPaginaPartenzaPercorsi.Controls.Add(Me.cmdAbbinamentoPercorsi)
        Me.GroupPaginaPartenzaPercorsi.Controls.Add(Me.UDIntervalloPercorsi)
        Me.GroupPaginaPartenzaPercorsi.Controls.Add(Me.optPartenzaPercorsiMinuti)
        Me.GroupPaginaPartenzaPercorsi.Controls.Add(Me.chkAbbinamentoPercorsiAutomatico)
        Me.GroupPaginaPartenzaPercorsi.Controls.Add(Me.optPartenzaPercorsiPariDispari)
        Me.GroupPaginaPartenzaPercorsi.Location = New System.Drawing.Point(516, 3)
        Me.GroupPaginaPartenzaPercorsi.Name = "GroupPaginaPartenzaPercorsi"
        Me.GroupPaginaPartenzaPercorsi.Size = New System.Drawing.Size(463, 312)
        Me.GroupPaginaPartenzaPercorsi.TabIndex = 1
        Me.GroupPaginaPartenzaPercorsi.TabStop = False
        Me.GroupPaginaPartenzaPercorsi.Text = "Partenza Percorsi"
        '
        'cmdAbbinamentoPercorsi
        '
        Me.cmdAbbinamentoPercorsi.Location = New System.Drawing.Point(25, 161)
        Me.cmdAbbinamentoPercorsi.Name = "cmdAbbinamentoPercorsi"
        Me.cmdAbbinamentoPercorsi.Size = New System.Drawing.Size(160, 23)
        Me.cmdAbbinamentoPercorsi.TabIndex = 5
        Me.cmdAbbinamentoPercorsi.Text = "Abbinamento manuale"
        Me.cmdAbbinamentoPercorsi.UseVisualStyleBackColor = True
        '
        'UDIntervalloPercorsi
        '
        Me.UDIntervalloPercorsi.Location = New System.Drawing.Point(245, 112)
        Me.UDIntervalloPercorsi.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDIntervalloPercorsi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UDIntervalloPercorsi.Name = "UDIntervalloPercorsi"
        Me.UDIntervalloPercorsi.Size = New System.Drawing.Size(34, 20)
        Me.UDIntervalloPercorsi.TabIndex = 4
        Me.UDIntervalloPercorsi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDIntervalloPercorsi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optPartenzaPercorsiMinuti
        '
        Me.optPartenzaPercorsiMinuti.AutoSize = True
        Me.optPartenzaPercorsiMinuti.Location = New System.Drawing.Point(64, 115)
        Me.optPartenzaPercorsiMinuti.Name = "optPartenzaPercorsiMinuti"
        Me.optPartenzaPercorsiMinuti.Size = New System.Drawing.Size(260, 17)
        Me.optPartenzaPercorsiMinuti.TabIndex = 3
        Me.optPartenzaPercorsiMinuti.TabStop = True
        Me.optPartenzaPercorsiMinuti.Text = "Distribuisci partenza percorsi su                    minuti"
        Me.optPartenzaPercorsiMinuti.UseVisualStyleBackColor = True
        '
        'chkAbbinamentoPercorsiAutomatico
        '
        Me.chkAbbinamentoPercorsiAutomatico.AutoSize = True
        Me.chkAbbinamentoPercorsiAutomatico.Location = New System.Drawing.Point(25, 38)
        Me.chkAbbinamentoPercorsiAutomatico.Name = "chkAbbinamentoPercorsiAutomatico"
        Me.chkAbbinamentoPercorsiAutomatico.Size = New System.Drawing.Size(227, 17)
        Me.chkAbbinamentoPercorsiAutomatico.TabIndex = 1
        Me.chkAbbinamentoPercorsiAutomatico.Text = "Abbinamento partenza percorsi automatico"
        Me.chkAbbinamentoPercorsiAutomatico.UseVisualStyleBackColor = True
        '
        'optPartenzaPercorsiPariDispari
        '
        Me.optPartenzaPercorsiPariDispari.AutoSize = True
        Me.optPartenzaPercorsiPariDispari.Location = New System.Drawing.Point(64, 74)
        Me.optPartenzaPercorsiPariDispari.Name = "optPartenzaPercorsiPariDispari"
        Me.optPartenzaPercorsiPariDispari.Size = New System.Drawing.Size(227, 17)
        Me.optPartenzaPercorsiPariDispari.TabIndex = 2
        Me.optPartenzaPercorsiPariDispari.TabStop = True
        Me.optPartenzaPercorsiPariDispari.Text = "Dividi percorsi partenza minuti pari e dispari"
        Me.optPartenzaPercorsiPariDispari.UseVisualStyleBackColor = True
        '
        'GroupPaginaListaBase
        '
        Me.GroupPaginaListaBase.Controls.Add(Me.Label1)
        Me.GroupPaginaListaBase.Controls.Add(Me.cmdAbbinaListe)
        Me.GroupPaginaListaBase.Controls.Add(Me.chkListaBaseOrdineInverso)
        Me.GroupPaginaListaBase.Controls.Add(Me.chkUsaListaBase)
        Me.GroupPaginaListaBase.Location = New System.Drawing.Point(10, 360)
        Me.GroupPaginaListaBase.Name = "GroupPaginaListaBase"
        Me.GroupPaginaListaBase.Size = New System.Drawing.Size(463, 312)
        Me.GroupPaginaListaBase.TabIndex = 20
        Me.GroupPaginaListaBase.TabStop = False
        Me.GroupPaginaListaBase.Text = "Liste Base"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 286)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "* Solo le categorie con una lista base abbinata usano questa funzione"
        '
        'cmdAbbinaListe
        '
        Me.cmdAbbinaListe.Location = New System.Drawing.Point(25, 161)
        Me.cmdAbbinaListe.Name = "cmdAbbinaListe"
        Me.cmdAbbinaListe.Size = New System.Drawing.Size(160, 23)
        Me.cmdAbbinaListe.TabIndex = 2
        Me.cmdAbbinaListe.Text = "Abbina liste"
        Me.cmdAbbinaListe.UseVisualStyleBackColor = True
        '
        'chkListaBaseOrdineInverso
        '
        Me.chkListaBaseOrdineInverso.AutoSize = True
        Me.chkListaBaseOrdineInverso.Checked = True
        Me.chkListaBaseOrdineInverso.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkListaBaseOrdineInverso.Location = New System.Drawing.Point(25, 61)
        Me.chkListaBaseOrdineInverso.Name = "chkListaBaseOrdineInverso"
        Me.chkListaBaseOrdineInverso.Size = New System.Drawing.Size(275, 17)
        Me.chkListaBaseOrdineInverso.TabIndex = 1
        Me.chkListaBaseOrdineInverso.Text = "Usa ordine di partenza invertito rispetto alla lista base"
        Me.chkListaBaseOrdineInverso.UseVisualStyleBackColor = True
        '
        'chkUsaListaBase
        '
        Me.chkUsaListaBase.AutoSize = True
        Me.chkUsaListaBase.Location = New System.Drawing.Point(25, 38)
        Me.chkUsaListaBase.Name = "chkUsaListaBase"
        Me.chkUsaListaBase.Size = New System.Drawing.Size(202, 17)
        Me.chkUsaListaBase.TabIndex = 0
        Me.chkUsaListaBase.Text = "Usa la lista base per creare la griglia *"
        Me.chkUsaListaBase.UseVisualStyleBackColor = True
        '
        'GroupPaginaMinutiDistacco
        '
        Me.GroupPaginaMinutiDistacco.Controls.Add(Me.cmdIntervalloSingoleCategorie)
        Me.GroupPaginaMinutiDistacco.Controls.Add(Me.chkUsaStessoIntervallo)
        Me.GroupPaginaMinutiDistacco.Controls.Add(Me.chkUsaIntervallo30Sec)
        Me.GroupPaginaMinutiDistacco.Controls.Add(Me.UDIntervalli)
        Me.GroupPaginaMinutiDistacco.Controls.Add(Me.lblIntervallo)
        Me.GroupPaginaMinutiDistacco.Location = New System.Drawing.Point(496, 329)
        Me.GroupPaginaMinutiDistacco.Name = "GroupPaginaMinutiDistacco"
        Me.GroupPaginaMinutiDistacco.Size = New System.Drawing.Size(463, 312)
        Me.GroupPaginaMinutiDistacco.TabIndex = 21
        Me.GroupPaginaMinutiDistacco.TabStop = False
        Me.GroupPaginaMinutiDistacco.Text = "Tempo di distacco"
        '
        'cmdIntervalloSingoleCategorie
        '
        Me.cmdIntervalloSingoleCategorie.Location = New System.Drawing.Point(25, 161)
        Me.cmdIntervalloSingoleCategorie.Name = "cmdIntervalloSingoleCategorie"
        Me.cmdIntervalloSingoleCategorie.Size = New System.Drawing.Size(160, 23)
        Me.cmdIntervalloSingoleCategorie.TabIndex = 75
        Me.cmdIntervalloSingoleCategorie.Text = "Modifica singole categorie"
        Me.cmdIntervalloSingoleCategorie.UseVisualStyleBackColor = True
        '
        'chkUsaStessoIntervallo
        '
        Me.chkUsaStessoIntervallo.AutoSize = True
        Me.chkUsaStessoIntervallo.Location = New System.Drawing.Point(25, 38)
        Me.chkUsaStessoIntervallo.Name = "chkUsaStessoIntervallo"
        Me.chkUsaStessoIntervallo.Size = New System.Drawing.Size(252, 17)
        Me.chkUsaStessoIntervallo.TabIndex = 74
        Me.chkUsaStessoIntervallo.Text = "Usa le stesse impostazioni per tutte le categorie:"
        Me.chkUsaStessoIntervallo.UseVisualStyleBackColor = True
        '
        'chkUsaIntervallo30Sec
        '
        Me.chkUsaIntervallo30Sec.AutoSize = True
        Me.chkUsaIntervallo30Sec.Location = New System.Drawing.Point(56, 109)
        Me.chkUsaIntervallo30Sec.Name = "chkUsaIntervallo30Sec"
        Me.chkUsaIntervallo30Sec.Size = New System.Drawing.Size(147, 17)
        Me.chkUsaIntervallo30Sec.TabIndex = 65
        Me.chkUsaIntervallo30Sec.Text = "Usa intervallo 30 Secondi"
        Me.chkUsaIntervallo30Sec.UseVisualStyleBackColor = True
        '
        'UDIntervalli
        '
        Me.UDIntervalli.Location = New System.Drawing.Point(319, 74)
        Me.UDIntervalli.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDIntervalli.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UDIntervalli.Name = "UDIntervalli"
        Me.UDIntervalli.Size = New System.Drawing.Size(45, 20)
        Me.UDIntervalli.TabIndex = 63
        Me.UDIntervalli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDIntervalli.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblIntervallo
        '
        Me.lblIntervallo.AutoSize = True
        Me.lblIntervallo.Location = New System.Drawing.Point(53, 76)
        Me.lblIntervallo.Name = "lblIntervallo"
        Me.lblIntervallo.Size = New System.Drawing.Size(224, 13)
        Me.lblIntervallo.TabIndex = 64
        Me.lblIntervallo.Text = "Intervalli tra atleti della stesso percorso (minuti)"
        '
        'GroupPartenzeCategorie
        '
        Me.GroupPartenzeCategorie.Controls.Add(Me.chkOrdineAutomaticoCategorie)
        Me.GroupPartenzeCategorie.Controls.Add(Me.cmdModificaOridineCat)
        Me.GroupPartenzeCategorie.Location = New System.Drawing.Point(985, 3)
        Me.GroupPartenzeCategorie.Name = "GroupPartenzeCategorie"
        Me.GroupPartenzeCategorie.Size = New System.Drawing.Size(463, 312)
        Me.GroupPartenzeCategorie.TabIndex = 22
        Me.GroupPartenzeCategorie.TabStop = False
        Me.GroupPartenzeCategorie.Text = "Ordine e partenze Categorie"
        '
        'chkOrdineAutomaticoCategorie
        '
        Me.chkOrdineAutomaticoCategorie.AutoSize = True
        Me.chkOrdineAutomaticoCategorie.Location = New System.Drawing.Point(25, 38)
        Me.chkOrdineAutomaticoCategorie.Name = "chkOrdineAutomaticoCategorie"
        Me.chkOrdineAutomaticoCategorie.Size = New System.Drawing.Size(244, 17)
        Me.chkOrdineAutomaticoCategorie.TabIndex = 70
        Me.chkOrdineAutomaticoCategorie.Text = "Ordine e tempo partenza categorie automatico"
        Me.chkOrdineAutomaticoCategorie.UseVisualStyleBackColor = True
        '
        'cmdModificaOridineCat
        '
        Me.cmdModificaOridineCat.Location = New System.Drawing.Point(25, 161)
        Me.cmdModificaOridineCat.Name = "cmdModificaOridineCat"
        Me.cmdModificaOridineCat.Size = New System.Drawing.Size(160, 23)
        Me.cmdModificaOridineCat.TabIndex = 69
        Me.cmdModificaOridineCat.Text = "Modifiche manuali"
        Me.cmdModificaOridineCat.UseVisualStyleBackColor = True
        '
        'GroupFine
        '
        Me.GroupFine.Controls.Add(Me.cmdRivediImpostazioni)
        Me.GroupFine.Controls.Add(Me.Label6)
        Me.GroupFine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupFine.Location = New System.Drawing.Point(985, 329)
        Me.GroupFine.Name = "GroupFine"
        Me.GroupFine.Size = New System.Drawing.Size(463, 312)
        Me.GroupFine.TabIndex = 23
        Me.GroupFine.TabStop = False
        Me.GroupFine.Text = "Wizard completato"
        '
        'cmdRivediImpostazioni
        '
        Me.cmdRivediImpostazioni.Location = New System.Drawing.Point(28, 161)
        Me.cmdRivediImpostazioni.Name = "cmdRivediImpostazioni"
        Me.cmdRivediImpostazioni.Size = New System.Drawing.Size(160, 23)
        Me.cmdRivediImpostazioni.TabIndex = 76
        Me.cmdRivediImpostazioni.Text = "Rivedi impostazioni"
        Me.cmdRivediImpostazioni.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(165, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Premere 'Fine' per creare le griglie"
        '
        'GroupBlocchi
        '
        Me.GroupBlocchi.Controls.Add(Me.chkGruppiAtleti)
        Me.GroupBlocchi.Controls.Add(Me.boxGruppiSocieta)
        Me.GroupBlocchi.Controls.Add(Me.chkUsaGruppi)
        Me.GroupBlocchi.Location = New System.Drawing.Point(965, 563)
        Me.GroupBlocchi.Name = "GroupBlocchi"
        Me.GroupBlocchi.Size = New System.Drawing.Size(463, 312)
        Me.GroupBlocchi.TabIndex = 24
        Me.GroupBlocchi.TabStop = False
        Me.GroupBlocchi.Text = "Gruppi"
        '
        'chkGruppiMantieniOrdine
        '
        Me.chkGruppiMantieniOrdine.AutoSize = True
        Me.chkGruppiMantieniOrdine.Location = New System.Drawing.Point(65, 42)
        Me.chkGruppiMantieniOrdine.Name = "chkGruppiMantieniOrdine"
        Me.chkGruppiMantieniOrdine.Size = New System.Drawing.Size(189, 17)
        Me.chkGruppiMantieniOrdine.TabIndex = 6
        Me.chkGruppiMantieniOrdine.Text = "Mantieni ordine di partenza gruppo"
        Me.chkGruppiMantieniOrdine.UseVisualStyleBackColor = True
        '
        'lblGruppi
        '
        Me.lblGruppi.AutoSize = True
        Me.lblGruppi.Location = New System.Drawing.Point(74, 101)
        Me.lblGruppi.Name = "lblGruppi"
        Me.lblGruppi.Size = New System.Drawing.Size(78, 13)
        Me.lblGruppi.TabIndex = 5
        Me.lblGruppi.Text = "Numero Gruppi"
        '
        'udGruppi
        '
        Me.udGruppi.Location = New System.Drawing.Point(194, 97)
        Me.udGruppi.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.udGruppi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udGruppi.Name = "udGruppi"
        Me.udGruppi.Size = New System.Drawing.Size(34, 20)
        Me.udGruppi.TabIndex = 4
        Me.udGruppi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udGruppi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optGruppiAutomatici
        '
        Me.optGruppiAutomatici.AutoSize = True
        Me.optGruppiAutomatici.Location = New System.Drawing.Point(39, 77)
        Me.optGruppiAutomatici.Name = "optGruppiAutomatici"
        Me.optGruppiAutomatici.Size = New System.Drawing.Size(107, 17)
        Me.optGruppiAutomatici.TabIndex = 3
        Me.optGruppiAutomatici.TabStop = True
        Me.optGruppiAutomatici.Text = "Gruppi automatici"
        Me.optGruppiAutomatici.UseVisualStyleBackColor = True
        '
        'chkUsaGruppi
        '
        Me.chkUsaGruppi.AutoSize = True
        Me.chkUsaGruppi.Location = New System.Drawing.Point(20, 19)
        Me.chkUsaGruppi.Name = "chkUsaGruppi"
        Me.chkUsaGruppi.Size = New System.Drawing.Size(139, 17)
        Me.chkUsaGruppi.TabIndex = 1
        Me.chkUsaGruppi.Text = "Dividi per gruppi società"
        Me.chkUsaGruppi.UseVisualStyleBackColor = True
        '
        'optGruppiPredefiniti
        '
        Me.optGruppiPredefiniti.AutoSize = True
        Me.optGruppiPredefiniti.Location = New System.Drawing.Point(39, 19)
        Me.optGruppiPredefiniti.Name = "optGruppiPredefiniti"
        Me.optGruppiPredefiniti.Size = New System.Drawing.Size(198, 17)
        Me.optGruppiPredefiniti.TabIndex = 2
        Me.optGruppiPredefiniti.TabStop = True
        Me.optGruppiPredefiniti.Text = "Usa gruppi predefiniti"
        Me.optGruppiPredefiniti.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(479, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "485x390"
        Me.Label3.Visible = False
        '
        'chkGruppiAtleti
        '
        Me.chkGruppiAtleti.AutoSize = True
        Me.chkGruppiAtleti.Location = New System.Drawing.Point(20, 198)
        Me.chkGruppiAtleti.Name = "chkGruppiAtleti"
        Me.chkGruppiAtleti.Size = New System.Drawing.Size(127, 17)
        Me.chkGruppiAtleti.TabIndex = 7
        Me.chkGruppiAtleti.Text = "Dividi per gruppi atleti"
        Me.chkGruppiAtleti.UseVisualStyleBackColor = True
        '
        'boxGruppiSocieta
        '
        Me.boxGruppiSocieta.Controls.Add(Me.optGruppiPredefiniti)
        Me.boxGruppiSocieta.Controls.Add(Me.optGruppiAutomatici)
        Me.boxGruppiSocieta.Controls.Add(Me.chkGruppiMantieniOrdine)
        Me.boxGruppiSocieta.Controls.Add(Me.udGruppi)
        Me.boxGruppiSocieta.Controls.Add(Me.lblGruppi)
        Me.boxGruppiSocieta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.boxGruppiSocieta.Location = New System.Drawing.Point(20, 42)
        Me.boxGruppiSocieta.Name = "boxGruppiSocieta"
        Me.boxGruppiSocieta.Size = New System.Drawing.Size(353, 135)
        Me.boxGruppiSocieta.TabIndex = 8
        Me.boxGruppiSocieta.TabStop = False
        '
        'FrmGriglieWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 361)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBlocchi)
        Me.Controls.Add(Me.GroupFine)
        Me.Controls.Add(Me.GroupPartenzeCategorie)
        Me.Controls.Add(Me.GroupPaginaListaBase)
        Me.Controls.Add(Me.GroupPaginaMinutiDistacco)
        Me.Controls.Add(Me.GroupPaginaPartenzaPercorsi)
        Me.Controls.Add(Me.cmdModAvanzata)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdFine)
        Me.Controls.Add(Me.cmdAvanti)
        Me.Controls.Add(Me.cmdIndietro)
        Me.Controls.Add(Me.GroupPaginaVacanti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGriglieWizard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Griglie Wizard"
        Me.GroupPaginaVacanti.ResumeLayout(false)
        Me.GroupPaginaVacanti.PerformLayout
        CType(Me.UDNonSeparare,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.UDSpaziFine,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.UDSpazi,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupPaginaPartenzaPercorsi.ResumeLayout(false)
        Me.GroupPaginaPartenzaPercorsi.PerformLayout
        CType(Me.UDIntervalloPercorsi,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupPaginaListaBase.ResumeLayout(false)
        Me.GroupPaginaListaBase.PerformLayout
        Me.GroupPaginaMinutiDistacco.ResumeLayout(false)
        Me.GroupPaginaMinutiDistacco.PerformLayout
        CType(Me.UDIntervalli,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupPartenzeCategorie.ResumeLayout(false)
        Me.GroupPartenzeCategorie.PerformLayout
        Me.GroupFine.ResumeLayout(false)
        Me.GroupFine.PerformLayout
        Me.GroupBlocchi.ResumeLayout(false)
        Me.GroupBlocchi.PerformLayout
        CType(Me.udGruppi,System.ComponentModel.ISupportInitialize).EndInit
        Me.boxGruppiSocieta.ResumeLayout(false)
        Me.boxGruppiSocieta.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents GroupPaginaVacanti As System.Windows.Forms.GroupBox
    Public WithEvents cmdAnnulla As System.Windows.Forms.Button
    Public WithEvents cmdFine As System.Windows.Forms.Button
    Public WithEvents cmdAvanti As System.Windows.Forms.Button
    Public WithEvents cmdIndietro As System.Windows.Forms.Button
    Public WithEvents cmdModAvanzata As System.Windows.Forms.Button
    Friend WithEvents GroupPaginaPartenzaPercorsi As System.Windows.Forms.GroupBox
    Friend WithEvents chkAggiungiSpaziLiberi As System.Windows.Forms.CheckBox
    Friend WithEvents optPartenzaPercorsiMinuti As System.Windows.Forms.RadioButton
    Friend WithEvents chkAbbinamentoPercorsiAutomatico As System.Windows.Forms.CheckBox
    Friend WithEvents optPartenzaPercorsiPariDispari As System.Windows.Forms.RadioButton
    Friend WithEvents UDIntervalloPercorsi As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdAbbinamentoPercorsi As System.Windows.Forms.Button
    Friend WithEvents GroupPaginaListaBase As System.Windows.Forms.GroupBox
    Friend WithEvents GroupPaginaMinutiDistacco As System.Windows.Forms.GroupBox
    Friend WithEvents chkListaBaseOrdineInverso As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsaListaBase As System.Windows.Forms.CheckBox
    Friend WithEvents UDIntervalli As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIntervallo As System.Windows.Forms.Label
    Friend WithEvents cmdAbbinaListe As System.Windows.Forms.Button
    Friend WithEvents chkUsaIntervallo30Sec As System.Windows.Forms.CheckBox
    Friend WithEvents UDSpaziFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UDSpazi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupPartenzeCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents cmdModificaOridineCat As System.Windows.Forms.Button
    Friend WithEvents cmdManSpaziLiberi As System.Windows.Forms.Button
    Friend WithEvents chkStessiSpaziLiberi As System.Windows.Forms.CheckBox
    Friend WithEvents chkOrdineAutomaticoCategorie As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdIntervalloSingoleCategorie As System.Windows.Forms.Button
    Friend WithEvents chkUsaStessoIntervallo As System.Windows.Forms.CheckBox
    Friend WithEvents GroupFine As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRivediImpostazioni As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents UDNonSeparare As NumericUpDown
    Friend WithEvents ChkSeparaAtleti As CheckBox
    Friend WithEvents lblNonSeparare As Label
    Friend WithEvents GroupBlocchi As System.Windows.Forms.GroupBox
    Friend WithEvents udGruppi As System.Windows.Forms.NumericUpDown
    Friend WithEvents optGruppiAutomatici As System.Windows.Forms.RadioButton
    Friend WithEvents chkUsaGruppi As System.Windows.Forms.CheckBox
    Friend WithEvents optGruppiPredefiniti As System.Windows.Forms.RadioButton
    Friend WithEvents chkGruppiMantieniOrdine As System.Windows.Forms.CheckBox
    Friend WithEvents lblGruppi As System.Windows.Forms.Label
    Friend WithEvents chkGruppiAtleti As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents boxGruppiSocieta As GroupBox
End Class
