Imports Obterex.Engine.Dati

''' <summary>
''' Options → Settings: the controls show MyEngine.Instance.Opzioni, OK writes them back and saves
''' the options file, Cancel leaves the options as they were.
''' </summary>
Partial Friend Class FrmImpostazioni

    ''' <summary>
    ''' True while Load fills the controls, so the restart note shows only for the user's changes.
    ''' </summary>
    Private Loading As Boolean

    Private ReadOnly Property Opzioni As DatiOpzioni
        Get
            Return MyEngine.Instance.Opzioni
        End Get
    End Property

    ''' <summary>
    ''' Backup levels in the order of the radio buttons of BackupOptions.
    ''' </summary>
    Private ReadOnly LivelliBackup As Integer() = {1, 2, 5, 10, 20, 50}

    Private Function BackupOptions() As RadioButton()
        Return {OptBackup1, OptBackup2, OptBackup5, OptBackup10, optBackup20, optBackup50}
    End Function

    Private Sub FrmImpostazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        Loading = True
        With Opzioni
            chkApriUltimoFile.Checked = .ApriFileAllaPartenza
            If .SalvataggioAutomatico Then
                OptAuto.Checked = True
            ElseIf .SalvataggioTimer Then
                OptTempo.Checked = True
            Else
                OptManuale.Checked = True
            End If
            udSalvataggioTempo.Value = Limita(udSalvataggioTempo, .SalvataggioTempo)
            chkNoZip.Checked = .SalvataggioNoZip
            For i As Integer = 0 To LivelliBackup.Length - 1
                BackupOptions()(i).Checked = (LivelliBackup(i) = .LivelliBackup)
            Next
            TxtPercorso.Text = .PercorsoCrono

            ChkTessera.Checked = .ObbligTessera
            ChkNazione.Checked = .ObbligNazione
            chkPercorso.Checked = .ObbligPercorso
            chkIscrizioneSceltaAuto.Checked = .IscrizioneAutoCat
            chkCotrolloEta.Checked = .ControlloIscrizioneCat
            chkMVP.Checked = .IscrizioneMVP2
            chkAutoCompletamento.Checked = .AutoCompletamento
            CaricaCombo(cmbCampoIscrizioni, .IscrizioneFocus)
            chkAbilitaControlloCard.Checked = .ControlloCardDoppia
            chkStampaEtichettaVerticale.Checked = .StampaEtichettaVerticale
            chkAbilitaRFID.Checked = .IscrizioneRFID
            chkDescrizioniPuntiTer.Checked = .DescrizionePuntiTer
            chkStampaDirettaTer.Checked = .StampaDirettaTer
            txtIntestazioneTermica.Text = .IntestazioneRicevutaTer
            chkAbilitaControlloCertificato.Checked = .ControlloCertificato

            chkStampeInvertiCognomeNome.Checked = .InvertiNomeCognome
            chkStampaCard2Griglia.Checked = .StampaGrigliaCard2
            CaricaCombo(cmbOrdineStampeMinuti, .OrdineStampaGriglia)
            chkStampaNazioneElencoSocieta.Checked = .StampaNazioneSocieta
            chkStampaTotIscritti.Checked = .StampaTotIscritti
            CaricaCombo(cmbPettoraliStaffetta, .PettoraliStaffetta)
            CaricaCombo(cmbStampaAnno, .StampaAnnoMode)
            CaricaCombo(cmbOrdineGriglieSoc, .OrdineStampaGrigliaSocieta)
            CaricaCombo(cmbModStampaPartenza, .ModStampaPartenza)
            chkStampaSoloIscrittiTutteLeGare.Checked = .StampaIscrittiTutteLeGareMD
            chkStampaClassificaLudica.Checked = .StampaClassificaLudico
            chkStessoMinutoStessaPagina.Checked = .StampaGrigliaMinutiStessaPagina
            chkStampaDecimi.Checked = .StampaDecimi
            chkStampaPuntiParzialiGSS.Checked = .StampaPuntiParzialiGSS
            chkStampaParzialiStaffette.Checked = .StampaParzialiStaffette
            chkStampaFirmaSocieta.Checked = .StampaFirmaSocieta
            chkNonStampareCatVuote.Checked = .NonStampareCatVuote
            chkStampaMinutiMancanti.Checked = .StampaMinutiMancanti
            chkStampaPercorso.Checked = .StampaPercorso
            udPodio.Value = Limita(udPodio, .PosizioniPodio)
            chkStampaDatiCategoria.Checked = .StampaDatiCategoria
            chkStampaBandiera.Checked = .StampaBandiera
            optStampaDataSoloAnno.Checked = .StampaAnno
            optStampaDataCompleta.Checked = Not .StampaAnno
            chkAggiungiMarca.Checked = .AggiungiMarcaDaBollo
            chkStampaPunteggiGaraChiusa.Checked = .StampaPunteggiGaraChiusa
            chkUnaCategoriaPagina.Checked = .UnaCategoriaPerPagina
            OptStampaPDF.Checked = .UsaStampaPDF
            OptStampaOLD.Checked = Not .UsaStampaPDF
            ChkStampaGrigliaPDF.Checked = .CreaGrigliaPDF
            chkStampaUnicode.Checked = .StampaUnicode

            chkRicevutaPersonalizzata.Checked = Not .RicevutaStandard
            chkFirmaPersonalizzataRicevuta.Checked = .RicevutaFirmaPersonalizzata
            txtTestoPersonalizzatoRicevuta.Text = .TestoPersonalizzatoRicevuta
            chkStampaMarcaDaBollo.Checked = .StampaMarcaDaBollo
            txtEuro.Value = Limita(txtEuro, Helpers.Instance.GetEuro(.LimiteMarcaDaBollo))
            txtCent.Value = Limita(txtCent, Helpers.Instance.GetCent(.LimiteMarcaDaBollo))
            txtEuroMarca.Value = Limita(txtEuroMarca, Helpers.Instance.GetEuro(.QuotaMarcaDaBollo))
            txtCentMarca.Value = Limita(txtCentMarca, Helpers.Instance.GetCent(.QuotaMarcaDaBollo))
            chkEsenteDaBollo.Checked = .StampaEsenzioneBollo

            optSlaveManuale.Checked = .ModalitaSlaveManuale
            optSlaveAuto.Checked = Not .ModalitaSlaveManuale

            chkAbilitaWebServer.Checked = .EnableWebServer
            txtPortaWebServer.Text = .WebServerPort.ToString
            chkAbilitaTcpIpServer.Checked = .EnableServer
            txtPortaTcpipServer.Text = .ServerPort.ToString

            chkSJCrono.Checked = .SJCrono
            chkAutoMargeCard.Checked = .AutoMergeCard
            udRisultatiValidiGSS.Value = Limita(udRisultatiValidiGSS, .PosizioniValideGSS)
            chkClassificaStaffettaLancio.Checked = .ClassStaffettaLancio
            chkTrailControlloSequenza.Checked = .TrailControlloSequenza
            chkAvvisoSpeakerMD.Checked = .AvvisoRicalcoloMultidays
            udScoreTeamNumeroMinimo.Value = Limita(udScoreTeamNumeroMinimo, .MinScoreTeamPunti)
            chkScoreTeamPermettiSquadreIncomplete.Checked = .PermettiScoreTeamIncompleti
            CaricaCombo(cmbModifcaNomiSocieta, .ModificaNomiSocieta)
            chkEscludiSJ.Checked = .EscludiSJ
            chkScaricaBeta.Checked = .ScaricaVersioniBeta
            chkMostraPercorsoCompleto.Checked = .MostraPercorsoCompleto
            chkRicaricaCalleRo.Checked = .RicaricaCallero
            chkMostraAvvertimenti.Checked = .MostraAvvertimenti
            ChkAutoOpenFile.Checked = .ApriFileDopoCreazione
            chkDaControllare.Checked = .SequenzaDaControllare
            chkEliminaSpaziLiberi.Checked = .EliminaVacantiPartenza
            chkOrdineListeX10.Checked = .OrdinaListaX10
            chkEliminaPunzonatureDoppie.Checked = .EliminaDoppiaPunzonatura
            chkCercaAggiornamenti.Checked = .AbilitaAggiornamento
        End With
        chkAbilitaServer_CheckedChanged(Nothing, Nothing)
        chkEsenteDaBollo_CheckedChanged(Nothing, Nothing)
        Loading = False
    End Sub

    Private Sub Salva()
        With Opzioni
            .ApriFileAllaPartenza = chkApriUltimoFile.Checked
            .SalvataggioAutomatico = OptAuto.Checked
            .SalvataggioTimer = OptTempo.Checked
            .SalvataggioTempo = CInt(udSalvataggioTempo.Value)
            .SalvataggioNoZip = chkNoZip.Checked
            For i As Integer = 0 To LivelliBackup.Length - 1
                If BackupOptions()(i).Checked Then .LivelliBackup = LivelliBackup(i)
            Next
            .PercorsoCrono = TxtPercorso.Text

            .ObbligTessera = ChkTessera.Checked
            .ObbligNazione = ChkNazione.Checked
            .ObbligPercorso = chkPercorso.Checked
            .IscrizioneAutoCat = chkIscrizioneSceltaAuto.Checked
            .ControlloIscrizioneCat = chkCotrolloEta.Checked
            .IscrizioneMVP2 = chkMVP.Checked
            .AutoCompletamento = chkAutoCompletamento.Checked
            .IscrizioneFocus = cmbCampoIscrizioni.SelectedItem
            .ControlloCardDoppia = chkAbilitaControlloCard.Checked
            .StampaEtichettaVerticale = chkStampaEtichettaVerticale.Checked
            .IscrizioneRFID = chkAbilitaRFID.Checked
            .DescrizionePuntiTer = chkDescrizioniPuntiTer.Checked
            .StampaDirettaTer = chkStampaDirettaTer.Checked
            .IntestazioneRicevutaTer = txtIntestazioneTermica.Text
            .ControlloCertificato = chkAbilitaControlloCertificato.Checked

            .InvertiNomeCognome = chkStampeInvertiCognomeNome.Checked
            .StampaGrigliaCard2 = chkStampaCard2Griglia.Checked
            .OrdineStampaGriglia = cmbOrdineStampeMinuti.SelectedItem
            .StampaNazioneSocieta = chkStampaNazioneElencoSocieta.Checked
            .StampaTotIscritti = chkStampaTotIscritti.Checked
            .PettoraliStaffetta = cmbPettoraliStaffetta.SelectedItem
            .StampaAnnoMode = cmbStampaAnno.SelectedItem
            .OrdineStampaGrigliaSocieta = cmbOrdineGriglieSoc.SelectedItem
            .ModStampaPartenza = cmbModStampaPartenza.SelectedItem
            .StampaIscrittiTutteLeGareMD = chkStampaSoloIscrittiTutteLeGare.Checked
            .StampaClassificaLudico = chkStampaClassificaLudica.Checked
            .StampaGrigliaMinutiStessaPagina = chkStessoMinutoStessaPagina.Checked
            .StampaDecimi = chkStampaDecimi.Checked
            .StampaPuntiParzialiGSS = chkStampaPuntiParzialiGSS.Checked
            .StampaParzialiStaffette = chkStampaParzialiStaffette.Checked
            .StampaFirmaSocieta = chkStampaFirmaSocieta.Checked
            .NonStampareCatVuote = chkNonStampareCatVuote.Checked
            .StampaMinutiMancanti = chkStampaMinutiMancanti.Checked
            .StampaPercorso = chkStampaPercorso.Checked
            .PosizioniPodio = CInt(udPodio.Value)
            .StampaDatiCategoria = chkStampaDatiCategoria.Checked
            .StampaBandiera = chkStampaBandiera.Checked
            .StampaAnno = optStampaDataSoloAnno.Checked
            .AggiungiMarcaDaBollo = chkAggiungiMarca.Checked
            .StampaPunteggiGaraChiusa = chkStampaPunteggiGaraChiusa.Checked
            .UnaCategoriaPerPagina = chkUnaCategoriaPagina.Checked
            .UsaStampaPDF = OptStampaPDF.Checked
            .CreaGrigliaPDF = ChkStampaGrigliaPDF.Checked
            .StampaUnicode = chkStampaUnicode.Checked

            .RicevutaStandard = Not chkRicevutaPersonalizzata.Checked
            .RicevutaFirmaPersonalizzata = chkFirmaPersonalizzataRicevuta.Checked
            .TestoPersonalizzatoRicevuta = txtTestoPersonalizzatoRicevuta.Text
            .StampaMarcaDaBollo = chkStampaMarcaDaBollo.Checked
            .LimiteMarcaDaBollo = Helpers.Instance.GetEuroDbl(CInt(txtEuro.Value), CInt(txtCent.Value))
            .QuotaMarcaDaBollo = Helpers.Instance.GetEuroDbl(CInt(txtEuroMarca.Value), CInt(txtCentMarca.Value))
            .StampaEsenzioneBollo = chkEsenteDaBollo.Checked

            .ModalitaSlaveManuale = optSlaveManuale.Checked

            .EnableWebServer = chkAbilitaWebServer.Checked
            .WebServerPort = Evnovo.Utils.Instance.ConvertTo(txtPortaWebServer.Text, .WebServerPort)
            .EnableServer = chkAbilitaTcpIpServer.Checked
            .ServerPort = Evnovo.Utils.Instance.ConvertTo(txtPortaTcpipServer.Text, .ServerPort)

            .SJCrono = chkSJCrono.Checked
            .AutoMergeCard = chkAutoMargeCard.Checked
            .PosizioniValideGSS = CInt(udRisultatiValidiGSS.Value)
            .ClassStaffettaLancio = chkClassificaStaffettaLancio.Checked
            .TrailControlloSequenza = chkTrailControlloSequenza.Checked
            .AvvisoRicalcoloMultidays = chkAvvisoSpeakerMD.Checked
            .MinScoreTeamPunti = CInt(udScoreTeamNumeroMinimo.Value)
            .PermettiScoreTeamIncompleti = chkScoreTeamPermettiSquadreIncomplete.Checked
            .ModificaNomiSocieta = cmbModifcaNomiSocieta.SelectedItem
            .EscludiSJ = chkEscludiSJ.Checked
            .ScaricaVersioniBeta = chkScaricaBeta.Checked
            .MostraPercorsoCompleto = chkMostraPercorsoCompleto.Checked
            .RicaricaCallero = chkRicaricaCalleRo.Checked
            .MostraAvvertimenti = chkMostraAvvertimenti.Checked
            .ApriFileDopoCreazione = ChkAutoOpenFile.Checked
            .SequenzaDaControllare = chkDaControllare.Checked
            .EliminaVacantiPartenza = chkEliminaSpaziLiberi.Checked
            .OrdinaListaX10 = chkOrdineListeX10.Checked
            .EliminaDoppiaPunzonatura = chkEliminaPunzonatureDoppie.Checked
            .AbilitaAggiornamento = chkCercaAggiornamenti.Checked
        End With
    End Sub

    ''' <summary>
    ''' Fills an unfilled combo with the members of the value's enum and selects the value.
    ''' </summary>
    Private Sub CaricaCombo(ByVal cmb As ComboBox, ByVal valore As [Enum])
        cmb.DropDownStyle = ComboBoxStyle.DropDownList
        For Each v As Object In [Enum].GetValues(valore.GetType())
            cmb.Items.Add(v)
        Next
        cmb.SelectedItem = valore
    End Sub

    Private Function Limita(ByVal ud As NumericUpDown, ByVal valore As Decimal) As Decimal
        Return Math.Max(ud.Minimum, Math.Min(ud.Maximum, valore))
    End Function

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        Salva()
        MyEngine.Instance.SalvaOpzioni()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CmdAnnulla_Click(sender As Object, e As EventArgs) Handles CmdAnnulla.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks the Crono file read by the automatic import; kept only when OK is pressed.
    ''' </summary>
    Private Sub CmdImposta_Click(sender As Object, e As EventArgs) Handles CmdImposta.Click
        Using d As New OpenFileDialog
            d.FileName = ""
            d.Filter = LM.T("Obterex Crono (*.oc2)|*.oc2")
            If d.ShowDialog() = DialogResult.OK Then TxtPercorso.Text = d.FileName
        End Using
    End Sub

    ''' <summary>
    ''' A port can be typed only while its server is enabled; the servers start with the program,
    ''' so a change here needs a restart.
    ''' </summary>
    Private Sub chkAbilitaServer_CheckedChanged(sender As Object, e As EventArgs) Handles chkAbilitaWebServer.CheckedChanged, chkAbilitaTcpIpServer.CheckedChanged
        txtPortaWebServer.Enabled = chkAbilitaWebServer.Checked
        txtPortaTcpipServer.Enabled = chkAbilitaTcpIpServer.Checked
        If Not Loading Then lblRiavvia.Visible = True
    End Sub

    Private Sub txtPorta_TextChanged(sender As Object, e As EventArgs) Handles txtPortaWebServer.TextChanged, txtPortaTcpipServer.TextChanged
        Dim txt As TextBox = CType(sender, TextBox)
        If txt.Text <> "" AndAlso Not IsNumeric(txt.Text) Then
            MsgBox(LM.T("Immettere un codice numerico."), MsgBoxStyle.Exclamation, LM.T("Porta"))
            txt.Text = ""
        End If
        If Not Loading Then lblRiavvia.Visible = True
    End Sub

    ''' <summary>
    ''' A port outside 1-65535 is refused and the saved port is put back.
    ''' </summary>
    Private Sub txtPorta_Leave(sender As Object, e As EventArgs) Handles txtPortaWebServer.Leave, txtPortaTcpipServer.Leave
        Dim txt As TextBox = CType(sender, TextBox)
        Dim porta As Integer
        If Integer.TryParse(txt.Text, porta) AndAlso porta > 0 AndAlso porta <= 65535 Then Return
        MsgBox(LM.T("Porta non valida (1-65535)."), MsgBoxStyle.Exclamation, LM.T("Porta"))
        txt.Text = If(txt Is txtPortaWebServer, Opzioni.WebServerPort, Opzioni.ServerPort).ToString
    End Sub

    ''' <summary>
    ''' A receipt exempt from stamp duty carries no stamp, so the stamp settings are switched off.
    ''' </summary>
    Private Sub chkEsenteDaBollo_CheckedChanged(sender As Object, e As EventArgs) Handles chkEsenteDaBollo.CheckedChanged
        If chkEsenteDaBollo.Checked Then chkStampaMarcaDaBollo.Checked = False
        GroupBox1.Enabled = Not chkEsenteDaBollo.Checked
    End Sub

End Class
