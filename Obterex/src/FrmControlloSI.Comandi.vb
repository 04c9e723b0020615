' Command handlers for a form that checks punch data from reader files against the race's athletes
' and courses. Reader files listed in the race are imported by the importer that matches their
' extension. The resulting ErroreImport entries are appended to ErroriList and shown through
' UpdateErrori, and the form often switches to tab 1 to display them. The point-editing handlers
' change the current Atleta's punches against Percorso, rebuild the list with CaricaListPunti,
' pass its count to CheckErrori and enable saving.
Imports Obterex.Engine.Dati

Partial Class FrmControlloSI
    Inherits System.Windows.Forms.Form

    Public WithEvents txtPercorso As System.Windows.Forms.TextBox
    Public WithEvents lblPercorso As System.Windows.Forms.Label
    Public WithEvents txtNoteAuto As System.Windows.Forms.TextBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents txtNote As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents cmdRicaricaDatiStaffetta As System.Windows.Forms.Button
    Public WithEvents cmdCerca2 As System.Windows.Forms.Button
    Public WithEvents cmdCaricaAtletiStaffetta As System.Windows.Forms.Button
    Public WithEvents cmdModifica As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents cmdStampa As System.Windows.Forms.Button
    Public WithEvents txtPenalita As System.Windows.Forms.TextBox
    Public WithEvents txtAbbuono As System.Windows.Forms.TextBox
    Public WithEvents txtAttraversamenti As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lblAbbuono As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents cmdTools As DevAge.Windows.Forms.ButtonMultiSelection
    Public WithEvents cmdChangeTime As System.Windows.Forms.Button
    Public WithEvents Label18 As System.Windows.Forms.Label

    ''' <summary>
    ''' Reads the race from the engine singleton on every access rather than caching it, so handlers
    ''' always work on the engine's current race.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Returns True both when all files load without errors or warnings and when no reader file is
    ''' configured, after showing the settings dialog. Every import message is appended to
    ''' ErroriList before the check. The first Errore or Warning switches to the errors tab and
    ''' returns False; other types do not stop the check.
    ''' </summary>
    Public Function ControlloRapido() As Boolean
        If Gara.PercorsiSportIdent.Count <= 0 Then
            MsgBox(LM.T("Impostare il file Reader."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Dim frm As New FrmImpostaFileSportIdent
            frm.ShowDialog()
            Return True
        End If

        Dim list As List(Of ErroreImport) = CaricaDati()
        ErroriList.AddRange(list)
        UpdateErrori()
        For Each e As ErroreImport In list
            If e.Tipo = TipoErrore.Errore Or e.Tipo = TipoErrore.Warning Then
                TabControl1.SelectedIndex = 1
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Appends a list produced elsewhere and always switches to the errors tab, even when that list
    ''' is empty.
    ''' </summary>
    Public Sub UpdateErrori(ByVal list As List(Of ErroreImport))
        ErroriList.AddRange(list)
        UpdateErrori()
        TabControl1.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' BlnModificaSituazione is raised only for the duration of the Salva call. BlnModifica and the
    ''' enabled save button stay as set.
    ''' </summary>
    Private Sub CmbSituazione_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSituazione.SelectedIndexChanged
        BlnModificaSituazione = True
        BlnModifica = True
        cmdSalva.Enabled = True

        Salva()
        BlnModificaSituazione = False
    End Sub

    Private Sub CmdAggiungi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAggiungi.Click
        Dim Num As Integer

        ' Each guard exits quietly, so a click with no usable selection does nothing.
        If ListPercorso.FocusedItem Is Nothing = True Then Exit Sub

        If ListPercorso.FocusedItem.Index < 0 Then Exit Sub

        If ListPercorso.FocusedItem.SubItems Is Nothing = True Then
            Exit Sub
        End If

        ' Column 1 of the course list holds the control number, so rows with fewer than two
        ' columns cannot be added.
        If ListPercorso.FocusedItem.SubItems.Count < 2 Then Exit Sub


        ' Integer.MinValue is passed as the fallback and then treated as "not a number", so
        ' nothing is inserted for unreadable text.
        Num = Evnovo.Utils.Instance.ConvertTo(ListPercorso.FocusedItem.SubItems(1).Text, Integer.MinValue)
        If Num <> Integer.MinValue Then

            AggiungiPunto(ListPercorso.FocusedItem.Index, Num)

            Dim Cont As Short
            ' The punch list is rebuilt from Atleta and Percorso so the displayed indices match
            ' the edited data before CheckErrori evaluates the new count.
            Cont = CaricaListPunti(Atleta, Percorso)
            CheckErrori(Cont)

            cmdSalva.Enabled = True
        End If

        ' The add button is disabled whether or not a point was added, so the user must select a
        ' course row again.
        CmdAggiungi.Enabled = False
    End Sub

    Private Sub CmdCaricaDati_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCaricaDati.Click
        If Gara.PercorsiSportIdent.Count <= 0 Then
            MsgBox(LM.T("Impostare il file Reader."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Dim frm As New FrmImpostaFileSportIdent
            frm.ShowDialog()
            Exit Sub
        End If

        ' Unlike ControlloRapido, this does not switch tabs or inspect error types; it only
        ' records and refreshes.
        ErroriList.AddRange(CaricaDati())
        UpdateErrori()
    End Sub

    ''' <summary>
    ''' Builds and returns a fresh list without touching ErroriList; callers decide where the
    ''' messages go.
    ''' </summary>
    Private Function CaricaDati() As List(Of ErroreImport)
        Dim ImpOc2 As ImportCrono
        Dim errs As List(Of ErroreImport)

        errs = New List(Of ErroreImport)


        For Each filesi As String In Gara.PercorsiSportIdent
            If IO.File.Exists(filesi) Then
                ' The extension is lower-cased, so ".OC2" and ".oc2" take the same branch. Files
                ' with any other extension are skipped without a message.
                Select Case IO.Path.GetExtension(filesi).ToLower
                    Case ".exe", ".oc2"
                        ImpOc2 = ImportCrono.Instance
                        errs.AddRange(ImpOc2.ImportaFile(filesi, True))
                    Case ".osc", ".ord"
                        ' SoloNonCaricati is passed so that this bulk load uses the reader
                        ' importer's mode for records not already loaded.
                        errs.AddRange(ImportCallero.Instance.ApriSportIdent(filesi, ModalitaCaricaSI.SoloNonCaricati))
                End Select
            Else
                ' A missing file becomes an Errore entry instead of an exception, so the remaining
                ' files are still processed.
                errs.Add(New ErroreImport(TipoErrore.Errore, LM.T("File '{0}' mancante", filesi), Nothing))
            End If
        Next

        CaricaDati = errs
    End Function

    Private Sub CmdCaricaPettorale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCaricaPettorale.Click
        Dim Num As Integer

        If TxtPettorale.Text <> "" Then
            If TestNumero(TxtPettorale.Text) = True Then
                ' A number that fails TestNumero clears the box instead of searching.
                Num = Int(TxtPettorale.Text)
                CercaPettorale(Num)
            Else
                TxtPettorale.Text = ""
            End If
        End If
    End Sub

    Private Sub CmdCaricaCallero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCaricaCallero.Click
        Dim Num As String

        If TxtCalleRo.Text <> "" Then
            If TestNumeroLong(TxtCalleRo.Text) = True Then
                ' Int's numeric result is converted back to text because CercaCalleRo takes a
                ' String.
                Num = Int(TxtCalleRo.Text)
                CercaCalleRo(Num)
            Else
                TxtCalleRo.Text = ""
            End If
        End If
    End Sub

    Private Sub Cerca()
        Dim AtletiMax As List(Of DatiAtleta)
        Dim TextTrovato As String
        Dim Pos As Byte

        TextTrovato = InputBox(LM.T("Inserire il nome da cercare."), LM.T("Ricerca Atleta per nome"))

        If String.IsNullOrEmpty(TextTrovato) Then Exit Sub

        AtletiMax = New List(Of DatiAtleta)
        For Each Atl As DatiAtleta In Gara.Atleti.Values
            ' InStr with CompareMethod.Text matches case-insensitively anywhere in the name; a
            ' result of 0 means no match.
            Pos = InStr(1, Atl.GetNome(), TextTrovato, CompareMethod.Text)
            If Pos > 0 Then
                ' ok inserito
                AtletiMax.Add(Atl)
            End If
        Next

        ' One match is loaded directly. Several matches fill the athlete list on tab 0 and report
        ' how many were found.
        If AtletiMax.Count <= 0 Then
            MsgBox(LM.T("Ricerca eseguita, nessun atleta trovato."), MsgBoxStyle.Information, LM.T("Ricerca"))
        ElseIf AtletiMax.Count = 1 Then
            CaricaDatiAtleta(AtletiMax(0))
            CaricaPuntiAtleta(AtletiMax(0))
        Else
            CaricaListaAtleti(AtletiMax)
            TabControl1.SelectedIndex = 0
            MsgBox(LM.T("Trovati '{0}' Atleti.", AtletiMax.Count), MsgBoxStyle.Information, LM.T("Ricerca"))
        End If
    End Sub

    Private Sub CmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDown.Click
        ' MuoviPunto is given False here for downward and True in CmdUp for upward.
        If ListPunti.FocusedItem.Index >= 0 Then
            'sposto il punto selezionato in giù
            MuoviPunto(ListPunti.FocusedItem.Index, False)

            'ricarico
            Dim Cont As Short
            Cont = CaricaListPunti(Atleta, Percorso)
            CheckErrori(Cont)

            ' Editing buttons are disabled after the reload because the rebuilt list no longer has
            ' the moved item selected.
            CmdElimina.Enabled = False
            CmdUp.Enabled = False
            CmdDown.Enabled = False

            cmdSalva.Enabled = True
        End If
    End Sub

    Private Sub CmdElimina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdElimina.Click
        Dim Cont As Short
        If ListPunti.FocusedItem Is Nothing = True Then Exit Sub
        If ListPunti.FocusedItem.Index >= 0 Then

            CancellaPunto(ListPunti.FocusedItem.Index)

            Cont = CaricaListPunti(Atleta, Percorso)
            CheckErrori(Cont)

            CmdElimina.Enabled = False
            CmdUp.Enabled = False
            CmdDown.Enabled = False

            cmdSalva.Enabled = True
        End If
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    Private Sub CmdLeggenda_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLeggenda.Click
        ' An open legend window is brought to the front instead of opening a second copy; a closed
        ' or hidden one is replaced.
        If Me.FrmLeggenda IsNot Nothing Then
            If Me.FrmLeggenda.Visible = True Then
                Me.FrmLeggenda.Focus()
                Exit Sub
            End If
        End If

        Me.FrmLeggenda = New FrmLeggenda
        Me.FrmLeggenda.Show()
    End Sub

    Private Sub CmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRefresh.Click
        Dim ff As FiltroSI
        Dim ffg As FiltroGruppoSI

        ' The combo indices are cast to the FiltroSI and FiltroGruppoSI enums, so the combo item
        ' order must match the enum order. They are captured before the reload and written back
        ' afterwards so the same filters stay selected.
        ff = CmbFiltro.SelectedIndex
        ffg = cmbGruppo.SelectedIndex
        CaricaControlloSI(ff, ffg)
        cmbGruppo.SelectedIndex = ffg
        CmbFiltro.SelectedIndex = ff
    End Sub

    Private Sub CmdRicarica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRicarica.Click
        If ControllaFile() = False Then Exit Sub
        If Atleta Is Nothing = True Then Exit Sub
        Dim risp As Short
        Dim OldElimina As Boolean

        risp = MsgBox(LM.T("Ricaricare i dati originali dal file CalleRo?"), MsgBoxStyle.YesNo, LM.T("Ricarica"))
        If risp = MsgBoxResult.Yes Then

            ' The double-punch option is switched to the checkbox value only for this reload and
            ' restored afterwards, so the global setting is unchanged.
            OldElimina = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
            MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = chkEliminaDoppie.Checked

            ' Clearing the flag first means that the check after the reload shows whether any file
            ' actually held this card's data.
            Atleta.SportIdentCaricato = False

            RicaricaDatiAtleta(Atleta)


            If Atleta.SportIdentCaricato = True Then
                CaricaDatiAtleta(Atleta)
                CaricaPuntiAtleta(Atleta)
            Else
                MessageBox.Show(LM.T("Non presenti dati relativi alla Card '{0}' nei file.", Atleta.CalleRo), LM.T("Ricarica"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = OldElimina

        End If
    End Sub

    Private Sub RicaricaDatiAtleta(ByVal at As DatiAtleta)
        Dim err As List(Of ErroreImport)

        err = New List(Of ErroreImport)

        For Each filesi As String In Gara.PercorsiSportIdent
            ' Only files accepted by IsValidReaderFile are read for a single-athlete reload;
            ' invalid ones are skipped silently.
            If ImportCallero.Instance.IsValidReaderFile(filesi) Then
                err.AddRange(ImportCallero.Instance.ApriSportIdent(filesi, ModalitaCaricaSI.CaricaAtleta, Atleta))
            End If
        Next

        ' The errors tab is shown only when the reload produced at least one message.
        If err.Count > 0 Then
            ErroriList.AddRange(err)
            UpdateErrori()
            TabControl1.SelectedIndex = 1
        End If
    End Sub

    Private Sub CmdUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUp.Click
        Dim Cont As Short

        ' Index 0 is already the first punch, so it cannot move up.
        If ListPunti.FocusedItem.Index > 0 Then
            'sposto il punto selezionato in su
            MuoviPunto(ListPunti.FocusedItem.Index, True)

            'ricarico
            Cont = CaricaListPunti(Atleta, Percorso)
            CheckErrori(Cont)

            CmdElimina.Enabled = False
            CmdUp.Enabled = False
            CmdDown.Enabled = False

            cmdSalva.Enabled = True
        End If
    End Sub

End Class
