' Builds pursuit-style starting grids for the open race. Start times come from the results of a
' source race, chosen as one of three options: a race file picked from disk, a closed race of the
' same project, or the project's combined multi-race standings. For each category, source athletes
' are matched to entrants of the open race by card or by name. Classified athletes start at a base
' time plus their gap to the leader. Athletes cut by a limit, not classified or missing from the
' source then start either together at a mass-start time or one by one at a fixed spacing. Every
' grid is written into the race returned by `Gara`, so the code that opens another race puts the
' previous one back before computing.
Imports Evnovo
Imports Evnovo.Windows
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class FrmGrigliaCaccia

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property GaraMain() As DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property
    ''' <summary>
    ''' Sets up the form from the open race: which source options are enabled, the category list and
    ''' the default start times.
    ''' </summary>
    Private Sub FrmGrigliaCaccia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        If Gara.Pursuit Then
            chkPuirsuit.Visible = True
        End If
        '-----------------------------
        ' Caricamento numero gara
        '-----------------------------
        If MyEngine.Instance.Progetto.GaraMain Is Nothing Then
            optMD.Enabled = False
            optMDGenerale.Enabled = False
            udGara.Enabled = False
        Else
            ' The position of the open race in the project's list sets both the selector's value
            ' and its maximum. The user can therefore pick this race or an earlier one, but never
            ' a later one. A result of zero or less disables the project-based sources.
            Dim num As Integer = MyEngine.Instance.Progetto.GetIdGaraList(Gara)
            If num > 0 Then
                udGara.Value = num
                udGara.Maximum = num
            Else
                udGara.Value = 1
                udGara.Maximum = 1
                optMD.Enabled = False
                optMDGenerale.Enabled = False
                udGara.Enabled = False
            End If
        End If


        '-----------------------------
        ' Caricamento categorie
        '-----------------------------
        For Each c As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(c)
        Next
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0

        '-----------------------------
        ' Caricamento tempi
        '-----------------------------    
        TempoPartenza.Value = New DateTime(2000, 1, 1, 0, 0, 0)
        TempoLancio.Value = New DateTime(2000, 1, 1, 0, 15, 0)

    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Call Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, CStr(1138))
    End Sub

    ''' <summary>
    ''' Dispatches on the selected source. If no option is checked, nothing happens.
    ''' </summary>
    Private Sub cmdCrea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCrea.Click
        If optGara.Checked Then
            GrigliaGaraSingola()
        ElseIf optMD.Checked Then
            GrigliaGaraSingolaMD()

        ElseIf optMDGenerale.Checked Then
            GrigliaGaraMD()
        End If
    End Sub

    ''' <summary>
    ''' Loads a race from a file and builds grids from it. The Create button is disabled while the
    ''' work runs.
    ''' </summary>
    Private Sub GrigliaGaraSingola()
        Dim fd As New OpenFileDialog With {
                .Filter = LM.T("Gara Obterex (*.og4)|*.og4")
            }

        If fd.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            Return
        End If

        cmdCrea.Enabled = False

        Dim garaCaricata As DatiGara = CaricaGara(fd.FileName)

        If garaCaricata IsNot Nothing Then
            If CalcolaGriglia(garaCaricata) Then
                ' In single-category mode the form stays open, so the next category can be
                ' gridded.
                If optCategorieTutte.Checked Then
                    Me.Close()
                End If
            End If
        End If

        cmdCrea.Enabled = True
    End Sub

    ''' <summary>
    ''' The selector is 1-based, so value 1 maps to the first header in `Gare`.
    ''' </summary>
    Private Sub GrigliaGaraSingolaMD()
        Dim num As Integer = udGara.Value

        Dim dgh As DatiGaraHeader = MyEngine.Instance.Progetto.Gare(num - 1)
        If dgh.StatoGara < TypeStatoGara.GaraChiusa Then
            MessageBox.Show(LM.T("Classifiche non presenti nella gara selezionata."), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Opening the source race changes the race the engine holds. The opened race is read back,
        ' and the previous race is assigned back to the project so the grid is written into it.
        Dim oldgara As DatiGara = Gara

        MyEngine.Instance.Progetto.ApriGara(dgh)
        Dim newgara As DatiGara = MyEngine.Instance.Gara
        MyEngine.Instance.Progetto.Gara = oldgara

        cmdCrea.Enabled = False

        If CalcolaGriglia(newgara) Then
            If optCategorieTutte.Checked Then
                Me.Close()
            End If
        End If

        cmdCrea.Enabled = True
    End Sub

    ''' <summary>
    ''' Uses the combined multi-race standings as the source.
    ''' </summary>
    Private Sub GrigliaGaraMD()
        Dim oldgara As DatiGara = Gara

        ' `DoEvents` lets the wait window paint before the score calculation blocks the UI thread.
        FrmWait.Show()
        Application.DoEvents()

        MyEngine.Instance.Progetto.CalcolaPunteggiMD()
        ' Puts the previous race back as the project's race after the score calculation.
        MyEngine.Instance.Progetto.Gara = oldgara

        cmdCrea.Enabled = False

        If CalcolaGrigliaMD() Then
            If optCategorieTutte.Checked Then
                Me.Close()
            End If
        End If

        FrmWait.Close()
        cmdCrea.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens the file into a new project object, separate from the engine's project. On any
    ''' exception it shows the error and returns Nothing, and the caller then does nothing.
    ''' </summary>
    Private Function CaricaGara( _
            ByVal file As String _
        ) As DatiGara

        Try
            Dim p As New DatiProgetto
            p.Apri(file)
            Return p.Gara

        Catch ex As Exception
            MsgBoxEx.ShowException(LM.T("Errore apertura gara."), ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Refuses a source race that is not yet closed, because it has no standings. Otherwise it
    ''' grids either the selected category or every category of the open race. It raises the race
    ''' status to Griglie but never lowers a later status, then marks the file modified and saves a
    ''' backup.
    ''' </summary>
    Private Function CalcolaGriglia(
            garaOrigine As DatiGara
    ) As Boolean
        If garaOrigine.StatoGara < TypeStatoGara.GaraChiusa Then
            MessageBox.Show(LM.T("Classifiche non presenti nella gara selezionata."), "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If optCategoria.Checked Then
            CalcolaGriglia(garaOrigine, cmbCategoria.SelectedItem)
        Else
            For Each c As DatiCategoria In Gara.Categorie.Values
                CalcolaGriglia(garaOrigine, c)
            Next
        End If

        If Gara.StatoGara < TypeStatoGara.Griglie Then
            Gara.StatoGara = TypeStatoGara.Griglie
        End If
        Call frmMain.Instance.ModificaFile()
        Call frmMain.Instance.SalvaBackupStato(TypeStatoGara.Griglie)
        MessageBox.Show(LM.T("Griglie create."), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function


    ''' <summary>
    ''' Same flow as `CalcolaGriglia`, but with no status check, because the source is the combined
    ''' standings.
    ''' </summary>
    Private Function CalcolaGrigliaMD() As Boolean

        If optCategoria.Checked Then
            CalcolaGrigliaMD(cmbCategoria.SelectedItem)
        Else
            For Each c As DatiCategoria In Gara.Categorie.Values
                CalcolaGrigliaMD(c)

            Next
        End If

        If Gara.StatoGara < TypeStatoGara.Griglie Then
            Gara.StatoGara = TypeStatoGara.Griglie
        End If
        Call frmMain.Instance.ModificaFile()
        Call frmMain.Instance.SalvaBackupStato(TypeStatoGara.Griglie)
        MessageBox.Show(LM.T("Griglie create."), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return True
    End Function


    ''' <summary>
    ''' Splits the source standings of one category into classified and missing athletes of the open
    ''' race. For each it records the gap to the first entry of the standings. Example: leader 25:10
    ''' and athlete 26:40 give a gap of 1:30.
    ''' </summary>
    Private Sub CalcolaGriglia(
            garaOrigine As DatiGara,
            categoria As DatiCategoria
    )
        Dim classificati As New List(Of DatiAtleta)
        Dim mancanti As New List(Of DatiAtleta)
        Dim altri As New List(Of DatiAtleta)

        Dim tprimo As New TimeSpan(0, 0, 0)
        Dim primo As Boolean = True

        For Each a As DatiAtleta In garaOrigine.GetPosizioni(categoria, False)

            ' The reference time is the first entry's time, whether or not that athlete is matched
            ' or classified.
            If primo Then
                tprimo = a.TempoTotale

                primo = False
            End If

            Dim b As DatiAtleta = GetAtleta(a, categoria)
            ' Source athletes with no counterpart in the open race are skipped. Open-race athletes
            ' never matched are added to the missing list later, in `AssegnaTempi`.
            If b Is Nothing Then
                Continue For

            Else
                b.TempoDiffPrimo = a.TempoTotale - tprimo

                b.TempoQualificazione = a.TempoTotale

                ' A status other than CLA puts the athlete with the missing ones, and their
                ' qualification time becomes a fixed 10 hours instead of their own.
                If a.Situazione <> TypeSituazione.CLA Then
                    mancanti.Add(b)
                    b.TempoQualificazione = New TimeSpan(10, 0, 0)
                Else
                    classificati.Add(b)
                End If
            End If

        Next


        Call AssegnaTempi(categoria, classificati, mancanti, altri)
    End Sub

    Private Sub CalcolaGrigliaMD(
           categoria As DatiCategoria)
        Dim classificati As New List(Of DatiAtleta)
        Dim mancanti As New List(Of DatiAtleta)
        Dim altri As New List(Of DatiAtleta)

        Dim tprimo As New TimeSpan(0, 0, 0)
        Dim primo As Boolean = True

        ' Counts closed races flagged for the multi-race standings. An athlete counts as
        ' classified only if classified in all of them. Example: with 3 such races, an athlete
        ' classified in 2 goes to the missing list.
        Dim garemd As Integer = 0

        Dim dghs As New List(Of DatiGaraHeader)

        For Each gh As DatiGaraHeader In MyEngine.Instance.Progetto.Gare
            If gh.StatoGara >= TypeStatoGara.GaraChiusa Then
                If gh.ClassificaMD Then
                    dghs.Add(gh)
                    garemd += 1
                End If
                    
            End If
        Next

        For Each a As DatiAtleta In GaraMain.GetPosizioniMD(categoria, False)

            If primo Then
                tprimo = a.TempoTotale

                primo = False
            End If

            Dim b As DatiAtleta = GetAtleta(a, categoria)
            If b Is Nothing Then
                Continue For

            Else
                b.TempoDiffPrimo = a.TempoTotale - tprimo

                b.TempoQualificazione = a.TempoTotale

                If a.GareClassificato < garemd Then
                    mancanti.Add(b)
                    b.TempoQualificazione = New TimeSpan(10, 0, 0)
                Else
                    classificati.Add(b)
                End If
            End If

        Next


        Call AssegnaTempi(categoria, classificati, mancanti, altri)
    End Sub

    ''' <summary>
    ''' Assigns start times in three groups: classified athletes within the limit, then classified
    ''' athletes beyond the limit, then missing ones.
    ''' </summary>
    Private Sub AssegnaTempi(
       categoria As DatiCategoria,
       classificati As List(Of DatiAtleta),
       mancanti As List(Of DatiAtleta),
       altri As List(Of DatiAtleta))
        ' Any athlete of the category found in neither list was absent from the source and is
        ' added to the missing list.
        For Each a As DatiAtleta In Gara.GetAtletiCategoria(categoria)
            If classificati.Contains(a) Then
            Else
                If mancanti.Contains(a) Then
                    Continue For

                Else
                    mancanti.Add(a)
                End If
            End If

        Next

        Dim numero As Integer = 0
        Dim t As New TimeSpan(0, 0, 0)
        Dim p As New TimeSpan(TempoPartenza.Value.Hour, TempoPartenza.Value.Minute, TempoPartenza.Value.Second)

        For Each a As DatiAtleta In classificati
            ' `numero` counts matched classified athletes, not positions in the source. With a
            ' limit of 2, the third matched athlete goes to `altri`.
            numero += 1
            If optFinoPosizione.Checked Then
                If numero > udPosizione.Value Then
                    altri.Add(a)
                    Continue For
                End If
            ElseIf optFinoMinuto.Checked Then
                If a.TempoDiffPrimo.TotalMinutes > udLimiteMinuti.Value Then
                    altri.Add(a)
                    Continue For
                End If
            End If

            ' Start = base + gap. With base 00:00:00 and gap 1:30, the start is 00:01:30. `t`
            ' keeps the last start assigned in this loop.
            a.TempoPartenza = p + a.TempoDiffPrimo
            a.Situazione = TypeSituazione.PAR

            t = a.TempoPartenza
        Next

        ' Rounds the last start up to the next whole minute, for example 00:03:47 to 00:04:00. If
        ' nobody was placed, `t` stays zero.
        Do While t.Seconds <> 0
            t = t.Add(New TimeSpan(TimeSpan.TicksPerSecond))
        Loop

        ' Athletes cut by the limit come first, in standings order, followed by the missing ones.
        altri.AddRange(mancanti)
        p = New TimeSpan(TempoLancio.Value.Hour, TempoLancio.Value.Minute, TempoLancio.Value.Second)

        For Each a As DatiAtleta In altri
            If optLancio.Checked Then
                a.TempoPartenza = p
            Else

                ' Each athlete starts `udDistacco` seconds after the previous one, counting from
                ' the rounded time. With 00:04:00 and 30 s, starts are 00:04:30, 00:05:00, and so
                ' on. No athlete starts exactly at the rounded time.
                t = t.Add(New TimeSpan(udDistacco.Value * TimeSpan.TicksPerSecond))
                a.TempoPartenza = t
            End If
            a.Situazione = TypeSituazione.PAR
        Next
    End Sub

    ''' <summary>
    ''' Returns the first entrant of the category in the open race that matches the given athlete,
    ''' or Nothing. For each entrant that has a card, the card is compared first, ignoring case. If
    ''' the card does not match, surname and first name are compared, also ignoring case.
    ''' </summary>
    Private Function GetAtleta(
            atleta As DatiAtleta,
            categoria As DatiCategoria
    ) As DatiAtleta
        For Each a As DatiAtleta In Gara.GetAtletiCategoria(categoria)
            If Not String.IsNullOrEmpty(a.Tessera) Then
                If a.Tessera.ToLowerInvariant = atleta.Tessera.ToLowerInvariant Then
                    Return a
                End If
            End If


            If a.Cognome.ToLowerInvariant = atleta.Cognome.ToLowerInvariant Then
                If a.Nome.ToLowerInvariant = atleta.Nome.ToLowerInvariant Then
                    Return a
                End If
            End If
        Next

        Return Nothing
    End Function

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub
End Class
