' Handles the relay, reload and card-selection actions of the SportIdent check form. The import
' actions first replace the engine's duplicate-punch option with the form checkbox and then run an
' ImportCallero operation. They add any returned import errors to the form's error list, switch to
' the errors tab, and refresh the athlete detail and punch views. Edits to penalty, bonus, notes,
' sub judice and photofinish mark the form as modified, enable saving and call Salva at once. The
' athlete tree is rebuilt from a given list: either the search window's filtered result or the
' members of the selected athlete's relay.
Imports Obterex.Engine
Imports Obterex.Engine.Dati.Comparers
Imports Obterex.Prints
Imports Evnovo.Windows

Partial Friend Class FrmControlloSI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Re-imports a whole relay. Every member is first reset to PAR, and each member after the
    ''' first has its start time zeroed unless StaffettaLancio is set. Each member is then reloaded
    ''' from every valid reader file. The two early exits happen before the duplicate-punch option
    ''' is touched, so there is nothing to restore on them.
    ''' </summary>
    Private Sub cmdRicaricaDatiStaffetta_Click(sender As Object, e As EventArgs) Handles cmdRicaricaDatiStaffetta.Click
        If Not ControllaFile() Then Exit Sub
        If Atleta Is Nothing Then Exit Sub

        Dim Ris As Short = MsgBox(LM.T("Ricaricare i dati originali dal file CalleRo di tutti gli atleti della staffetta?") & vbCrLf & vbCrLf & LM.T("NB: Vengono ricaricati anche i tempi di partenza (tranne per gli atleti partiti al lancio) e la situazione gara."), MsgBoxStyle.YesNo, LM.T("Ricarica"))
        If Ris <> MsgBoxResult.Yes Then Exit Sub

        ' The global option is saved here, so every exit path after this line has to put it back,
        ' as the relay-not-found branch does.
        Dim blnElimina As Boolean = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = chkEliminaDoppie.Checked

        Dim Staffetta As Dati.DatiStaffetta = Gara.GetStaffetta(Atleta)

        If Staffetta Is Nothing Then
            MessageBox.Show(LM.T("Staffetta non trovata."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = blnElimina
            Exit Sub
        End If

        cmdRicaricaDatiStaffetta.Enabled = False
        Dim Index As Integer = 0
        ' Index follows the order of GetAtleti, and only position 0 keeps its start time. For
        ' example, leg 2 not started at launch gets 0:00:00, while leg 2 with StaffettaLancio
        ' keeps its time.
        For Each Persona As Dati.DatiAtleta In Staffetta.GetAtleti()
            Persona.Situazione = Enums.TypeSituazione.PAR
            If Index > 0 AndAlso Not Persona.StaffettaLancio Then Persona.TempoPartenza = New TimeSpan(0, 0, 0)
            Index += 1
        Next

        Dim lstErrori As New List(Of ErroreImport)
        ' Every member is checked against every file, so a relay of 3 with 2 valid reader files
        ' makes 6 ApriSportIdent calls. All their errors go into one list.
        For Each Persona As Dati.DatiAtleta In Staffetta.GetAtleti()
            For Each file As String In Gara.PercorsiSportIdent
                If Not ImportCallero.Instance.IsValidReaderFile(file) Then Continue For
                lstErrori.AddRange(ImportCallero.Instance.ApriSportIdent(file, ModalitaCaricaSI.CaricaAtleta, Persona))
            Next file
        Next Persona


        ' The errors are appended to the form-wide ErroriList and shown on tab index 1. When there
        ' are no errors, the current tab stays as it is.
        If lstErrori.Count > 0 Then
            ErroriList.AddRange(lstErrori)
            UpdateErrori()
            TabControl1.SelectedIndex = 1
        End If


        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)

        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = blnElimina
        cmdRicaricaDatiStaffetta.Enabled = True
    End Sub

    Private enum LanterneIndex
        Lanterna = 0
        Ok = 1
        Attenzione = 2
        Question = 3
        Errore = 4
        Doppia = 5
        Plus = 6
    End enum

    ''' <summary>
    ''' Clears the tree and adds one flat node per athlete. The key is "AT" followed by MyId, so
    ''' MyId 42 gives "AT42", and the IconaAtleta image is used for both normal and selected states.
    ''' </summary>
    Private Sub CaricaListaAtleti(atleti As List(Of Dati.DatiAtleta))
        Tree.Nodes.Clear()
        For Each Atleta As Dati.DatiAtleta In atleti

            Dim NodeImg As String = IconaAtleta(Atleta)
            Tree.Nodes.Add("AT" & Atleta.MyId, Atleta.GetNome, NodeImg, NodeImg)
        Next
    End Sub

    ''' <summary>
    ''' Both indexes are read before CaricaControlloSI runs and are reassigned afterwards, so the
    ''' two combos show the filter that was just applied.
    ''' </summary>
    Private Sub CmbFiltro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbFiltro.SelectedIndexChanged
        ' The combo index is cast straight to the enum, so the item order in each combo must match
        ' the values of FiltroSI and FiltroGruppoSI.
        Dim index1 As Module1.FiltroSI = CmbFiltro.SelectedIndex
        Dim index2 As Module1.FiltroGruppoSI = cmbGruppo.SelectedIndex

        CaricaControlloSI(index1, index2)
        cmbGruppo.SelectedIndex = index2
        CmbFiltro.SelectedIndex = index1
    End Sub

    Private Sub cmbGruppo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGruppo.SelectedIndexChanged
        Dim index1 As Module1.FiltroSI = CmbFiltro.SelectedIndex
        Dim index2 As Module1.FiltroGruppoSI = cmbGruppo.SelectedIndex

        CaricaControlloSI(index1, index2)
        cmbGruppo.SelectedIndex = index2
        CmbFiltro.SelectedIndex = index1
    End Sub

    ''' <summary>
    ''' The toggle image index is 0 when expanded and 1 when collapsed. The ExpandAll field keeps
    ''' the chosen state for later use by the form.
    ''' </summary>
    Private Sub chkExpand_CheckedChanged(sender As Object, e As EventArgs) Handles chkExpand.CheckedChanged
        If chkExpand.Checked Then
            chkExpand.ImageIndex = 0
            Tree.ExpandAll()
        Else
            chkExpand.ImageIndex = 1
            Tree.CollapseAll()
        End If
        ExpandAll = chkExpand.Checked
    End Sub

    ''' <summary>
    ''' Keeps at most one visible search window, and clicking while it is open does nothing. A
    ''' hidden leftover window is dropped and replaced by a new one built on a copy of all the
    ''' race's athletes.
    ''' </summary>
    Private Sub cmdCerca2_Click(sender As Object, e As EventArgs) Handles cmdCerca2.Click
        If FrmCerca IsNot Nothing Then
            If FrmCerca.Visible Then Exit Sub
            FrmCerca = Nothing
        End If

        Dim ListaAtleti As New List(Of Dati.DatiAtleta)
        ListaAtleti.AddRange(Gara.Atleti.Values)

        FrmCerca = New FrmCercaFiltro(ListaAtleti)
        FrmCerca.Show()

        AddHandler FrmCerca.UpdateChanged, AddressOf UpdateFiltro

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from the search window's current filtered list each time it raises
    ''' UpdateChanged. DoEvents lets the tree repaint between updates.
    ''' </summary>
    Private Sub UpdateFiltro()
        If FrmCerca Is Nothing Then Exit Sub
        CaricaListaAtleti(FrmCerca.AtletiFiltrati)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The start time is compared in seconds before and after the edit dialog. Only a changed start
    ''' with an arrival time already entered re-runs the arrival check and enables saving.
    ''' </summary>
    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        If Atleta Is Nothing Then Exit Sub

        Dim OldPartenza As Double = Atleta.TempoPartenza.TotalSeconds

        Dim N As New frmModificaAtleti(Atleta, False, True)
        N.ShowDialog()
        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)

        If Atleta.TempoPartenza.TotalSeconds <> OldPartenza Then
            If Not String.IsNullOrEmpty(TxtArrivo.Text) Then
                ControlloTempoArrivo()
                cmdSalva.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Narrows the tree to the members of the selected athlete's relay. It does nothing if no
    ''' athlete is selected or the athlete has no relay.
    ''' </summary>
    Private Sub cmdCaricaAtletiStaffetta_Click(sender As Object, e As EventArgs) Handles cmdCaricaAtletiStaffetta.Click
        If Atleta Is Nothing Then Exit Sub

        Dim staf As Dati.DatiStaffetta = Gara.GetStaffetta(Atleta)
        If staf Is Nothing Then Exit Sub

        Dim ListaAtleti As New List(Of Dati.DatiAtleta)
        ListaAtleti.AddRange(staf.GetAtleti)

        CaricaListaAtleti(ListaAtleti)
    End Sub

    ''' <summary>
    ''' Loads the athlete's original punch sequence from the CalleRo file, writes it to a new free
    ''' PDF file name with the prefix "Stampa", and opens it. Any exception in these steps is shown
    ''' as a PDF export error.
    ''' </summary>
    Private Sub StampaSequenza()
        Try

            If Atleta Is Nothing Then
                MessageBox.Show(LM.T("Selezionare un atleta."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim Po As Dati.DatiSITempi = ImportCallero.Instance.CaricaSequenzaOriginale(Atleta.CalleRo)
            If Po Is Nothing Then
                MessageBox.Show(LM.T("Dati non trovati nel file callero."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            Dim FilePdf As String = Exp.GetFreeFile("Stampa", "pdf")
            ExpPDF.Instance.StampaSequenza(FilePdf, Atleta, Po)

            OpenLink(FilePdf)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore esportazione file pdf."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        StampaSequenza()
    End Sub

    ''' <summary>
    ''' Shared by the penalty and bonus boxes. Enter (code 13) re-runs the arrival time check
    ''' without leaving the field.
    ''' </summary>
    Private Sub txtPenalita_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPenalita.KeyPress, txtAbbuono.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        If KeyAscii = 13 Then ControlloTempoArrivo()
    End Sub

    Private Sub txtPenalita_Leave(sender As Object, e As EventArgs) Handles txtPenalita.Leave, txtAbbuono.Leave
        ControlloTempoArrivo()
    End Sub

    ''' <summary>
    ''' Fires on every keystroke, so each character typed in penalty or bonus marks the form
    ''' modified and saves straight away.
    ''' </summary>
    Private Sub txtPenalita_TextChanged(sender As Object, e As EventArgs) Handles txtPenalita.TextChanged, txtAbbuono.TextChanged
        BlnModifica = True
        cmdSalva.Enabled = True
        Salva()
    End Sub

    Private Sub chkSubJudice_CheckedChanged(sender As Object, e As EventArgs) Handles chkSubJudice.CheckedChanged
        BlnModifica = True
        cmdSalva.Enabled = True
        Salva()
    End Sub

    Private Sub cmdSalva_Click(sender As Object, e As EventArgs) Handles cmdSalva.Click
        Salva()
    End Sub

    Private Sub CmdCerca_Click(sender As Object, e As EventArgs) Handles CmdCerca.Click
        Cerca()
    End Sub

    ''' <summary>
    ''' This and the next four public methods only pick the CardMode passed to SelezionaScaricoCard:
    ''' Card, Card2, CardRelay, CardOld or Card2Old.
    ''' </summary>
    Public Sub SelezionaScarico()
        SelezionaScaricoCard(CardMode.Card)
    End Sub

    Public Sub SelezionaScarico2()
        SelezionaScaricoCard(CardMode.Card2)
    End Sub

    Public Sub SelezionaScaricoRelay()
        SelezionaScaricoCard(CardMode.CardRelay)
    End Sub

    Public Sub SelezionaScaricoBackup1()
        SelezionaScaricoCard(CardMode.CardOld)
    End Sub

    Public Sub SelezionaScaricoBackup2()
        SelezionaScaricoCard(CardMode.Card2Old)
    End Sub

    ''' <summary>
    ''' Builds a SportIdent times record from the athlete's radio punches and loads it as a
    ''' one-element list in SoloNonCaricati mode. The duplicate-punch option is swapped around the
    ''' load and restored afterwards.
    ''' </summary>
    Public Sub CreaScaricoSRR()
        If Atleta Is Nothing Then
            MessageBox.Show(LM.T("Selezionare un atleta."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim blnElimina As Boolean = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = chkEliminaDoppie.Checked

        Dim righeDatiSI As New List(Of ErroreImport)

        Dim Po As Dati.DatiSITempi = Atleta.CreaTempiDaPuntiRadio(Gara)

        Dim listTempi As New List(Of Dati.DatiSITempi)
        listTempi.Add(Po)

        Dim lstError As New List(Of ErroreImport)
        ImportCallero.Instance.CaricaSportIdent(listTempi, lstError, ModalitaCaricaSI.SoloNonCaricati, Nothing)
        righeDatiSI.AddRange(lstError)

        If righeDatiSI.Count > 0 Then
            ErroriList.AddRange(righeDatiSI)
            UpdateErrori()
            TabControl1.SelectedIndex = 1
        End If

        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)

        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = blnElimina
        cmdSalva.Enabled = True

    End Sub

    ''' <summary>
    ''' Merges card data for the selected athlete through MergeCardAtleta. Here the duplicate-punch
    ''' option is restored before the views refresh, not after as in the other import actions.
    ''' </summary>
    Public Sub MergeScarico()
        If Atleta Is Nothing Then Exit Sub

        Dim blnElimina As Boolean = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = chkEliminaDoppie.Checked

        Dim lstErrori As List(Of ErroreImport) = ImportCallero.Instance.MergeCardAtleta(Atleta)
        If lstErrori.Count > 0 Then
            ErroriList.AddRange(lstErrori)
            UpdateErrori()
            TabControl1.SelectedIndex = 1
        End If

        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = blnElimina

        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)
        cmdSalva.Enabled = True
    End Sub

    ''' <summary>
    ''' With no athlete selected, an OK/Cancel box is shown and the answer is not used. Otherwise,
    ''' after confirmation, RiassegnaTempiPartenza runs on the athlete's relay.
    ''' </summary>
    Public Sub RicaricaTempiPartenzaStaffetta()
        If Atleta Is Nothing Then
            MsgBox(LM.T("Selezionare un atleta"), MsgBoxStyle.OkCancel, LM.T("Ricarica"))
            Exit Sub
        End If

        Dim Ris As MsgBoxResult = MsgBox(LM.T("Ricaricare i tempi di partenza per tutti gli atleti della staffetta?"), MsgBoxStyle.YesNo, LM.T("Ricarica"))

        If Ris <> MsgBoxResult.Yes Then Exit Sub

        Dim Stf As Dati.DatiStaffetta = Gara.GetStaffetta(Atleta)
        If Stf Is Nothing Then Exit Sub
        Stf.RiassegnaTempiPartenza()

        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)

    End Sub

    ''' <summary>
    ''' Reassigns start times for every relay in the race. The detail views refresh only if an
    ''' athlete is currently selected.
    ''' </summary>
    Public Sub RicaricaTempiPartenzaStaffettaTutte()
        Dim Ris As MsgBoxResult = MsgBox(LM.T("Ricaricare i tempi di partenza per tutti gli atleti di tutte le staffette?"), MsgBoxStyle.YesNo, LM.T("Ricarica"))

        If Ris <> MsgBoxResult.Yes Then Exit Sub

        For Each Stf As Dati.DatiStaffetta In Gara.Staffette.Values
            Stf.RiassegnaTempiPartenza()
        Next

        If Atleta Is Nothing Then Exit Sub
        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)

    End Sub

    ''' <summary>
    ''' Common body of the SelezionaScarico wrappers. ImportCallero chooses the athlete's sequence
    ''' for the given card mode, with the form's duplicate-punch setting applied for the duration of
    ''' the call.
    ''' </summary>
    Public Sub SelezionaScaricoCard(card As CardMode)
        If Not ControllaFile() Then Exit Sub

        If Atleta Is Nothing Then
            MessageBox.Show(LM.T("Selezionare un atleta."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim blnElimina As Boolean = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = chkEliminaDoppie.Checked


        Dim righeDatiSI As New List(Of ErroreImport)

        righeDatiSI.AddRange(ImportCallero.Instance.SelezionaSequenza(Atleta, card))

        If righeDatiSI.Count > 0 Then
            ErroriList.AddRange(righeDatiSI)
            UpdateErrori()
            TabControl1.SelectedIndex = 1
        End If

        CaricaDatiAtleta(Atleta)
        CaricaPuntiAtleta(Atleta)

        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = blnElimina
        cmdSalva.Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads all athletes of a category picked in a dialog. Cancelling the dialog or returning no
    ''' category stops before the option is changed. Each valid reader file is then applied to the
    ''' whole category list.
    ''' </summary>
    Public Sub RicaricaCategoria()
        If Not ControllaFile() Then Exit Sub
        Dim FrmCat As New FrmSelCategorie

        If FrmCat.ShowDialog() <> DialogResult.OK Then Exit Sub
        If FrmCat.Categoria Is Nothing Then Exit Sub

        Dim blnElimina As Boolean = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = chkEliminaDoppie.Checked

        Dim righeDatiSI As New List(Of ErroreImport)

        Dim AtletiDaRicaricare As List(Of Dati.DatiAtleta)

        AtletiDaRicaricare = Gara.GetAtletiCategoria(FrmCat.Categoria)

        For Each file As String In Gara.PercorsiSportIdent
            If Not ImportCallero.Instance.IsValidReaderFile(file) Then Continue For
            righeDatiSI.AddRange(ImportCallero.Instance.RicaricaListaAtleti(file, AtletiDaRicaricare))
        Next

        If righeDatiSI.Count > 0 Then
            ErroriList.AddRange(righeDatiSI)
            UpdateErrori()
            TabControl1.SelectedIndex = 1
        End If

        If Atleta IsNot Nothing Then
            CaricaDatiAtleta(Atleta)
            CaricaPuntiAtleta(Atleta)
        End If

        MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura = blnElimina

    End Sub

    ''' <summary>
    ''' Only an explicit No cancels. With YesNo buttons the only other result is Yes, which runs
    ''' Gara.EliminaDecimi.
    ''' </summary>
    Public Sub EliminaDecimi()
        Dim risp As DialogResult = MessageBox.Show("Elimina i decimi di secondo dal tempo finale degli atleti arrivati?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If risp = System.Windows.Forms.DialogResult.No Then Exit Sub
        Gara.EliminaDecimi()
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1059")
    End Sub

    ''' <summary>
    ''' Maps a status to its position in the status list. GetStato below reverses it for positions 0
    ''' to 9, so PAR gives 4 and 4 gives PAR. An unlisted status gives -1.
    ''' </summary>
    Private Function GetStatoIndex(situazione As Enums.TypeSituazione) As Integer
        Select Case situazione
            Case Enums.TypeSituazione.CLA : Return 0
            Case Enums.TypeSituazione.DIS : Return 1
            Case Enums.TypeSituazione.FTM : Return 2
            Case Enums.TypeSituazione.NPA : Return 3
            Case Enums.TypeSituazione.PAR : Return 4
            Case Enums.TypeSituazione.ERR : Return 5
            Case Enums.TypeSituazione.MAN : Return 6
            Case Enums.TypeSituazione.RIT : Return 7
            Case Enums.TypeSituazione.SQU : Return 8
            Case Enums.TypeSituazione.GAR : Return 9
            Case Else : Return -1
        End Select
    End Function

    ''' <summary>
    ''' Any index outside 0 to 9, including -1 from GetStatoIndex, falls back to DIS. For example,
    ''' 12 gives DIS.
    ''' </summary>
    Private Function GetStato(index As Integer) As Enums.TypeSituazione
        Select Case index
            Case 0 : Return Enums.TypeSituazione.CLA
            Case 1 : Return Enums.TypeSituazione.DIS
            Case 2 : Return Enums.TypeSituazione.FTM
            Case 3 : Return Enums.TypeSituazione.NPA
            Case 4 : Return Enums.TypeSituazione.PAR
            Case 5 : Return Enums.TypeSituazione.ERR
            Case 6 : Return Enums.TypeSituazione.MAN
            Case 7 : Return Enums.TypeSituazione.RIT
            Case 8 : Return Enums.TypeSituazione.SQU
            Case 9 : Return Enums.TypeSituazione.GAR
            Case Else : Return Enums.TypeSituazione.DIS
        End Select
    End Function

    ''' <summary>
    ''' Edits the split time of the focused punch row. The row index is used directly as the
    ''' TempoSplit index, so the list rows must follow TempoSplit order.
    ''' </summary>
    Private Sub cmdChangeTime_Click(sender As Object, e As EventArgs) Handles cmdChangeTime.Click

        If ListPunti.FocusedItem Is Nothing Then Exit Sub
        If ListPunti.FocusedItem.Index < 0 Then Exit Sub
        If ListPunti.FocusedItem.SubItems Is Nothing Then Exit Sub

        ' The prompt is prefilled with the text of column 3. An empty result, which is also what
        ' Cancel returns, leaves the split unchanged.
        Dim strInput As String = InputBox(LM.T("Inserire il tempo da modificare"), LM.T("Modifica Tempo"), ListPunti.FocusedItem.SubItems(3).Text)
        If String.IsNullOrEmpty(strInput) Then Exit Sub

        Atleta.TempoSplit(ListPunti.FocusedItem.Index) = Utils.Instance.StringToTs(strInput)

        ' Rebuilds the punch list so it shows the new split time.
        CaricaListPunti(Atleta, Percorso)

    End Sub

    ''' <summary>
    ''' Notes are saved when the box loses focus, not on each keystroke like penalty and bonus.
    ''' </summary>
    Private Sub txtNote_Leave(sender As Object, e As EventArgs) Handles txtNote.Leave
        BlnModifica = True
        cmdSalva.Enabled = True
        Salva()
    End Sub

    ''' <summary>
    ''' Each change of the photofinish value saves straight away, including every step of the
    ''' spinner arrows.
    ''' </summary>
    Private Sub udFotofinish_ValueChanged(sender As Object, e As EventArgs) Handles udFotofinish.ValueChanged
        BlnModifica = True
        cmdSalva.Enabled = True
        Salva()
    End Sub
End Class
