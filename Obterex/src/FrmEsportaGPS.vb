' Lets the user filter the current race's athletes by category, club and start-time range, tick
' them in a bound grid, and then change the ticked ones. The changes are sequential GPS numbers or
' rental flags. It also writes a semicolon-separated CSV of every athlete that has a GPS value.
' Filtro refills AtletiList, which the grid shows through AtletiBindingList. Modifica acts only on
' the athletes that are both listed and ticked. The export reads Gara.Atleti directly, so it
' ignores the filter.
Imports Obterex.Engine
Imports Evnovo.Windows

Partial Public Class FrmEsportaGPS
    Inherits Form

    ''' <summary>
    ''' Backing list for the grid, built from Gara.Atleti.Values; Filtro clears and refills it, and
    ''' the selection buttons and Modifica iterate it.
    ''' </summary>
    Private AtletiList As New List(Of Dati.DatiAtleta)
    Private AtletiBindingList As DevAge.ComponentModel.BoundList(Of Dati.DatiAtleta)

    ''' <summary>
    ''' Kept as a field so FormClosing can detach it from the grid.
    ''' </summary>
    Private valueChangedController As ValueChangedMREvent

    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            ' Every read goes to the engine singleton, so the form always works on the engine's
            ' current race.
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmEsportaGPS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me, ToolTip1)
        LoadCombobox()
        LoadGridAtleti()
        ' Only the hour, minute and second of these pickers matter to CheckTempo; the date part is
        ' a placeholder.
        TempoDa.Value = New Date(2000, 1, 1, 0, 0, 0)
        TempoA.Value = New Date(2000, 1, 1, 0, 0, 0)
        ' Setting TempoDa can raise ValueChanged, which ticks chkTempo through Tempo_ValueChanged;
        ' clearing it afterward leaves the time filter off at startup.
        chkTempo.Checked = False
    End Sub
    Private Sub LoadCombobox()
        For Each Cat As Dati.DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(Cat)
        Next
        For Each Soc As Dati.DatiSocieta In Gara.GetSocietaIscritte()
            cmbSocieta.Items.Add(Soc)
        Next
    End Sub

    Private ModificaSocieta As Dati.ElencoSocieta

    Private Sub LoadGridAtleti()
        valueChangedController = New ValueChangedMREvent(GridAtleti)
        GridAtleti.Controller.AddController(valueChangedController)

        AtletiList.Clear()

        AtletiBindingList = New DevAge.ComponentModel.BoundList(Of Dati.DatiAtleta)(AtletiList)
        AtletiBindingList.AllowDelete = False
        AtletiBindingList.AllowEdit = True
        AtletiBindingList.AllowNew = False

        ' Column names are bound to same-named properties of DatiAtleta; editing "Selezionato" is
        ' how the user ticks athletes for Modifica.
        GridAtleti.Columns.Add("Selezionato", LM.T("Sel."), GetType(Boolean)).Width = 30
        GridAtleti.Columns.Add("Pettorale", LM.T("Pett."), GetType(Integer)).Width = 50
        GridAtleti.Columns.Add("Cognome", LM.T("Cognome"), GetType(String)).Width = 80
        GridAtleti.Columns.Add("Nome", LM.T("Nome"), GetType(String)).Width = 70
        GridAtleti.Columns.Add("Nazione", LM.T("Nazione"), GridEditors.Instance.CreaEditorNazioni()).Width = 80
        Dim SocietaColumn = GridAtleti.Columns.Add("SocietaEx", LM.T("Società"), New EditorDisableDialog())
        SocietaColumn.Width = 100
        GridAtleti.Columns.Add("Categoria", LM.T("Categoria"), GridEditors.Instance.CreaEditor(Gara.Categorie.Values)).Width = 90
        GridAtleti.Columns.Add("TempoPartenzaEditor", LM.T("Partenza"), New SourceGrid.Cells.Editors.TimePicker()).Width = 90
        GridAtleti.Columns.Add("Noleggio1", LM.T("Nol.1"), GetType(Boolean)).Width = 60
        GridAtleti.Columns.Add("Noleggio2", LM.T("Nol.2"), GetType(Boolean)).Width = 60
        GridAtleti.Columns.Add("Noleggio3", LM.T("Nol.3"), GetType(Boolean)).Width = 60
        GridAtleti.Columns.Add("GPS", LM.T("GPS"), GetType(String)).Width = 50

        GridAtleti.DataSource = AtletiBindingList
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the grid while scanning, with the progress bar advancing one step per race athlete.
    ''' </summary>
    Private Sub Filtro()
        AtletiList.Clear()
        GridAtleti.Visible = False
        Bar.Visible = True
        Bar.Value = 0
        Bar.Maximum = Gara.Atleti.Values.Count
        For Each at As Dati.DatiAtleta In Gara.Atleti.Values
            If (ShowAtleta(at)) Then
                ' Matching athletes are unticked as they are listed, so a ticked athlete from an
                ' earlier search cannot be modified by mistake.
                at.Selezionato = False
                AtletiList.Add(at)
            End If
            Bar.Value += 1
        Next
        Bar.Visible = False
        GridAtleti.Visible = True
        ' Shows the "none found" label when the filter matched nobody.
        lblNessuno.Visible = AtletiList.Count <= 0
    End Sub

    ''' <summary>
    ''' Combines the enabled filters with AND; with no filter checked, every athlete passes.
    ''' </summary>
    Private Function ShowAtleta(ByVal at As Dati.DatiAtleta) As Boolean
        Dim ret As Boolean = True
        If chkCategoria.Checked Then ret = ret AndAlso CheckCategoria(at)
        If chkSocieta.Checked Then ret = ret AndAlso CheckSocieta(at)
        If chkTempo.Checked Then ret = ret AndAlso CheckTempo(at)
        Return ret
    End Function

    Private Function CheckCategoria(ByVal at As Dati.DatiAtleta) As Boolean
        ' A checked filter with nothing selected excludes every athlete rather than ignoring the
        ' filter.
        If cmbCategoria.SelectedItem Is Nothing Then Return False
        Dim cat As Dati.DatiCategoria = cmbCategoria.SelectedItem
        If cat Is Nothing Then Return False
        ' Category match is by name against the athlete's Categoria string.
        Return at.Categoria = cat.Nome
    End Function

    Private Function CheckSocieta(ByVal at As Dati.DatiAtleta) As Boolean
        If cmbSocieta.SelectedItem Is Nothing Then Return False
        Dim soc As Dati.DatiSocieta = cmbSocieta.SelectedItem
        If soc Is Nothing Then Return False
        ' A club match needs both the nation and the code to agree, so equal codes from different
        ' nations are kept apart.
        If soc.Nazione <> at.NazioneSocieta Then Return False
        Return (at.CodiceSocieta = soc.Codice)
    End Function

    ''' <summary>
    ''' Inclusive range on start time. For example, with Da 09:00:00 and A 09:30:00, the times
    ''' 09:00:00 and 09:30:00 pass but 09:30:01 fails. If A is earlier than Da, nothing passes.
    ''' </summary>
    Private Function CheckTempo(ByVal at As Dati.DatiAtleta) As Boolean
        Dim data = TempoDa.Value
        Dim daTempo = New TimeSpan(data.Hour, data.Minute, data.Second)
        If at.TempoPartenza < daTempo Then Return False
        Dim dataA = TempoA.Value
        Dim aTempo = New TimeSpan(dataA.Hour, dataA.Minute, dataA.Second)
        If at.TempoPartenza > aTempo Then Return False
        Return True
    End Function

    Private Sub cmdCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerca.Click
        ' Disabled during the scan so a second click cannot start Filtro again while it runs.
        cmdCerca.Enabled = False
        Filtro()
        cmdCerca.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True as soon as one listed athlete is ticked; otherwise it warns and returns False,
    ''' so Modifica stops.
    ''' </summary>
    Private Function CheckFiltri() As Boolean
        Dim Found As Boolean = False
        For Each at As Dati.DatiAtleta In AtletiList
            If at.Selezionato Then
                Found = True
                Exit For
            End If
        Next
        If Not Found Then
            MessageBox.Show(LM.T("Selezionare gli atleti da modificare."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    Private Sub cmbCategoria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategoria.SelectedIndexChanged
        chkCategoria.Checked = True
    End Sub

    Private Sub cmbSocieta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSocieta.SelectedIndexChanged
        chkSocieta.Checked = True
    End Sub

    Private Sub Text_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Enter runs the same search as the search button.
        If e.KeyChar = vbCr Then
            cmdCerca_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub cmdSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAll.Click
        For Each at As Dati.DatiAtleta In AtletiList
            at.Selezionato = True
        Next
        GridAtleti.Refresh()
    End Sub

    Private Sub cmdDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeselectAll.Click
        For Each at As Dati.DatiAtleta In AtletiList
            at.Selezionato = False
        Next
        GridAtleti.Refresh()
    End Sub

    ''' <summary>
    ''' Next GPS number to hand out; Modifica reloads it from udGpsDa on each call.
    ''' </summary>
    Private NumeroGPS As Integer

    ''' <summary>
    ''' Applies the requested changes to ticked athletes in AtletiList order. GPS numbers rise by
    ''' one per athlete: starting at 5 with three ticked, they get 5, 6 and 7. Rental flags are only
    ''' set to True, never cleared.
    ''' </summary>
    Private Sub Modifica(ByVal gps As Boolean, ByVal nol1 As Boolean, ByVal nol2 As Boolean, ByVal nol3 As Boolean)
        If Not CheckFiltri() Then Exit Sub
        NumeroGPS = CInt(udGpsDa.Value)
        Dim conta As Integer = 0
        For Each at As Dati.DatiAtleta In AtletiList
            If at.Selezionato Then
                If gps Then
                    at.GPS = NumeroGPS
                    NumeroGPS += 1
                End If
                If nol1 Then
                    at.Noleggio1 = True
                End If
                If nol2 Then
                    at.Noleggio2 = True
                End If
                If nol3 Then
                    at.Noleggio3 = True
                End If

                ' Counts every ticked athlete, whichever change was requested.
                conta += 1
            End If
        Next
        ' The grid is refreshed because the changes are made on the objects, not through the grid.
        GridAtleti.Refresh()
        MessageBox.Show(LM.T("Modificati {0} Atleta/i", conta), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub FrmEsportaGPS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the controller from the grid before the form goes away.
        valueChangedController.Grid = Nothing
        ' Runs on every close, whether or not anything was modified.
        frmMain.Instance.ModificaFileMD()
    End Sub

    Private Sub Tempo_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TempoDa.ValueChanged
        chkTempo.Checked = True
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

    End Sub

    Private Sub cmdAssegna_Click(sender As Object, e As EventArgs) Handles cmdAssegna.Click
        Modifica(True, False, False, False)
    End Sub

    Private Sub cmdNol1_Click(sender As Object, e As EventArgs) Handles cmdNol1.Click
        Modifica(False, True, False, False)
    End Sub

    Private Sub cmdNol2_Click(sender As Object, e As EventArgs) Handles cmdNol2.Click
        Modifica(False, False, True, False)
    End Sub

    Private Sub cmdNol3_Click(sender As Object, e As EventArgs) Handles cmdNol3.Click
        Modifica(False, False, False, True)
    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        Dim ofd As New SaveFileDialog()
        ofd.Filter = LM.T("File Loggator CSV (*.csv)|*.csv")
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim pArray As New List(Of Dati.DatiAtleta)
        ' Takes every race athlete with a non-empty GPS, not only the filtered list, then orders
        ' them with ComparaGPS.
        For Each at As Dati.DatiAtleta In Gara.Atleti.Values
            If Not String.IsNullOrEmpty(at.GPS) Then
                pArray.Add(at)
            End If
        Next
        pArray.Sort(New ComparaGPS())
        Try
            ' The False argument overwrites any existing file. Each line is full name; surname;
            ' date and time; GPS; club.
            Using SW As New IO.StreamWriter(ofd.FileName, False)
                For Each at As Dati.DatiAtleta In pArray
                    SW.Write(at.NomeCompleto)
                    SW.Write(";")
                    SW.Write(at.Cognome)
                    SW.Write(";")
                    ' The actual start is the race's base time plus the athlete's offset: 10:00:00
                    ' plus 00:12:30 gives 10:12:30. TimeSpan.Hours is only the hours component, so
                    ' a sum past 24 hours prints the remainder while the date stays DataGara.
                    Dim ora = Gara.TempoPartenzaSportIdent + at.TempoPartenza
                    SW.Write($"{Gara.DataGara:yyyy-MM-dd} {ora.Hours:00}:{ora.Minutes:00}:{ora.Seconds:00}")
                    SW.Write(";")
                    SW.Write(at.GPS)
                    SW.Write(";")
                    SW.WriteLine(at.Societa)
                Next
            End Using
            ' The saved file is opened only when the engine option asks for it.
            If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then
                OpenLink(ofd.FileName)
            End If
        Catch ex As Exception
            ' Any failure while writing or opening the file is reported here instead of ending the
            ' handler with an exception.
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore salvataggio file."), ex,
                                       MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Class
