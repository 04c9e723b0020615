' Drives the athlete entry dialog: the Load handler shapes the form from the current race (Gara)
' and options, then fills the fields from Atleta or from a new DatiAtleta. Lookups in the athlete
' and club archives fill fields from a card number or a surname, and CaricaDati copies a found
' record into every control. CalcolaQuota, CaricaCertificato and the course list are recomputed
' whenever the category, rentals or chosen races change. Loading stops lookups and the
' archive-combo handlers while the lists are filled. Saving or printing goes through Salva, and
' Chiusura tells FormClosing whether Atleta should be kept or cleared.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Obterex.Symbols

Partial Public Class frmModificaAtleti
	Inherits System.Windows.Forms.Form

	Private Sub frmModificaAtleti_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Loading stays True until the end of Load, so setting SelectedItem on the archive combos
		' below does not rebuild autocompletion early and CaricaTessera does nothing.
		LM.Translate(Me, ToolTip1)
		Loading = True

		For Each dcat As DatiCategoria In Gara.Categorie.Values
			CmbCategoria.Items.Add(dcat)
		Next
		
		For Each nazione As ElencoNazione In Elenchi.Instance.Nazioni.Values
			CmbNazione.Items.Add(nazione)
		Next
		
		' Only the items whose Codice equals the saved DefaultArchivio are preselected. If none
		' matches, the combo is left with no selection, and GetNazione then returns its text.
		Dim ndefault As ElencoNazione = Nothing
		For Each n As ElencoNazione In Elenchi.Instance.NazioniAtleti
			If n Is Nothing Then Continue For
			cmbElenco.Items.Add(n)
			If n.Codice = MyEngine.Instance.Opzioni.DefaultArchivio Then ndefault = n
		Next
		If ndefault IsNot Nothing Then cmbElenco.SelectedItem = ndefault
		
		ndefault = Nothing
		For Each n As ElencoNazione In Elenchi.Instance.NazioniSocieta
			If n Is Nothing Then Continue For
			cmbNazioneSocieta.Items.Add(n)
			If n.Codice = MyEngine.Instance.Opzioni.DefaultArchivio Then ndefault = n
		Next
		If ndefault IsNot Nothing Then cmbNazioneSocieta.SelectedItem = ndefault
		
		' Rental 0 is always shown and its text comes from the designer. Rentals 1 to 3 are shown
		' only when enabled in the race and take the race's description as their text.
		For i = 0 To 3
			ChkNoleggio(i).Visible = IIf(i = 0, True, Gara.Noleggi(i).Abilita)
			If i > 0 Then ChkNoleggio(i).Text = Gara.Noleggi(i).Descrizione
		Next
		
		If (Not Gara.MultiPercorso) Then
			cmbPercorso.Visible = False
			lblPercorso.Visible = False
		End If
		
		' In trail relay races the variant combo is moved to the course combo's position, which is
		' hidden here unless the race is multi-course.
		If Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Relay Then
			lblVariante.Top = lblPercorso.Top
			cmbVariante.Top = cmbPercorso.Top
			lblVariante.Visible = True
			cmbVariante.Visible = True
		End If
		
		' The start time and the relay launch box are shown only once the race state has reached
		' Griglie or a later value.
		lblPartenza.Visible = (Gara.StatoGara >= TypeStatoGara.Griglie)
		TempoPartenzaDecimi.Visible = lblPartenza.Visible
		If Gara.TipoGara = TypeGara.Staffetta Then chkLancioStaffetta.Visible = (Gara.StatoGara >= TypeStatoGara.Griglie)
		
		If Gara.Pursuit Then
			lblQualification.Visible = True
			dtQualification.Visible = True
		End If
		
		' The same checkbox is reused. For the -1 value it is shown relabelled as a switch for not
		' computing points.
		Select Case Gara.TipoPunteggio
			Case PunteggiType.GSS
				chkGSSIndividuale.Visible = True
			Case CType(-1, PunteggiType)
				chkGSSIndividuale.Visible = True
				chkGSSIndividuale.Text = LM.T("Non calcolare punteggi")
			Case Else
				chkGSSIndividuale.Visible = False
		End Select
		
		If Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailGSS Then chkGSSIndividuale.Visible = True
		If Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Sprint Then
			lblCompensazione.Visible = True
			udCompensazioneTrail.Visible = True
		End If
		
		If VerificaV4(False) Then
			lblCard2.Visible = True
			txtCard2.Visible = True
		End If
		' These are drop-down entries on the card button. The rental-management entry is added
		' only when IsObterex is set, and without it the bib field is hidden.
		Me.cmdCallero.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Prossimo Numero"), New EventHandler(AddressOf NextCalleRo)))
		Me.cmdCallero.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Scegli Numero"), New EventHandler(AddressOf ScegliCalleRo)))
		If IsObterex Then Me.cmdCallero.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Gestione Noleggio"), New EventHandler(AddressOf GestioneCallero)))
		If Not IsObterex Then lblPettorale.Visible = False : TxtPettorale.Visible = False
		
		If Gara.IsMain Then
			CaricaListaGare()
			' Widens the form to 752 pixels and keeps it centred. For example, a width of 600
			' moves Left by (752-600)/2 = 76 pixels to the left.
			Left = CInt(Left - (752 - Width) / 2)
			Width = 752
			chkP.Visible = False
			chkT.Visible = False
		Else
			GroupMD.Visible = False
		End If
		
		' A new athlete gets its club name from the ITA club list by matching the default
		' CodiceSocieta. In a multi-race project it is entered in every race, and it gets the only
		' category when the race has just one.
		If Atleta Is Nothing Then
			Atleta = New DatiAtleta
			For Each s As ElencoSocieta In Elenchi.Instance.GetSocieta("ITA").Values
				If s.Codice = Atleta.CodiceSocieta Then Atleta.Societa = s.Nome : Exit For
			Next
			If Gara.IsMain Then
				For Each g As DatiGaraHeader In MyEngine.Instance.Progetto.Gare
					
					Atleta.Iscrizioni.Add(g.IdGara)
				Next
			End If
			If Gara.Categorie.Count = 1 Then
				Atleta.Categoria = Gara.Categorie.Values(0).Nome
			End If
		End If
		
		' With RFID entry enabled, the RFID field takes the place of the WRE field on the form.
		If MyEngine.Instance.Opzioni.IscrizioneRFID Then
			txtRFID.Visible = True
			lblRFID.Visible = True
			txtWRE.Visible = False
			lblWRE.Visible = False
		End If
		
		VisualizzaDati(Atleta)
		' Omonimi is always assigned here, as an empty list when autocompletion is off, so
		' CaricaNome can call Contains on it.
		If MyEngine.Instance.Opzioni.AutoCompletamento Then
			txtCognome.AutoCompleteMode = AutoCompleteMode.SuggestAppend
			txtCognome.AutoCompleteSource = AutoCompleteSource.CustomSource
			txtCognome.AutoCompleteCustomSource = Elenchi.Instance.GetAutoCompleteAtleti(MyEngine.Instance.Opzioni.DefaultArchivio)
			Omonimi = Elenchi.Instance.GetOmonimi(MyEngine.Instance.Opzioni.DefaultArchivio)
			TxtSocieta.AutoCompleteMode = AutoCompleteMode.SuggestAppend
			TxtSocieta.AutoCompleteSource = AutoCompleteSource.CustomSource
			TxtSocieta.AutoCompleteCustomSource = Elenchi.Instance.GetAutoCompleteSocieta(MyEngine.Instance.Opzioni.DefaultArchivio)
		Else
			txtCognome.AutoCompleteMode = AutoCompleteMode.None
			TxtNome.AutoCompleteMode = AutoCompleteMode.None
			TxtSocieta.AutoCompleteMode = AutoCompleteMode.None
			Omonimi = New List(Of String)
		End If
		Loading = False
	End Sub

	Private Sub TxtCodiceSocieta_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtCodiceSocieta.TextChanged
		
	End Sub
	
	Private Sub TxtCodiceSocieta_Leave(sender As Object, e As EventArgs) Handles TxtCodiceSocieta.Leave
		CaricaNomeSocieta()
	End Sub
	
	Private Sub TxtCodiceSocieta_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCodiceSocieta.KeyUp
		If e.KeyCode = Keys.Return Then CaricaNomeSocieta()
	End Sub
	
	''' <summary>
	''' Nothing is done when no club nation is chosen or typed. Otherwise the club name is looked up
	''' from the code and the nation.
	''' </summary>
	Private Sub CaricaNomeSocieta()
		Dim nazsoc As String = GetNazione(cmbNazioneSocieta)
		If String.IsNullOrEmpty(nazsoc) Then Exit Sub
		TxtSocieta.Text = Helpers.Instance.GetNomeSocieta(TxtCodiceSocieta.Text, nazsoc)
	End Sub

	Private Sub TxtPettorale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPettorale.TextChanged
		' Any non-empty, non-numeric text clears the field after the warning. Clearing raises this
		' event again with empty text, which passes.
		If TxtPettorale.Text <> "" AndAlso Not IsNumeric(TxtPettorale.Text) Then MsgBox(LM.T("Immettere un codice numerico."), MsgBoxStyle.Exclamation, LM.T("Pettorale")) : TxtPettorale.Text = ""
	End Sub
	
	''' <summary>
	''' Looks up the card number in the archive chosen in cmbElenco. An unknown card yields Nothing,
	''' and CaricaDati then leaves the form unchanged.
	''' </summary>
	Private Sub CaricaTessera()
		If Loading Then Exit Sub
		If String.IsNullOrEmpty(TxtTessera.Text) Then Exit Sub
		Dim at As ElencoAtleta = Elenchi.Instance.GetAtleta(TxtTessera.Text, GetNazione(cmbElenco))
		CaricaDati(at)
	End Sub
	
	''' <summary>
	''' Copies an archive record into the controls. The club nation is set from the archive combo,
	''' not from the record, before the club name is looked up.
	''' </summary>
	Private Sub CaricaDati(at As ElencoAtleta)
		If at Is Nothing Then Exit Sub
		TxtNome.Text = at.Nome
		txtCognome.Text = at.Cognome
		TxtTessera.Text = at.Tessera
		CaricaNazione(CmbNazione, at.Nazione)
		DataNascita.Value = at.Data
		TxtCard.Text = at.CalleRo.ToString
		ChkAgo.Checked = at.Agonista
		Select Case at.GetSesso
			Case TypeSesso.F
				chkF.Checked = True
				ChkM.Checked = False
			Case TypeSesso.M
				ChkM.Checked = True
				chkF.Checked = False
			' With sex U both boxes are cleared.
			Case TypeSesso.U
				chkF.Checked = False
				ChkM.Checked = False
		End Select
		txtWRE.Text = at.Iof
		CaricaNazione(cmbNazioneSocieta, GetNazione(cmbElenco))
		TxtCodiceSocieta.Text = CStr(at.CodiceSocieta)
		CaricaNomeSocieta()
		' A category is suggested only when none is set. It is computed from birth date, agonist
		' flag and a male flag that is true only when M is checked and F is not.
		If MyEngine.Instance.Opzioni.IscrizioneAutoCat AndAlso String.IsNullOrEmpty(CmbCategoria.Text) Then
			Dim c As DatiCategoria = Gara.GetCategoriaIscrizione(DataNascita.Value, ChkAgo.Checked, ChkM.Checked And Not (chkF.Checked))
			If c IsNot Nothing Then CmbCategoria.Text = c.Nome
		End If
	End Sub
	
	''' <summary>
	''' Skips when the fee is entered by hand. The race fee for the category and checked rentals is
	''' multiplied by the number of checked races in a multi-race project. For example, 12.50 for 3
	''' races gives 37.50, which is split into the euro and cent fields.
	''' </summary>
	Private Sub CalcolaQuota()
		If Atleta Is Nothing Then Exit Sub
		If ChkQuotaManuale.Checked Then Exit Sub
		Dim a As Boolean() = New Boolean(4) {}
		For i As Integer = 0 To 3
			a(i) = ChkNoleggio(i).Checked
		Next
		Dim euro As Double = Gara.CalcolaQuota(CmbCategoria.SelectedItem, a)
		If Gara.IsMain Then
			euro *= lstGare.CheckedIndices.Count
		End If
		DirectCast(txtEuro, NumericUpDown).Text = Helpers.Instance.GetEuro(euro)
		DirectCast(txtCent, NumericUpDown).Text = Helpers.Instance.GetCent(euro)
	End Sub

	''' <summary>
	''' Only a successful Salva(True) closes the form. The chosen athlete archive then becomes the
	''' default for the next entry.
	''' </summary>
	Private Sub CmdSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSalva.Click
		If Salva(True) Then
			Chiusura = True
			MyEngine.Instance.Opzioni.DefaultArchivio = GetNazione(cmbElenco)
			Me.DialogResult = DialogResult.OK
			Me.Close()
		End If
	End Sub


	''' <summary>
	''' Atleta is cleared so the caller gets Nothing together with Cancel.
	''' </summary>
	Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
		Atleta = Nothing
		Chiusura = True
		Me.DialogResult = DialogResult.Cancel
		Me.Close()
	End Sub


	''' <summary>
	''' Each print button first calls Salva(False) and prints only when it returns True.
	''' </summary>
	Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
		If Salva(False) Then frmMain.StampaRicevutaAtletaPDF(Atleta, Nothing)
	End Sub

	Private Sub NextCalleRo(sender As Object, e As EventArgs)
		Dim r As Integer = Gara.GetNextCalleRo
		' GetNextCalleRo returns 0 when no rental card is free.
		If r = 0 Then
			MessageBox.Show(LM.T("Nessun numero di card a noleggio disponibile."), LM.T("CalleRo"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		Else
			TxtCard.Text = String.Format("{0}", r)
		End If
	End Sub
	
	Private Sub ScegliCalleRo(sender As Object, e As EventArgs)
		Dim f As New FrmScegliCalleRo
		If f.ShowDialog = DialogResult.OK Then TxtCard.Text = f.SelectedCard.ToString
	End Sub

	Private Sub GestioneCallero(sender As Object, e As EventArgs)
		Dim f As New FrmGestioneCalleRo
		f.ShowDialog()
	End Sub

	Private Sub _ChkNoleggio_0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ChkNoleggio_0.CheckedChanged
		' The card-number button is shown only while rental 0 is checked.
		cmdCallero.Visible = _ChkNoleggio_0.Checked
	End Sub
	
	''' <summary>
	''' chkP and chkT exclude each other, but both may be unchecked.
	''' </summary>
	Private Sub chkP_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkP.CheckedChanged
		If chkP.Checked Then chkT.Checked = False
	End Sub
	
	Private Sub chkT_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkT.CheckedChanged
		If chkT.Checked Then chkP.Checked = False
	End Sub
	
	''' <summary>
	''' The course list is rebuilt for every category change. An unknown category leaves it empty
	''' and skips the certificate refresh.
	''' </summary>
	Private Sub CmbCategoria_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbCategoria.SelectedIndexChanged
		cmbPercorso.Items.Clear()
		
		Dim c As DatiCategoria = Gara.GetCategoria(CmbCategoria.Text)
		
		If c Is Nothing Then Exit Sub
		cmbPercorso.Items.AddRange(c.Percorsi.ToArray)
		' A single course is preselected only in multi-course races, where the combo is visible.
		If Gara.MultiPercorso Then
			If cmbPercorso.Items.Count = 1 Then cmbPercorso.SelectedIndex = 0
		End If
		
		If Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Relay Then CaricaVariantiTrail()
		
		CaricaCertificato()
	End Sub
	
	''' <summary>
	''' Bound to the surname box. Focus() returns True when the category box takes focus, and the
	''' surname box's Leave handler then runs CaricaNome. The direct call happens only when focus
	''' cannot move.
	''' </summary>
	Private Sub TxtNome_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCognome.KeyUp
		If e.KeyCode = Keys.Return AndAlso Not CmbCategoria.Focus() Then CaricaNome()
	End Sub
	
	Private Sub TxtNome_Leave(sender As Object, e As EventArgs) Handles txtCognome.Leave
		' A vacant entry recomputes its fee when leaving the surname box.
		If Atleta IsNot Nothing AndAlso Atleta.Vacante Then CalcolaQuota()
		CaricaNome()
	End Sub

	''' <summary>
	''' Looks up a surname in the selected archive. Names in Omonimi, compared in lower case, open a
	''' dialog to pick the athlete. Otherwise the first athlete whose GetNome matches ignoring case
	''' is taken. The record is loaded at once when no card is typed, and after confirmation when it
	''' carries a different card.
	''' </summary>
	Private Sub CaricaNome()
		If Not MyEngine.Instance.Opzioni.AutoCompletamento Then Exit Sub
		Dim athover As ElencoAtleta = Nothing
		If Omonimi.Contains(txtCognome.Text.ToLowerInvariant) Then
			Dim f As New FrmIscrizioneDoppia(txtCognome.Text, GetNazione(cmbElenco))
			f.ShowDialog()
			athover = f.Atleta
		End If
		If athover Is Nothing Then
			For Each ath As ElencoAtleta In Elenchi.Instance.GetAtleti(GetNazione(cmbElenco)).Values
				If String.Equals(ath.GetNome, txtCognome.Text, StringComparison.InvariantCultureIgnoreCase) Then athover = ath : Exit For
			Next
		End If
		If athover Is Nothing Then Exit Sub
		If String.IsNullOrEmpty(TxtTessera.Text) Then CaricaDati(athover) : Exit Sub
		If String.Equals(TxtTessera.Text, athover.Tessera, StringComparison.InvariantCultureIgnoreCase) Then Exit Sub
		Dim msg As String = LM.T("All'atleta '{0}' è associata la tessera '{1}' al posto di quella inserita '{2}', modificare il campo?", athover.GetNome, athover.Tessera, TxtTessera.Text)
		If MessageBox.Show(msg, LM.T("Tessera"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
			CaricaDati(athover)
		End If
	End Sub

	
	''' <summary>
	''' The loop does not stop at a match, so with duplicate names the last matching club sets the
	''' code. No match leaves the code unchanged.
	''' </summary>
	Private Sub CaricaSocieta()
		If Not MyEngine.Instance.Opzioni.AutoCompletamento Then Exit Sub
		Dim s As ElencoSocieta = Nothing
		For Each soc As ElencoSocieta In Elenchi.Instance.GetSocieta(GetNazione(cmbNazioneSocieta)).Values
			If String.Equals(soc.Nome, TxtSocieta.Text, StringComparison.InvariantCultureIgnoreCase) Then s = soc
		Next
		If s IsNot Nothing Then
			TxtCodiceSocieta.Text = CStr(s.Codice)
		End If
	End Sub
	
	
	
	Private Sub TxtSocieta_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSocieta.KeyUp
		If e.KeyCode = Keys.Return Then CaricaSocieta()
	End Sub
	
	
	Private Sub TxtSocieta_Leave(sender As Object, e As EventArgs) Handles TxtSocieta.Leave
		CaricaSocieta()
	End Sub
	
	Private Sub TxtCard_TextChanged(sender As Object, e As EventArgs) Handles TxtCard.TextChanged
		Dim mvp As TypeMVP
		' The card text is converted with 0 as the default, so non-numeric text is checked as card
		' 0. At most one of the two badges is visible.
		Obterex.Engine.Utils.Instance.IsMVP(Evnovo.Utils.Instance.ConvertTo(TxtCard.Text, 0), mvp)
		picMVP.Visible = (mvp = TypeMVP.Gold)
		picMVPArgento.Visible = (mvp = TypeMVP.Silver)
		
	End Sub
	
	Private Sub frmModificaAtleti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		' Closing by any other path than the Save or Exit buttons discards the athlete.
		If (Not Chiusura) Then Atleta = Nothing
	End Sub
	
	''' <summary>
	''' Returns the Codice of a selected ElencoNazione. Otherwise it returns the typed text, so a
	''' nation missing from the list still reaches the lookups.
	''' </summary>
	Private Function GetNazione(combobox As ComboBox) As String
		If combobox.SelectedItem IsNot Nothing Then
			Dim n As ElencoNazione = TryCast(combobox.SelectedItem, ElencoNazione)
			If n Is Nothing Then Return combobox.Text
			Return n.Codice
		Else
			Return combobox.Text
		End If
	End Function
	
	''' <summary>
	''' Clears the selection and selects the item with the given code. If there is no match, the
	''' code is put in the text so GetNazione returns it. All items are expected to be
	''' ElencoNazione.
	''' </summary>
	Private Sub CaricaNazione(combobox As ComboBox, nazione As String)
		combobox.SelectedItem = Nothing
		Dim trovato As Boolean = False
		For Each n As ElencoNazione In combobox.Items
			If n.Codice = nazione Then combobox.SelectedItem = n : trovato = True : Exit For
		Next
		If Not trovato Then combobox.Text = nazione
	End Sub
	
    ''' <summary>
    ''' Changing archive reloads the surname suggestions and the homonym list for that nation. This
    ''' is skipped while loading and when autocompletion is off.
    ''' </summary>
    Private Sub cmbElenco_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbElenco.SelectedIndexChanged
        If Loading Then Exit Sub
        If Not MyEngine.Instance.Opzioni.AutoCompletamento Then Exit Sub
        Dim nazione As String = GetNazione(cmbElenco)
        txtCognome.AutoCompleteCustomSource = Elenchi.Instance.GetAutoCompleteAtleti(nazione)
        Omonimi = Elenchi.Instance.GetOmonimi(nazione)
    End Sub

    ''' <summary>
    ''' The certificate is refreshed here only when autocompletion is on, because the early exits
    ''' come first.
    ''' </summary>
    Private Sub cmbNazioneSocieta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbNazioneSocieta.SelectedIndexChanged
        If Loading Then Exit Sub
        If Not MyEngine.Instance.Opzioni.AutoCompletamento Then Exit Sub
        TxtSocieta.AutoCompleteCustomSource = Elenchi.Instance.GetAutoCompleteSocieta(GetNazione(cmbNazioneSocieta))
        CaricaCertificato()
    End Sub
	
    Private Sub TxtTessera_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTessera.KeyUp
        ' Return loads the card and moves focus to the category box.
        If e.KeyCode = Keys.Return Then CaricaTessera() : CmbCategoria.Focus()
    End Sub
	
    Private Sub TxtTessera_Leave(sender As Object, e As EventArgs) Handles TxtTessera.Leave
        ' The lookup is skipped while FirstActivated is set, but the certificate is always
        ' refreshed.
        If Not FirstActivated Then CaricaTessera()
        CaricaCertificato()
    End Sub
	
    ''' <summary>
    ''' Hides the three certificate pictures and shows the one matching the status, with the check
    ''' message as its tooltip. The message box appears only when asked for and the status is
    ''' neither unavailable, not required nor valid.
    ''' </summary>
    Private Sub CaricaCertificato(Optional mostraMessaggio As Boolean = False)
        Dim msgCertificato As String = ""
        Dim status As CertificatoStatus = FisoWeb.Instance.VerificaCertificato(TxtTessera.Text, Gara, CmbCategoria.Text, GetNazione(cmbNazioneSocieta), msgCertificato)
        Dim pic As PictureBox = Nothing
        picCertificato.Visible = False
        picCertificatoDisable.Visible = False
        PicCertificatoScaduto.Visible = False
        ToolTip1.SetToolTip(picCertificato, msgCertificato)
        Select Case status
            Case CType(-1, CertificatoStatus), CertificatoStatus.NonDisponibile, CertificatoStatus.LudicoNoCertificato
                pic = picCertificatoDisable
                mostraMessaggio = False
            Case CType(-1, CertificatoStatus)
                pic = picCertificatoDisable
            Case CertificatoStatus.Scaduto, CType(-1, CertificatoStatus), CType(-1, CertificatoStatus)
                pic = PicCertificatoScaduto
            Case CertificatoStatus.Valido, CType(-1, CertificatoStatus)
                pic = picCertificato
                mostraMessaggio = False
        End Select
        If pic IsNot Nothing Then
            pic.Visible = True
            ToolTip1.SetToolTip(pic, msgCertificato)
        End If
        If mostraMessaggio Then MessageBox.Show(msgCertificato, LM.T("Certificato medico"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Ids stays parallel to lstGare: item n holds the race id at the same index. Items are
    ''' numbered from 1, as in "1 - description - short date".
    ''' </summary>
    Private Sub CaricaListaGare()
        Dim n As Integer = 1
        Ids.Clear()
        For Each g As DatiGaraHeader In MyEngine.Instance.Progetto.Gare
            Dim s As String = String.Format("{0} - {1} - {2}", n, g.DescrizioneGara, g.DataGara.ToString("d"))
            lstGare.Items.Add(s)
            Ids.Add(g.IdGara)
            n += 1
        Next
    End Sub

    ''' <summary>
    ''' Checking items raises ItemCheck, which already queues a recalculation. The direct call also
    ''' covers an empty list.
    ''' </summary>
    Private Sub SelezionaGare(value As Boolean)
        For n As Integer = 0 To lstGare.Items.Count - 1
            lstGare.SetItemChecked(n, value)
        Next
        CalcolaQuota()
    End Sub
	
    Private Sub cmdSelezionaTutto_Click(sender As Object, e As EventArgs) Handles cmdSelezionaTutto.Click
        SelezionaGare(True)
    End Sub
	
    Private Sub cmdDeselezionaTutto_Click(sender As Object, e As EventArgs) Handles cmdDeselezionaTutto.Click
        SelezionaGare(False)
    End Sub

    ''' <summary>
    ''' Male and female exclude each other, and both may be left unchecked.
    ''' </summary>
    Private Sub ChkM_CheckedChanged(sender As Object, e As EventArgs) Handles ChkM.CheckedChanged
        If ChkM.Checked And chkF.Checked Then chkF.Checked = False
    End Sub

    Private Sub chkF_CheckedChanged(sender As Object, e As EventArgs) Handles chkF.CheckedChanged
        If ChkM.Checked And chkF.Checked Then ChkM.Checked = False
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the checked state changes, so CalcolaQuota is queued with
    ''' BeginInvoke. This way CheckedIndices already counts the new state.
    ''' </summary>
    Private Sub lstGare_SelectedValueChanged(sender As Object, e As EventArgs) Handles lstGare.SelectedValueChanged, lstGare.ItemCheck
        If Not LoadInProgress Then BeginInvoke(New MethodInvoker(AddressOf CalcolaQuota))
    End Sub
    ''' <summary>
    ''' Fills the form as a free placeholder entry with no club (code 0), no card, no rentals, a
    ''' zero fee, birth date on 1 January of the current year and ITA nations.
    ''' </summary>
    Private Sub cmdVacante_Click(sender As Object, e As EventArgs) Handles cmdVacante.Click
        txtCognome.Text = "{Libero}"
        TxtNome.Text = ""
        TxtTessera.Text = ""
        TxtCodiceSocieta.Text = "0"
        TxtSocieta.Text = LM.T("Senza Società")
        TxtCard.Text = "0"
        txtWRE.Text = ""
        ChkM.Checked = False
        chkF.Checked = False
        For i = 0 To 3
            ChkNoleggio(i).Checked = False
        Next
        chkP.Checked = False
        chkT.Checked = False
        ChkQuotaManuale.Checked = False
        DataNascita.Value = New DateTime(DateTime.Now.Year, 1, 1)
        DirectCast(txtCent, NumericUpDown).Value = 0
        DirectCast(txtEuro, NumericUpDown).Value = 0
        CaricaNazione(cmbNazioneSocieta, "ITA")
        CaricaNazione(CmbNazione, "ITA")
    End Sub
    Private Sub Frm_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Opens the help file at a fixed topic id.
        System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1039")
    End Sub
	
    Private Sub cmdTermica_Click(sender As Object, e As EventArgs) Handles cmdTermica.Click
        If Salva(False) Then Stampa.Instance.StampaRicevuta(Atleta)
    End Sub
	
    Private Sub lstGare_DoubleClick(sender As Object, e As EventArgs) Handles lstGare.DoubleClick
        CalcolaQuota()
    End Sub
	
    Private Sub cmdStampaCartellino_Click(sender As Object, e As EventArgs) Handles cmdStampaCartellino.Click
        If Salva(False) Then
            Dim l As New List(Of DatiAtleta)
            l.Add(Atleta)
            StampePdf.Instance.StampaCartellino(l)
        End If
    End Sub

    ''' <summary>
    ''' Prints the control description for the athlete's category. If the symbols file is missing,
    ''' the user picks an .ld3 file, which is stored on the race, and cancelling stops here.
    ''' </summary>
    Private Sub cmdDescrizionePunti_Click(sender As Object, e As EventArgs) Handles cmdDescrizionePunti.Click
        If Not Salva(False) Then Exit Sub
        If Not System.IO.File.Exists(Gara.FileSymbols) Then
            Dim open As New OpenFileDialog()
            open.Filter = LM.T("Liste Descrittive Obterex (*.ld3)|*.ld3")
            If open.ShowDialog = DialogResult.OK Then Gara.FileSymbols = open.FileName Else Exit Sub
        End If
        Try
            Dim symbols As New FileSymbols
            symbols.ApriFile(Gara.FileSymbols)
            ' The category must exist in the symbols file by name, and its Course must exist there
            ' as a course. Otherwise a warning is shown and nothing prints.
            Dim c As DatiCategoriaLista = symbols.GetCategoria(CmbCategoria.Text)
            If c Is Nothing Then MessageBox.Show(LM.T("Categoria '{0}' non presente nel file Symbols", CmbCategoria.Text), LM.T("Descrizione Punti"), MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            Dim p As DatiPercorsoLista = symbols.GetPercorso(c.Course)
            If p Is Nothing Then MessageBox.Show(LM.T("Percorso '{0}' non presente nel file Symbols", c.Course), LM.T("Descrizione Punti"), MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            Dim f As New FileStampa
            f.Atleta = Atleta
            f.Categoria = c.Name
            f.Length = p.Lenght
            f.Climb = p.Climb
            f.Copie = 1
            f.Points = p.GetPoints(symbols.Points)
            f.ListType = symbols.ListType
            f.Description = symbols.Description
            f.UseText = c.UseText
            ' The option selects the direct printer. Otherwise a single-entry PDF list is produced
            ' and opened if the file exists.
            If MyEngine.Instance.Opzioni.DescrizionePuntiTer Then
                Stampa.Instance.StampaDescrizione(f)
            Else
                Dim listaStampa As New List(Of FileStampa)
                listaStampa.Add(f)
                Dim file As String = LDStampa.Instance.StampaListe(listaStampa, f.ListType, f.Description, 0.6)
                If System.IO.File.Exists(file) Then OpenLink(file)
            End If
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile stampare descrizione punti."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdEtichetta_Click(sender As Object, e As EventArgs) Handles cmdEtichetta.Click
        ' The vertical orientation of the label comes from the saved options.
        If Salva(False) Then Stampa.Instance.StampaEtichetta(Atleta, MyEngine.Instance.Opzioni.StampaEtichettaVerticale)
    End Sub


End Class
