' Prepares knockout-phase entries (quarterfinals, semifinals or final) in the current race by
' taking athletes from a source race. On the first page (GroupBox1) the user picks the source:
' another race of the current multiday project, a race read from a file, or the current race
' itself. cmdAvanti_Click loads that source into GaraSorgente, fills the category combos and shows
' the panel for the chosen phase. cmdFine_Click validates that phase's combos and packs every
' control value into a DatiKhockout through SalvaDati. It then calls ImportaIscrizioni on the
' current race, and the CheckedChanged handlers keep the dependent options enabled and checked
' consistently.
Imports System.IO
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Evnovo.Windows

Public Class FrmIscrizioniKnockOut

    ''' <summary>
    ''' Source race chosen on the first page. It is Nothing until cmdAvanti_Click loads one, and it
    ''' keeps the last loaded race after cmdBack. The source combos and the DatiKhockout passed to
    ''' ImportaIscrizioni both read it.
    ''' </summary>
    Private GaraSorgente As DatiGara

    'Gara Singola, MD o Partenza scaglionata
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Opens the project file into a fresh DatiProgetto, separate from the engine's project, and
    ''' returns the race it holds. For a multiday file the race is picked by udFileNumeroGara, which
    ''' is 1-based. For example, a value of 3 becomes index 2, and with only two races a warning is
    ''' shown and Nothing is returned. A single-race file returns whatever Apri loaded. Any
    ''' exception is shown to the user and also yields Nothing, which makes cmdAvanti_Click stay on
    ''' the first page.
    ''' </summary>
    Private Function CaricaGara(file As String) As DatiGara
        Try
            Dim dp As New DatiProgetto
            dp.Apri(file)
            If dp.IsMultidays Then
                Dim i As Integer = CInt(udFileNumeroGara.Value - 1)
                If i >= dp.Gare.Count Then
                    MessageBox.Show(LM.T("Gara '{0}' non presente.", i + 1), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return Nothing
                End If
                Dim h As DatiGaraHeader = dp.Gare.Item(i)
                dp.ApriGara(h)
            End If
            Return dp.Gara
        Catch ex As Exception
            MsgBoxEx.ShowException(LM.T("Errore apertura gara."), ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Takes a race from the current multiday project, selected 1-based by udGara. Only races whose
    ''' status has reached GaraChiusa are accepted, since rankings are needed. ApriGara replaces the
    ''' project's current race, so the current race is saved first and put back into Progetto.Gara
    ''' right after the opened race has been read. Without that restore, the rest of the form would
    ''' work on the source race instead of the current one. Errors are shown and yield Nothing.
    ''' </summary>
    Private Function CaricaGaraMD() As DatiGara
        Try
            Dim i As Integer = CInt(udGara.Value - 1)
            If i >= MyEngine.Instance.Progetto.Gare.Count Then
                MessageBox.Show(LM.T("Gara '{0}' non presente.", i + 1), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
            Dim h As DatiGaraHeader = MyEngine.Instance.Progetto.Gare.Item(i)
            ' Compares the enum's ordinal values. Every status declared before GaraChiusa counts
            ' as not having rankings yet.
            If h.StatoGara < Enums.TypeStatoGara.GaraChiusa Then
                MessageBox.Show(LM.T("Classifiche non presenti nella gara selezionata."), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return Nothing
            End If
            Dim garaAttuale As DatiGara = Gara ' salvo gara attuale
            MyEngine.Instance.Progetto.ApriGara(h)
            Dim _gara As DatiGara = MyEngine.Instance.Gara
            MyEngine.Instance.Progetto.Gara = garaAttuale
            Return _gara
        Catch ex As Exception
            MsgBoxEx.ShowException(LM.T("Errore apertura gara."), ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Stacks the three phase panels exactly over GroupBox1 and hides them, so only one page shows
    ''' at a time in the same spot. The order in which the phases are added to cmbFase matters:
    ''' Quarti, Semifinali, Finale map to indices 0, 1 and 2. Those indices drive the Select Case in
    ''' cmdAvanti_Click, the checks in cmdFine_Click and the enum cast in SalvaDati.
    ''' </summary>
    Private Sub FrmIscrizioniKnockOut_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        grpQuarti.Left = GroupBox1.Left
        grpQuarti.Top = GroupBox1.Top
        grpQuarti.Visible = False

        grpSemifinali.Left = GroupBox1.Left
        grpSemifinali.Top = GroupBox1.Top
        grpSemifinali.Visible = False

        grpFinale.Left = GroupBox1.Left
        grpFinale.Top = GroupBox1.Top
        grpFinale.Visible = False

        cmbFase.Items.Clear()
        cmbFase.Items.Add(LM.T("Quarti"))
        cmbFase.Items.Add(LM.T("Semifinali"))
        cmbFase.Items.Add(LM.T("Finale"))
        cmbFase.SelectedIndex = 0

        ' Resetting the card number only makes sense when importing into this same race, so it
        ' stays off until optQuestaGara is checked. The multiday source option is offered only
        ' when the open project is multiday.
        chkAzzeraNumeroCard.Enabled = False
        optMD.Enabled = MyEngine.Instance.Progetto.IsMultidays

        dtQF1.Enabled = False
        dtQF2.Enabled = False
        dtQF3.Enabled = False
        dtQF4.Enabled = False
        dtQF5.Enabled = False
        dtQF6.Enabled = False
        ' The QF time pickers are switched off outright. The consolation picker instead follows
        ' the start checkbox's initial state.
        dtQFConsolazione.Enabled = chkPartenzaQF.Checked

        ' Keeps only the date, so dtQF1 is today at 00:00.
        Dim oggi As DateTime = Date.Now
        dtQF1.Value = New DateTime(oggi.Year, oggi.Month, oggi.Day)

        ' Default start times in 5-minute steps. QF1 is 00:00, QF2 00:05 and so on up to QF6 at
        ' 00:25. The consolation picker defaults to QF1's time.
        dtQF2.Value = dtQF1.Value.AddMinutes(5)
        dtQF3.Value = dtQF2.Value.AddMinutes(5)
        dtQF4.Value = dtQF3.Value.AddMinutes(5)
        dtQF5.Value = dtQF4.Value.AddMinutes(5)
        dtQF6.Value = dtQF5.Value.AddMinutes(5)
        dtQFConsolazione.Value = dtQF1.Value

        dtSF1.Enabled = False
        dtSF2.Enabled = False
        dtSF3.Enabled = False
        dtSFConsolazione.Enabled = False

        ' Semifinals default to 1h15 after QF1 (01:15), then 01:25 and 01:35. The final defaults
        ' to 02:15. All consolation pickers default to 00:00.
        dtSF1.Value = dtQF1.Value.AddHours(1).AddMinutes(15)
        dtSF2.Value = dtSF1.Value.AddMinutes(10)
        dtSF3.Value = dtSF2.Value.AddMinutes(10)
        dtSFConsolazione.Value = dtQF1.Value

        dtFinale.Enabled = False
        dtFinaleConsolazione.Enabled = False

        dtFinale.Value = dtQF1.Value.AddHours(2).AddMinutes(15)
        dtFinaleConsolazione.Value = dtQF1.Value
    End Sub

    ''' <summary>
    ''' Acts only while the first page is visible. If no radio option for another race is chosen,
    ''' the current race is used as its own source. A missing file, a failed load or no phase
    ''' selected keeps the user on the first page. The combos are filled only after GaraSorgente is
    ''' set, because the source combos read it.
    ''' </summary>
    Private Sub cmdAvanti_Click(sender As System.Object, e As System.EventArgs) Handles cmdAvanti.Click
        If GroupBox1.Visible Then
            If optMD.Checked Then
                GaraSorgente = CaricaGaraMD()
            ElseIf optGaraSingola.Checked Then
                If Not File.Exists(txtGara.Text) Then
                    MessageBox.Show(LM.T("Selezionare un file."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                GaraSorgente = CaricaGara(txtGara.Text)
            Else
                GaraSorgente = Gara
            End If

            If GaraSorgente Is Nothing Then
                Exit Sub
            End If
            If cmbFase.SelectedIndex < 0 Then
                MessageBox.Show(LM.T("Selezionare il tipo di fase da preparare"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            GroupBox1.Visible = False

            ' Refilling clears the items, so every pass through this page drops the category
            ' choices made earlier in the phase panels.
            CaricaCategorie()
            Select Case cmbFase.SelectedIndex
                Case 0 : grpQuarti.Visible = True
                Case 1 : grpSemifinali.Visible = True
                Case 2 : grpFinale.Visible = True
            End Select
            AbilitaTasti()
        End If
    End Sub

    ''' <summary>
    ''' Fills the qualifier combos (Sel*) from the source race. The target and consolation combos
    ''' are filled from the current race, and that includes cmbFConsolazione, which is passed False.
    ''' </summary>
    Private Sub CaricaCategorie()

        'Sorgente
        CaricaCategorie(cmbSelQ1, True)
        CaricaCategorie(cmbSelQ2, True)
        CaricaCategorie(cmbSelQ3, True)

        CaricaCategorie(cmbSelQF1, True)
        CaricaCategorie(cmbSelQF2, True)
        CaricaCategorie(cmbSelQF3, True)
        CaricaCategorie(cmbSelQF4, True)
        CaricaCategorie(cmbSelQF5, True)
        CaricaCategorie(cmbSelQF6, True)

        CaricaCategorie(cmbSelSF1, True)
        CaricaCategorie(cmbSelSF2, True)
        CaricaCategorie(cmbSelSF3, True)

        CaricaCategorie(cmbFConsolazione, False)

        'Gara corrente
        CaricaCategorie(cmbQFConsolazione, False)
        CaricaCategorie(cmbSFConsolazione, False)

        CaricaCategorie(cmbCatQF1, False)
        CaricaCategorie(cmbCatQF2, False)
        CaricaCategorie(cmbCatQF3, False)
        CaricaCategorie(cmbCatQF4, False)
        CaricaCategorie(cmbCatQF5, False)
        CaricaCategorie(cmbCatQF6, False)

        CaricaCategorie(cmbCatSF1, False)
        CaricaCategorie(cmbCatSF2, False)
        CaricaCategorie(cmbCatSF3, False)

        CaricaCategorie(cmbCatFinale, False)
    End Sub

    ''' <summary>
    ''' Adds the DatiCategoria objects themselves, so SelectedItem can be cast straight back in
    ''' SalvaDati and the Controlla* checks. With no source race loaded, a source combo is simply
    ''' left empty. The other branch reads the current race without a null check.
    ''' </summary>
    Private Sub CaricaCategorie(cmb As ComboBox, sorgente As Boolean)
        cmb.Items.Clear()
        Dim cat As DatiCategoria
        If sorgente Then
            If GaraSorgente IsNot Nothing Then
                For Each cat In GaraSorgente.Categorie.Values
                    cmb.Items.Add(cat)
                Next
            End If
        Else
            For Each cat In Gara.Categorie.Values
                cmb.Items.Add(cat)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns to the first page. Panel values stay in the controls, but the category combos are
    ''' rebuilt on the next Avanti.
    ''' </summary>
    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click

        GroupBox1.Visible = True
        grpQuarti.Visible = False
        grpSemifinali.Visible = False
        grpFinale.Visible = False

        AbilitaTasti()
    End Sub

    ''' <summary>
    ''' The first page only allows moving forward, while a phase panel allows going back or
    ''' finishing. Both cmdAvanti_Click and cmdBack_Click call this after switching pages.
    ''' </summary>
    Private Sub AbilitaTasti()
        If GroupBox1.Visible Then
            cmdAvanti.Enabled = True
            cmdBack.Enabled = False
            cmdFine.Enabled = False
        Else
            cmdAvanti.Enabled = False
            cmdBack.Enabled = True
            cmdFine.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation before deleting existing athletes, and only when there are some. It
    ''' then validates just the selected phase and builds the DatiKhockout. After the import, any
    ''' errors are listed in FrmLog. The form's DialogResult is set to OK whether or not errors were
    ''' reported.
    ''' </summary>
    Private Sub cmdFine_Click(sender As System.Object, e As System.EventArgs) Handles cmdFine.Click
        If chkCancella.Checked And Gara.Atleti.Count > 0 Then
            If MessageBox.Show(LM.T("Tutti gli atleti già inseriti verranno cancellati, continuare con l'importazione?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        If cmbFase.SelectedIndex = 0 Then
            If Not ControllaQuarti() Then
                Exit Sub
            End If
        ElseIf cmbFase.SelectedIndex = 1 Then
            If Not ControllaSemifinali() Then
                Exit Sub
            End If
        ElseIf cmbFase.SelectedIndex = 2 Then
            If Not ControllaFinali() Then
                Exit Sub
            End If
        End If

        Dim o As DatiKhockout = SalvaDati(GaraSorgente)
        ' Card backup is enabled on the current race only when importing into the same race with
        ' the card reset option on.
        If optQuestaGara.Checked AndAlso chkAzzeraNumeroCard.Checked Then
            Gara.EnableMenuCardBackup = True
        End If

        Dim errori As List(Of DatiErrore) = o.ImportaIscrizioni(Gara, GaraSorgente)
        If errori.Count > 0 Then
            Using f As New FrmLog(errori)
                f.ShowDialog()
            End Using
        End If

        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Copies every control into a new DatiKhockout regardless of the chosen phase, so settings
    ''' belonging to the other panels are passed too. An unselected combo gives Nothing for its
    ''' property. The phase is the raw combo index cast to KhockoutFaseType, so the item order set
    ''' in the Load handler must match the enum's values.
    ''' </summary>
    Private Function SalvaDati(garaSorgente As DatiGara) As DatiKhockout

        Dim o As New DatiKhockout
        o.Fase = CType(Me.cmbFase.SelectedIndex, Enums.KhockoutFaseType)

        o.CatFinale = CType(Me.cmbCatFinale.SelectedItem, DatiCategoria)

        o.CatFinalOthers = CType(Me.cmbFConsolazione.SelectedItem, DatiCategoria)

        o.CatQF1 = CType(Me.cmbCatQF1.SelectedItem, DatiCategoria)
        o.CatQF2 = CType(Me.cmbCatQF2.SelectedItem, DatiCategoria)
        o.CatQF3 = CType(Me.cmbCatQF3.SelectedItem, DatiCategoria)
        o.CatQF4 = CType(Me.cmbCatQF4.SelectedItem, DatiCategoria)
        o.CatQF5 = CType(Me.cmbCatQF5.SelectedItem, DatiCategoria)
        o.CatQF6 = CType(Me.cmbCatQF6.SelectedItem, DatiCategoria)
        o.CatQFOthers = CType(Me.cmbQFConsolazione.SelectedItem, DatiCategoria)

        o.CatSF1 = CType(Me.cmbCatSF1.SelectedItem, DatiCategoria)
        o.CatSF2 = CType(Me.cmbCatSF2.SelectedItem, DatiCategoria)
        o.CatSF3 = CType(Me.cmbCatSF3.SelectedItem, DatiCategoria)
        o.CatSFOthers = CType(Me.cmbSFConsolazione.SelectedItem, DatiCategoria)

        o.CreaCategorieF = chkCreaCategorieF.Checked
        o.CreaCategorieSF = Me.chkCreaCategorieSF.Checked
        o.CreaCategorieQF = Me.chkCreaCategorieQF.Checked

        o.IscriviQFOthers = chkQFIscriviRimanenti.Checked
        o.IscriviSFOthers = chkSFIscriviRimanenti.Checked
        o.IscriviFinalOthers = chkFIscriviRimanenti.Checked

        o.GaraSorgente = garaSorgente
        o.MantieniPettorali = chkPettorali.Checked
        ' CInt on the Decimal value rounds to the nearest integer, with halves going to the even
        ' number.
        o.PettoraleBase = CInt(udPettorale.Value)

        o.Qualificazione3Batterie = chkQualificazione3Batterie.Checked

        o.SelQ1 = CType(Me.cmbSelQ1.SelectedItem, DatiCategoria)
        o.SelQ2 = CType(Me.cmbSelQ2.SelectedItem, DatiCategoria)
        o.SelQ3 = CType(Me.cmbSelQ3.SelectedItem, DatiCategoria)

        o.SelQF1 = CType(Me.cmbSelQF1.SelectedItem, DatiCategoria)
        o.SelQF2 = CType(Me.cmbSelQF2.SelectedItem, DatiCategoria)
        o.SelQF3 = CType(Me.cmbSelQF3.SelectedItem, DatiCategoria)
        o.SelQF4 = CType(Me.cmbSelQF4.SelectedItem, DatiCategoria)
        o.SelQF5 = CType(Me.cmbSelQF5.SelectedItem, DatiCategoria)
        o.SelQF6 = CType(Me.cmbSelQF6.SelectedItem, DatiCategoria)

        o.SelSF1 = CType(Me.cmbSelSF1.SelectedItem, DatiCategoria)
        o.SelSF2 = CType(Me.cmbSelSF2.SelectedItem, DatiCategoria)
        o.SelSF3 = CType(Me.cmbSelSF3.SelectedItem, DatiCategoria)

        o.SFQualificazioneUnaGara = chkQualificazioniSFUnaGara.Checked

        o.StessaGara = optQuestaGara.Checked
        o.ModificaPrefissoPettorali = chkModificaPrefissoPettorale.Checked
        o.ModificaPettoraliPrecedenti = chkModificaPettorale.Checked

        o.AzzeraCard = chkAzzeraNumeroCard.Checked
        o.CancellaIscritti = Me.chkCancella.Checked

        ' Times are copied even when their start checkbox is off. The EnableStart flags travel
        ' alongside them.
        o.DTQF1 = dtQF1.Value
        o.DTQF2 = dtQF2.Value
        o.DTQF3 = dtQF3.Value
        o.DTQF4 = dtQF4.Value
        o.DTQF5 = dtQF5.Value
        o.DTQF6 = dtQF6.Value
        o.DTQFOthers = dtQFConsolazione.Value
        o.EnableStartQF = chkPartenzaQF.Checked

        o.DTSF1 = dtSF1.Value
        o.DTSF2 = dtSF2.Value
        o.DTSF3 = dtSF3.Value
        o.DTSFOthers = dtSFConsolazione.Value
        o.EnableStartSF = chkPartenzaSF.Checked

        o.DTFinal = dtFinale.Value
        o.DTFinalOthers = dtFinaleConsolazione.Value
        o.EnableStartFinal = chkFinalePartenza.Checked

        Return o
    End Function

    ''' <summary>
    ''' Stops at the first missing selection and shows one message naming its slot. Q1 is always
    ''' required, and Q2 and Q3 are required only for three qualifying heats. When QF categories are
    ''' to be created, the target combos are not checked at all. Otherwise QF1 to QF6 are required,
    ''' and the consolation combo is required only if the remaining athletes are to be entered.
    ''' </summary>
    Private Function ControllaQuarti() As Boolean

        'Categorie di selezione
        Dim cat As DatiCategoria
        cat = CType(cmbSelQ1.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (Q1)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If chkQualificazione3Batterie.Checked Then
            cat = CType(cmbSelQ2.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (Q2)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            cat = CType(cmbSelQ3.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (Q3)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        If chkCreaCategorieQF.Checked Then
            Return True
        End If

        cat = CType(cmbCatQF1.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            ' Every period is removed from the translated text before the slot tag is added,
            ' giving for example "Selezionare la categoria da utilizzare (QF1)".
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QF1)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatQF2.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QF2)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatQF3.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QF3)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatQF4.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QF4)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatQF5.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QF5)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatQF6.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QF6)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If chkQFIscriviRimanenti.Checked Then
            cat = CType(cmbQFConsolazione.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (QFC)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Same pattern for semifinals. The QF1 qualifier is always required, and QF2 to QF6 are
    ''' required only when the qualifiers are not a single race. Targets SF1 to SF3 are skipped when
    ''' categories are created, and the SFC consolation is required only with the remaining-athletes
    ''' option.
    ''' </summary>
    Private Function ControllaSemifinali() As Boolean
        Dim cat As DatiCategoria

        'Categorie di selezione
        cat = CType(cmbSelQF1.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (QF1)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If Not chkQualificazioniSFUnaGara.Checked Then
            cat = CType(cmbSelQF2.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (QF2)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            cat = CType(cmbSelQF3.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (QF3)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            cat = CType(cmbSelQF4.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (QF4)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            cat = CType(cmbSelQF5.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (QF5)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            cat = CType(cmbSelQF6.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (QF6)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        If chkCreaCategorieSF.Checked Then
            Return True
        End If
        cat = CType(cmbCatSF1.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (SF1)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatSF2.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (SF2)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        cat = CType(cmbCatSF3.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (SF3)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If chkSFIscriviRimanenti.Checked Then
            cat = CType(cmbSFConsolazione.SelectedItem, DatiCategoria)
            If cat Is Nothing Then
                MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (SFC)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' For the final, all three semifinal qualifiers SF1 to SF3 are always required. The final's
    ''' target category is checked only when categories are not created, and FC only when the
    ''' remaining athletes are to be entered.
    ''' </summary>
    Private Function ControllaFinali() As Boolean

        Dim j As DatiCategoria

        'Categorie di selezione
        j = CType(cmbSelSF1.SelectedItem, DatiCategoria)
        If j Is Nothing Then
            MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (SF1)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        j = CType(cmbSelSF2.SelectedItem, DatiCategoria)
        If j Is Nothing Then
            MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (SF2)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        j = CType(cmbSelSF3.SelectedItem, DatiCategoria)
        If j Is Nothing Then
            MessageBox.Show(LM.T("Categoria qualificazione mancante") + " (SF3)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If chkCreaCategorieF.Checked Then
            Return True
        End If
        j = CType(cmbCatFinale.SelectedItem, DatiCategoria)
        If j Is Nothing Then
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (F)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If chkFIscriviRimanenti.Checked Then
            j = CType(cmbFConsolazione.SelectedItem, DatiCategoria)
            If j Is Nothing Then
                MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") + " (FC)", "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Lets the user browse for a race file limited to *.og4. The path is written to txtGara only
    ''' when the dialog is confirmed, and cmdAvanti_Click checks that it exists.
    ''' </summary>
    Private Sub cmdApri_Click(sender As System.Object, e As System.EventArgs) Handles cmdApri.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Gara Obterex (*.og4)|*.og4"
        dlg.ShowReadOnly = False
        dlg.FileName = ""

        If dlg.ShowDialog = DialogResult.OK Then
            txtGara.Text = dlg.FileName
        End If
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
    End Sub

    ''' <summary>
    ''' Creating QF categories makes the manual choices irrelevant, so the six target combos, their
    ''' labels and the consolation combo are disabled. This matches ControllaQuarti skipping those
    ''' checks.
    ''' </summary>
    Private Sub chkCreaCategorieQF_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreaCategorieQF.CheckedChanged
        Dim abilitato As Boolean = Not chkCreaCategorieQF.Checked
        lblCatQF1.Enabled = abilitato
        lblCatQF2.Enabled = abilitato
        lblCatQF3.Enabled = abilitato
        lblCatQF4.Enabled = abilitato
        lblCatQF5.Enabled = abilitato
        lblCatQF6.Enabled = abilitato
        cmbCatQF1.Enabled = abilitato
        cmbCatQF2.Enabled = abilitato
        cmbCatQF3.Enabled = abilitato
        cmbCatQF4.Enabled = abilitato
        cmbCatQF5.Enabled = abilitato
        cmbCatQF6.Enabled = abilitato
        cmbQFConsolazione.Enabled = abilitato
    End Sub

    ''' <summary>
    ''' Q2 and Q3 are used only with three qualifying heats, matching ControllaQuarti. The handler
    ''' also reapplies the SF consolation combo's state from chkCreaCategorieSF, using the same rule
    ''' as chkCreaCategorieSF_CheckedChanged.
    ''' </summary>
    Private Sub chkQualificazione3Batterie_CheckedChanged(sender As Object, e As EventArgs) Handles chkQualificazione3Batterie.CheckedChanged
        lblSelQ2.Enabled = chkQualificazione3Batterie.Checked
        lblSelQ3.Enabled = chkQualificazione3Batterie.Checked
        cmbSelQ2.Enabled = chkQualificazione3Batterie.Checked
        cmbSelQ3.Enabled = chkQualificazione3Batterie.Checked

        cmbSFConsolazione.Enabled = Not chkCreaCategorieSF.Checked
    End Sub

    ''' <summary>
    ''' With single-race qualifiers only QF1 is read, so QF2 to QF6 are disabled, mirroring the
    ''' checks in ControllaSemifinali.
    ''' </summary>
    Private Sub chkQualificazioniSFUnaGara_CheckedChanged(sender As Object, e As EventArgs) Handles chkQualificazioniSFUnaGara.CheckedChanged
        Dim abilitato As Boolean = Not chkQualificazioniSFUnaGara.Checked
        lblQF2.Enabled = abilitato
        cmbSelQF2.Enabled = abilitato
        lblQF3.Enabled = abilitato
        cmbSelQF3.Enabled = abilitato
        lblQF4.Enabled = abilitato
        cmbSelQF4.Enabled = abilitato
        lblQF5.Enabled = abilitato
        cmbSelQF5.Enabled = abilitato
        lblQF6.Enabled = abilitato
        cmbSelQF6.Enabled = abilitato
    End Sub

    ''' <summary>
    ''' Creating SF categories disables the manual SF targets and the SF consolation combo.
    ''' </summary>
    Private Sub chkCreaCategorieSF_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreaCategorieSF.CheckedChanged
        lblCatSF1.Enabled = Not chkCreaCategorieSF.Checked
        lblCatSF2.Enabled = Not chkCreaCategorieSF.Checked
        lblCatSF3.Enabled = Not chkCreaCategorieSF.Checked
        cmbCatSF1.Enabled = Not chkCreaCategorieSF.Checked
        cmbCatSF2.Enabled = Not chkCreaCategorieSF.Checked
        cmbCatSF3.Enabled = Not chkCreaCategorieSF.Checked
        cmbSFConsolazione.Enabled = Not chkCreaCategorieSF.Checked
    End Sub

    ''' <summary>
    ''' Creating final categories disables both the final target combo and the final consolation
    ''' combo.
    ''' </summary>
    Private Sub chkCreaCategorieF_CheckedChanged(sender As Object, e As EventArgs) Handles chkCreaCategorieF.CheckedChanged
        cmbCatFinale.Enabled = Not chkCreaCategorieF.Checked
        cmbFConsolazione.Enabled = Not chkCreaCategorieF.Checked
    End Sub

    ''' <summary>
    ''' Keeping the original bibs rules out a new bib prefix, so that option is cleared. Modifying
    ''' earlier bibs is then offered, and pre-checked, only when importing into this same race. When
    ''' bibs are not kept, the prefix option is offered only for the same race and modifying earlier
    ''' bibs is cleared.
    ''' </summary>
    Private Sub chkPettorali_CheckedChanged(sender As Object, e As EventArgs) Handles chkPettorali.CheckedChanged
        If chkPettorali.Checked Then
            chkModificaPrefissoPettorale.Enabled = False
            chkModificaPrefissoPettorale.Checked = False

            chkModificaPettorale.Enabled = optQuestaGara.Checked
            chkModificaPettorale.Checked = optQuestaGara.Checked
        Else
            chkModificaPrefissoPettorale.Enabled = optQuestaGara.Checked
            chkModificaPettorale.Enabled = False
            chkModificaPettorale.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Runs on any change of this option without reading its Checked value, so it always turns card
    ''' reset on and enabled. It also re-derives the two bib options from chkPettorali.
    ''' </summary>
    Private Sub optQuestaGara_CheckedChanged(sender As Object, e As EventArgs) Handles optQuestaGara.CheckedChanged
        chkAzzeraNumeroCard.Checked = True
        chkAzzeraNumeroCard.Enabled = True

        chkModificaPrefissoPettorale.Enabled = Not chkPettorali.Checked
        chkModificaPettorale.Enabled = chkPettorali.Checked
    End Sub

    ''' <summary>
    ''' The bib and card options apply only to the same race, so choosing another source clears and
    ''' disables them.
    ''' </summary>
    Private Sub optMD_CheckedChanged(sender As Object, e As EventArgs) Handles optMD.CheckedChanged
        AzzeraOpzioni()
    End Sub

    ''' <summary>
    ''' Picking a race file as the source clears and disables the same options as the multiday
    ''' choice.
    ''' </summary>
    Private Sub optGaraSingola_CheckedChanged(sender As Object, e As EventArgs) Handles optGaraSingola.CheckedChanged
        AzzeraOpzioni()
    End Sub

    ''' <summary>
    ''' Unchecks and disables both bib modification options and the card reset. It is called when
    ''' the source becomes a multiday race or a race file.
    ''' </summary>
    Private Sub AzzeraOpzioni()
        chkModificaPrefissoPettorale.Enabled = False
        chkModificaPrefissoPettorale.Checked = False

        chkModificaPettorale.Enabled = False
        chkModificaPettorale.Checked = False

        chkAzzeraNumeroCard.Checked = False
        chkAzzeraNumeroCard.Enabled = False
    End Sub

    ''' <summary>
    ''' The QF start times are editable only when QF start times are enabled. The consolation picker
    ''' follows the same flag.
    ''' </summary>
    Private Sub chkPartenzaQF_CheckedChanged(sender As Object, e As EventArgs) Handles chkPartenzaQF.CheckedChanged
        dtQF1.Enabled = chkPartenzaQF.Checked
        dtQF2.Enabled = chkPartenzaQF.Checked
        dtQF3.Enabled = chkPartenzaQF.Checked
        dtQF4.Enabled = chkPartenzaQF.Checked
        dtQF5.Enabled = chkPartenzaQF.Checked
        dtQF6.Enabled = chkPartenzaQF.Checked
        dtQFConsolazione.Enabled = chkPartenzaQF.Checked
    End Sub

    ''' <summary>
    ''' The final and final-consolation start times follow their checkbox.
    ''' </summary>
    Private Sub chkFinalePartenza_CheckedChanged(sender As Object, e As EventArgs) Handles chkFinalePartenza.CheckedChanged
        dtFinale.Enabled = chkFinalePartenza.Checked
        dtFinaleConsolazione.Enabled = chkFinalePartenza.Checked
    End Sub

    ''' <summary>
    ''' The SF1 to SF3 and SF consolation start times follow their checkbox.
    ''' </summary>
    Private Sub chkPartenzaSF_CheckedChanged(sender As Object, e As EventArgs) Handles chkPartenzaSF.CheckedChanged
        dtSF1.Enabled = chkPartenzaSF.Checked
        dtSF2.Enabled = chkPartenzaSF.Checked
        dtSF3.Enabled = chkPartenzaSF.Checked
        dtSFConsolazione.Enabled = chkPartenzaSF.Checked
    End Sub

    ''' <summary>
    ''' The prefix change and the earlier-bib change exclude each other. Clearing the other box
    ''' fires its handler, but that handler does nothing further when its box is unchecked, so the
    ''' two do not loop.
    ''' </summary>
    Private Sub chkModificaPrefissoPettorale_CheckedChanged(sender As Object, e As EventArgs) Handles chkModificaPrefissoPettorale.CheckedChanged
        If chkModificaPrefissoPettorale.Checked Then
            chkModificaPettorale.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the previous handler. Checking this box clears the prefix option.
    ''' </summary>
    Private Sub chkModificaPettorale_CheckedChanged(sender As Object, e As EventArgs) Handles chkModificaPettorale.CheckedChanged
        If chkModificaPettorale.Checked Then
            chkModificaPrefissoPettorale.Checked = False
        End If
    End Sub

End Class
