Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Settings of the open race that the card readout, the relays and Trail-O follow.
''' </summary>
Public Class FrmImpostazioniGara

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmImpostazioniGara_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        chkValidaLanterneMancanti.Checked = Gara.ValidaLanterneMancanti
        chkControlloTempoFinish.Checked = Gara.ControlloTempoFinish
        chkRichiediNomeScarico.Checked = Gara.RichiediNomeScarico
        chkRichiediNomeSoloNoleggio.Checked = Gara.RichiediNomeSoloNoleggio
        chkScaricoSRR.Checked = Gara.ScaricoSRR
        For Each tipo As TypePartenza In [Enum].GetValues(GetType(TypePartenza))
            cmbTipoTempoPartenza.Items.Add(tipo)
        Next
        For Each tipo As TypeTempoFine In [Enum].GetValues(GetType(TypeTempoFine))
            cmbTipoTempoFine.Items.Add(tipo)
        Next
        cmbTipoTempoPartenza.SelectedItem = Gara.TipoTempoPartenza
        cmbTipoTempoFine.SelectedItem = Gara.TipoTempoFine
        chkImportaDecimi.Checked = Gara.ImportaDecimi
        chkPursuit.Checked = Gara.Pursuit
        chkAbilitaFrazioni.Checked = Gara.AbilitaFrazioni
        chkPettStaffettaXXXS.Checked = Gara.PettStaffettaXXXS
        chkSpostaCardStaffetta.Checked = Gara.SpostaCardStaffetta
        udSpostaCardFrazionisti.Value = Math.Max(udSpostaCardFrazionisti.Minimum, Math.Min(udSpostaCardFrazionisti.Maximum, Gara.SpostaCardStaffettaFrazionisti))
        chkTrailSoloTempo.Checked = Gara.TrailSoloTempo
        chkTrailGSS.Checked = Gara.TrailGSS
        chkTrailTempoLimiteStaffettaAtleta.Checked = Gara.TrailTempoLimiteStaffettaAtleta
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Gara.ValidaLanterneMancanti = chkValidaLanterneMancanti.Checked
        Gara.ControlloTempoFinish = chkControlloTempoFinish.Checked
        Gara.RichiediNomeScarico = chkRichiediNomeScarico.Checked
        Gara.RichiediNomeSoloNoleggio = chkRichiediNomeSoloNoleggio.Checked
        Gara.ScaricoSRR = chkScaricoSRR.Checked
        Gara.TipoTempoPartenza = CType(cmbTipoTempoPartenza.SelectedItem, TypePartenza)
        Gara.TipoTempoFine = CType(cmbTipoTempoFine.SelectedItem, TypeTempoFine)
        Gara.ImportaDecimi = chkImportaDecimi.Checked
        Gara.Pursuit = chkPursuit.Checked
        Gara.AbilitaFrazioni = chkAbilitaFrazioni.Checked
        Gara.PettStaffettaXXXS = chkPettStaffettaXXXS.Checked
        Gara.SpostaCardStaffetta = chkSpostaCardStaffetta.Checked
        Gara.SpostaCardStaffettaFrazionisti = CInt(udSpostaCardFrazionisti.Value)
        Gara.TrailSoloTempo = chkTrailSoloTempo.Checked
        Gara.TrailGSS = chkTrailGSS.Checked
        Gara.TrailTempoLimiteStaffettaAtleta = chkTrailTempoLimiteStaffettaAtleta.Checked
        frmMain.Instance.ModificaFile()
        DialogResult = DialogResult.OK
    End Sub

End Class
