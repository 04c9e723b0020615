' Puts the form's print commands, recent-file and web-server lists, registration helpers and main
' toolbar together in one part of the main window. Each print command gets a file path from
' Exp.GetFreeFile("Stampa", "pdf"), gives it to a PDF exporter singleton, and then shows the
' result through OpenLink. AggiornaFilesRecenti rewrites the four-slot Opzioni.FileRecenti array
' and then calls UpdateMenuFileRecenti, which copies each slot into two parallel sets of menu
' items. Opening, refreshing and marking the project as modified all go through shared engine
' state in MyEngine.Instance: Progetto, ModoWebServer, ProgettoModificato and Opzioni. Toolbar
' buttons do not act on their own; each one calls the matching menu handler, passing that menu
' item as sender.
Imports System.IO
Imports Evnovo
Imports Evnovo.Nations
Imports Evnovo.Windows
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exceptions
Imports Obterex.Engine.Managers
Imports Obterex.LiveCenter
Imports Obterex.Net
Imports Obterex.Prints

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Funziona varie per la stampa "

    ''' <summary>
    ''' Stampa elenco percorsi
    ''' </summary>
    Public Sub StampaPercorsi(soloPercorsi As Boolean)

        ' Any error while building the path, exporting or opening jumps to L0, which shows error
        ' 45 and resets the cursor.
        On Error GoTo L0

        ' The same path is first written by the exporter and then opened, so both calls must
        ' receive this one value.
        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        Prints.STD.StdPdf.Instance.StampaPunti(files, soloPercorsi)

        OpenLink(files)
        ' Without this exit a successful print would run on into the error handler below and show
        ' a false error.
        Exit Sub

L0:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        ' The cursor is reset to default only on the failure path; a successful print leaves it as
        ' it was.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stampa statistiche percorsi
    ''' </summary>
    Public Sub StampaStatistichePercorsi()

        On Error GoTo L0

        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        ExpPDF.Instance.StampaStatistichePercorsi(files)

        OpenLink(files)
        Exit Sub

L0:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passes the four column flags and the include filter of TypeSituazione values straight to the
    ''' exporter, with the same error handling as the other print commands.
    ''' </summary>
    Public Sub StampaCronologico(pettorale As Boolean, nome As Boolean, societa As Boolean, stato As Boolean, include() As TypeSituazione)

        On Error GoTo L0

        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        ExpPDF.Instance.StampaCronologico(files, pettorale, nome, societa, stato, include)

        OpenLink(files)
        Exit Sub

L0:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Stampa etichette
    ''' </summary>
    Public Function StampaEtichette(tipo As TipoEtichetta, modalita As TipoModalitaEtichetta, foglio As FoglioEtichette, Optional societa As DatiSocieta = Nothing, Optional IntPettoraleMin As Object = Nothing, Optional IntPettoraleMax As Short = 0, Optional stampaPercorso As Boolean = False, Optional categoria As DatiCategoria = Nothing, Optional stampaQR As Boolean = False, Optional stampaCartellinoFormato4 As Boolean = False, Optional stampaCodiceLanterne As Boolean = False) As Boolean

        ' There is no error handler here, so any exporter exception goes up to the caller.
        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        ' The format-4 card branch uses ExpPDF2 and ignores tipo, foglio and stampaPercorso; the
        ' other branch ignores stampaCodiceLanterne.
        If (stampaCartellinoFormato4) Then
            ExpPDF2.Instance.ExpPDFCartellinoFormato4(files, stampaQR, stampaCodiceLanterne, modalita,
                                                      societa, IntPettoraleMin, IntPettoraleMax, categoria)
        Else
            ExpPDF.Instance.StampaEtichette(files, tipo, modalita, societa, IntPettoraleMin, IntPettoraleMax, foglio,
                stampaPercorso, categoria, stampaQR)
        End If

        OpenLink(files)

    End Function

    ''' <summary>
    ''' Stampa petttorale MTBO
    ''' </summary>
    Public Sub StampaNumeroMTBO(modalita As TipoModalitaEtichetta, opzioni As StampaPettorale, a5 As Boolean, Optional societa As DatiSocieta = Nothing, Optional IntPettoraleMin As Object = Nothing, Optional IntPettoraleMax As Short = 0, Optional ordinaPerPettorale As Boolean = True, Optional categoria As DatiCategoria = Nothing)

        ' Like StampaEtichette, this has no error handler, so exporter failures reach the caller.
        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        ExpPDF.Instance.StampaNumeroMTBO(files, modalita, opzioni, societa, IntPettoraleMin, IntPettoraleMax, a5, ordinaPerPettorale, categoria)

        OpenLink(files)

    End Sub

    ''' <summary>
    ''' Stampa elenco atleti in una gara
    ''' </summary>
    Public Sub StampaElencoSocietaPDF(Optional stampaIncassato As Boolean = False)

        On Error GoTo L0

        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        Prints.STD.StdPdf.Instance.StampaElencoSocieta(files, stampaIncassato)

        OpenLink(files)
        Exit Sub

L0:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
    End Sub

    ''' <summary>
    ''' Takes the one-category-per-page choice from the global options, not from a parameter.
    ''' </summary>
    Public Sub StampaGrigliaCategorieSenzaVacanti()

        On Error GoTo L0

        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        ExpPDF.Instance.EsportaGrigliaCategorie(files, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)

        OpenLink(files)
        Exit Sub

L0:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Stampa griglia solo delle vacanti
    ''' </summary>
    Public Sub StampaGrigliaCategorieSoloVacanti(Optional ByRef tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional unaCategoriaPerPagina As Boolean = False, Optional x3 As Boolean = False)

        ' All four arguments go straight to StampaVacanti.
        On Error GoTo L0
        Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

        ExpPDF.Instance.StampaVacanti(files, tutte, categoria, unaCategoriaPerPagina, x3)

        OpenLink(files)
        Exit Sub

L0:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Asks for a start number until the user enters one from 1 to 10 or cancels. Cancel or an
    ''' empty box returns 0. Text that converts to the fallback 0 fails the range check and prompts
    ''' again. Example: "11" gives a warning and a new prompt; "3" returns 3.
    ''' </summary>
    Private Function AskPartenza() As Integer

        Dim part As Integer = 0

        Do

            Dim text = InputBox(LM.T("Inserire il numero della partenza da stampare (1-10)."),
                                LM.T("Griglia Per Partenza"), "1")

            If String.IsNullOrEmpty(text) Then Return 0

            part = Evnovo.Utils.Instance.ConvertTo(text, 0)

            ' Because valid numbers are 1 to 10, a result of 0 can only mean the user cancelled.
            If part <= 0 Or part > 10 Then
                MessageBox.Show(LM.T("Inserire un numero valido (1-10)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Exit Do
            End If
        Loop

        Return part

    End Function

    Public Sub StampaGrigliaPerPartenza()

        Try
            Dim part = AskPartenza()

            ' Stops without creating a file when the prompt was cancelled.
            If (part <= 0) Then Exit Sub

            Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

            ' Passes the missing-minutes option and the chosen start number to the grid exporter.
            ExpPDF.Instance.EsportaGrigliaPDF2(files, MyEngine.Instance.Opzioni.StampaMinutiMancanti, False, part)

            OpenLink(files)

        Catch ex As Exception
            ' Any exception from the prompt, export or open is reported here with its details.
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore esportazione file pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Stampa la classifica solo per una categoria
    ''' </summary>
    Public Sub StampaClassificaPerPartenza()

        Try

            Dim part As Integer = 0

            ' Same prompt loop as AskPartenza, but cancel leaves the whole method before any
            ' category flags are touched.
            While True

                Dim text = InputBox(LM.T("Inserire il numero del gruppo (numero partenza) da stampare (1-10)."),
                                    LM.T("Classifica per gruppo"), "1")

                If String.IsNullOrEmpty(text) Then Exit Sub

                part = Evnovo.Utils.Instance.ConvertTo(text, 0)

                If (part <= 0 Or part > 10) Then
                    MessageBox.Show(LM.T("Inserire un numero valido (1-10)"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Exit While
                End If

            End While

            ' Saves each category's real Modificata flag so it can be restored after the temporary
            ' marking below.
            Dim originalModif As New Dictionary(Of DatiCategoria, Boolean)

            For Each cat In Gara.Categorie.Values
                originalModif(cat) = cat.Modificata
                ' Sets Modificata to True exactly for the categories whose Partenza equals the
                ' chosen group, and to False for all others, so the export that follows sees only
                ' this marking.
                cat.Modificata = (cat.Partenza = part)
            Next

            Dim files As String = Exp.GetFreeFile("Stampa", "pdf")

            ' The Finally block puts the saved flags back even if the export throws, so the real
            ' modified state of every category survives.
            Try
                ExpPDF.Instance.ExpPDFClassifica(files, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
            Finally
                'Ripristziono il flag Modificata
                For Each cat In Gara.Categorie.Values
                    cat.Modificata = originalModif(cat)
                Next
            End Try

            ' The file is opened only after the flags are restored; if the export failed, control
            ' has already moved to the outer Catch.
            OpenLink(files)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore esportazione file pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns False when the race has no scoring. Otherwise it returns True when the race is
    ''' closed, or when the StampaPunteggiGaraChiusa option is off. Example: an open race with that
    ''' option on returns False.
    ''' </summary>
    Public Function MostraPunti() As Boolean
        Dim r As Boolean
        If Gara.TipoPunteggio = PunteggiType.Nessuno Then Return False
        If Gara.StatoGara = TypeStatoGara.GaraChiusa Or Not MyEngine.Instance.Opzioni.StampaPunteggiGaraChiusa Then
            r = True
        End If
        Return r
    End Function

    ''' <summary>
    ''' Aggiorna l'elenco dei files recenti.
    ''' </summary>
    ''' <param name="file">Il nome del nuovo file da aggiungere in testa alla lista dei files recenti.</param>
    Private Sub AggiornaFilesRecenti(ByRef file As String)
        ' Builds a list with the new file first, followed by the old entries that differ from it
        ' (compared without case). Only the first four go back into the array. Example: [A,B,C,D]
        ' after opening C becomes [C,A,B,D]; after opening E it becomes [E,A,B,C], so D drops out.
        Dim recenti As New List(Of String)
        Dim j As Short

        'Crea una lista contenente il nuovo file in testa ed i files recenti della lista precedente
        'esclusione fatta o di un file doppio o dell'ultimo (se la lista e' piena).
        recenti.Add(file)
        ' Assumes FileRecenti has at least four slots; a duplicate of the new file is skipped, so
        ' it is never listed twice.
        For j = 0 To 3
            If StrComp(file, MyEngine.Instance.Opzioni.FileRecenti(j), CompareMethod.Text) <> 0 Then
                recenti.Add(MyEngine.Instance.Opzioni.FileRecenti(j))
            End If
        Next j

        'Copia i files recenti dalla lista ordinata all'array ove sono memorizzati
        For j = 0 To 3
            ' When fewer than four entries remain, the leftover slots are set to empty strings so
            ' they show as empty menu items.
            If j < recenti.Count Then
                MyEngine.Instance.Opzioni.FileRecenti(j) = recenti(j)
            Else
                MyEngine.Instance.Opzioni.FileRecenti(j) = ""
            End If
        Next j

        'Ridisegna gli elementi del menu file (solo una parte verra' visualizzata
        'in funzione dei files effettivamente presenti, gli altri file verranno
        'invisibilizzati).
        UpdateMenuFileRecenti()
    End Sub

    ''' <summary>
    ''' Imposta il nome dei files recenti nel menu File.
    ''' </summary>
    Private Sub UpdateMenuFileRecenti()
        ' Each of the four slots is shown only if FileEsiste accepts its path; otherwise the item
        ' reads "(vuoto)" and is disabled. The recenti array must have at least four elements.
        Dim recenti() As String = MyEngine.Instance.Opzioni.FileRecenti

        If FileEsiste(recenti(0)) Then
            ' Only the bare file name without its extension is shown; the full path stays in the
            ' options array.
            MnuFileFilesRecenti1.Text = Path.GetFileNameWithoutExtension(recenti(0))
            MnuFileFilesRecenti1.Enabled = True
        Else
            MnuFileFilesRecenti1.Text = LM.T("(vuoto)")
            MnuFileFilesRecenti1.Enabled = False
        End If

        ' The second menu set copies both text and enabled state from the first, so the two always
        ' show the same slots.
        MnuMDFileRecente1.Text = MnuFileFilesRecenti1.Text
        MnuMDFileRecente1.Enabled = MnuFileFilesRecenti1.Enabled

        If FileEsiste(recenti(1)) Then
            MnuFileFilesRecenti2.Text = Path.GetFileNameWithoutExtension(recenti(1))
            MnuFileFilesRecenti2.Enabled = True
        Else
            MnuFileFilesRecenti2.Text = LM.T("(vuoto)")
            MnuFileFilesRecenti2.Enabled = False
        End If

        MnuMDFileRecente2.Text = MnuFileFilesRecenti2.Text
        MnuMDFileRecente2.Enabled = MnuFileFilesRecenti2.Enabled

        If FileEsiste(recenti(2)) Then
            MnuFileFilesRecenti3.Text = Path.GetFileNameWithoutExtension(recenti(2))
            MnuFileFilesRecenti3.Enabled = True
        Else
            MnuFileFilesRecenti3.Text = LM.T("(vuoto)")
            MnuFileFilesRecenti3.Enabled = False
        End If

        MnuMDFileRecente3.Text = MnuFileFilesRecenti3.Text
        MnuMDFileRecente3.Enabled = MnuFileFilesRecenti3.Enabled

        If FileEsiste(recenti(3)) Then
            MnuFileFilesRecenti4.Text = Path.GetFileNameWithoutExtension(recenti(3))
            MnuFileFilesRecenti4.Enabled = True
        Else
            MnuFileFilesRecenti4.Text = LM.T("(vuoto)")
            MnuFileFilesRecenti4.Enabled = False
        End If

        MnuMDFileRecente4.Text = MnuFileFilesRecenti4.Text
        MnuMDFileRecente4.Enabled = MnuFileFilesRecenti4.Enabled
    End Sub

    ''' <summary>
    ''' Apre un file tra quelli qui elencati sui files recenti.
    ''' </summary>
    ''' <param name="Index">L'indice (da 0 a 3) del file recente da aprire.</param>
    Private Sub ApriFileRecente(Index As Short)

        'Controlla se il progetto attuale e' stato modificato e chiede se salvarlo
        If Not CheckSave() Then Exit Sub

        'Controlla se il file esiste ancora
        If Not System.IO.File.Exists(MyEngine.Instance.Opzioni.FileRecenti(Index)) Then
            ' A missing file is reported but stays in the list; only a successful path through
            ' ApriFileWaitForm reorders it.
            MsgBox(LM.T("il file '{0}' non esiste.", MyEngine.Instance.Opzioni.FileRecenti(Index)), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Apre il file
        Dim file As String = MyEngine.Instance.Opzioni.FileRecenti(Index)
        ' ApriFileWaitForm handles its own errors and returns nothing, so the recent list is
        ' updated even when opening fails.
        ApriFileWaitForm(file)

        'Aggiorna la lista dei files recenti
        AggiornaFilesRecenti(file)
    End Sub

    ''' <summary>
    ''' An exact, case-sensitive match leaves the list unchanged and the existing entry where it is.
    ''' A new server goes to the front, and the list is cut to five entries.
    ''' </summary>
    Private Sub AggiornaWebServerRecenti(ByRef server As String)
        For Each item As String In MyEngine.Instance.Opzioni.ElencoServer
            If server = item Then Exit Sub
        Next
        MyEngine.Instance.Opzioni.ElencoServer.Insert(0, server)
        ' Example: with five servers, inserting a sixth makes six, and the last one is removed.
        While (MyEngine.Instance.Opzioni.ElencoServer.Count > 5)
            MyEngine.Instance.Opzioni.ElencoServer.RemoveAt(MyEngine.Instance.Opzioni.ElencoServer.Count - 1)
        End While
    End Sub

    ''' <summary>
    ''' Apre un file
    ''' </summary>
    ''' <param name="file">Nome del file da aprire</param>
    Public Sub ApriFileWaitForm(file As String)
        ' Refresh paints the wait form at once, before the load blocks the UI thread.
        FrmWait.Show()
        FrmWait.Refresh()

        Try
            Apri(file, Nothing)
            ' ModoWebServer is cleared only after a successful open, so RefreshFile will later
            ' reload from disk and not from a server.
            MyEngine.Instance.ModoWebServer = False
        Catch ex As VersionException
            ResetWaitForm()
            MessageBox.Show(ex.Message, LM.T("Versione"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Catch ex As Exception
            ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore apertura file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The success path closes the wait form too, so it never stays on screen.
        ResetWaitForm()
    End Sub

    ''' <summary>
    ''' Closes the wait form only when it is visible, so calling this twice is harmless.
    ''' </summary>
    Public Sub ResetWaitForm()
        If FrmWait.Visible Then
            FrmWait.Close()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Routine richiamata quando viene modificato il progetto.
    ''' </summary>
    Public Sub ModificaFile()
        ' With auto-save on, the project is saved at once. Otherwise the modified flag is set,
        ' toolbar item 2 is enabled, and status bar item 4 shows "#".
        If MyEngine.Instance.Opzioni.SalvataggioAutomatico Then
            'Salvataggio automatico, salva il file subito.
            SalvaFile()
        Else
            'Attiva il pulsante di salvataggio
            MyEngine.Instance.ProgettoModificato = True
            tbToolBar.Items(2).Enabled = True
            sbStatusBar.Items(4).Text = "#"
        End If

        'Aggiorna la data di modido del file per le pagine internet, in modo
        'da permettere ai browser se usati di ricaricare automaticamente la pagina.
        ORHttpServer.UpdateDate()

        ' The dialog is refreshed only if it has been created, so this runs without error while it
        ' is Nothing.
        If DlgMancanti IsNot Nothing Then
            DlgMancanti.RefreshStat()
        End If
    End Sub

    ''' <summary>
    ''' Marks the main race for saving first, then runs the normal modification steps.
    ''' </summary>
    Public Sub ModificaFileMD()
        If (MyEngine.Instance.Progetto IsNot Nothing) Then
            MyEngine.Instance.Progetto.SalvaGaraMain = True
        End If
        ModificaFile()
    End Sub

    ''' <summary>
    ''' Compares the card number after trimming and converting to upper case, and returns the first
    ''' match through atleta. Empty or Nothing returns False and leaves atleta unchanged. Example: "
    ''' ab12 " matches an athlete with "AB12".
    ''' </summary>
    Public Function GiaIscritto(StrTessera As String, Optional ByRef atleta As DatiAtleta = Nothing) As Boolean
        'Controlla se il concorrente e' gia' iscritto alla gara
        Dim r As Boolean

        If String.IsNullOrEmpty(StrTessera) Then Return False

        StrTessera = StrConv(Trim(StrTessera), VbStrConv.Uppercase)

        For Each concorrente In Gara.Atleti.Values
            If StrConv(Trim(concorrente.Tessera), VbStrConv.Uppercase) = StrTessera Then
                atleta = concorrente
                r = True
                Exit For
            End If
        Next

        Return r
    End Function

    ''' <summary>
    ''' A Nothing or empty name is treated as "". Both first and last name must match after
    ''' trimming, ignoring case with the invariant culture, so two empty inputs match an athlete
    ''' whose names are both empty.
    ''' </summary>
    Public Function GiaIscrittoNome(cognome As String, nome As String, Optional ByRef atleta As DatiAtleta = Nothing) As Boolean
        'Controlla se il concorrente e' gia' iscritto alla gara

        If String.IsNullOrEmpty(nome) Then nome = ""
        If String.IsNullOrEmpty(cognome) Then cognome = ""
        nome = nome.Trim()
        cognome = cognome.Trim()

        For Each concorrente In Gara.Atleti.Values
            If nome.Equals(Trim(concorrente.Nome), StringComparison.InvariantCultureIgnoreCase) AndAlso cognome.Equals(Trim(concorrente.Cognome), StringComparison.InvariantCultureIgnoreCase) Then
                atleta = concorrente
                Return True
            End If
        Next

        Return False
    End Function

    Public Function NuovaIscrizione(StrTessera As String, StrNome As String, strCognome As String, IntCodice As Integer, strSocieta As String, strNazioneSocieta As String, strCalleRo As String, blnNoleggio As Boolean, strNazione As String, strCategoria As String, StrPercorso As String, gare As List(Of Integer)) As Boolean
        ' Calls the full overload with caricadata True, so the 1900-01-01 date passed here is
        ' never used.
        Return NuovaIscrizione(StrTessera, StrNome, strCognome, IntCodice, strSocieta, strNazioneSocieta, strCalleRo, blnNoleggio, strNazione, strCategoria, StrPercorso, True, New DateTime(1900, 1, 1), gare)
    End Function

    ''' <summary>
    ''' Returns False only when the athlete limit is reached; otherwise it builds a DatiAtleta,
    ''' fills in missing data from the athlete lookup list, and adds it to the race.
    ''' </summary>
    Public Function NuovaIscrizione(StrTessera As String, StrNome As String, strCognome As String, IntCodice As Integer, strSocieta As String, strNazioneSocieta As String, strCalleRo As String, blnNoleggio As Boolean, strNazione As String, strCategoria As String, StrPercorso As String, caricadata As Boolean, data As DateTime, gare As List(Of Integer)) As Boolean
        Dim R As Boolean

        R = True

        'Controllo il numero massimo di concorrenti gestibili
        If Gara.Atleti.Count >= MaxAtleti Then
            ' At or above MaxAtleti nothing is added, and the user sees a warning.
            R = False
            MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
        Else
            'Inserisci i dati del concorrente nel file progetto
            Dim elAt = Elenchi.Instance.GetAtleta(StrTessera, strNazioneSocieta)
            ' elAt, found by card number and club nation, is used below only when it is not
            ' Nothing.
            Dim dato As DatiAtleta = New DatiAtleta()

            dato.Nome = StrNome
            dato.Cognome = strCognome
            dato.CodiceSocieta = IntCodice
            dato.Societa = strSocieta
            dato.Categoria = strCategoria
            dato.Tessera = StrTessera
            dato.Percorso = StrPercorso
            dato.Noleggi(0) = blnNoleggio
            ' Agonista and Sesso come from the lookup only when no nation was given and a lookup
            ' match exists. With no nation and no match, the nation falls back to "ITA".
            If String.IsNullOrEmpty(strNazione) Then
                If elAt IsNot Nothing Then
                    dato.Nazione = elAt.Nazione
                    dato.Agonista = elAt.Agonista
                    dato.Sesso = elAt.GetSesso()
                Else
                    dato.Nazione = "ITA"
                End If
            Else
                dato.Nazione = strNazione
            End If
            dato.NazioneSocieta = strNazioneSocieta
            ' A non-numeric or out-of-range card number gives CalleRo 0, while RFID always keeps the raw string.
            If TestNumeroLong(strCalleRo) AndAlso CLng(strCalleRo) >= Integer.MinValue AndAlso CLng(strCalleRo) <= Integer.MaxValue Then
                dato.CalleRo = CInt(strCalleRo)
            Else
                dato.CalleRo = 0
            End If
            dato.RFID = strCalleRo
            ' Runs once the category, route, rental and nation fields are set.
            dato.RicalcolaQuota(Gara)
            ' With caricadata, the date comes from the lookup entry or, if there is none, from
            ' today; otherwise the given date is used as is.
            If caricadata Then
                If elAt Is Nothing Then
                    dato.Data = Date.Today
                Else
                    dato.Data = elAt.Data
                End If
            Else
                dato.Data = data
            End If

            ' WRE is set only when a lookup entry was found.
            If elAt IsNot Nothing Then dato.WRE = elAt.Iof

            ' The race list is replaced only for a main race and only when gare is not Nothing;
            ' otherwise the default entries stay.
            If Gara.IsMain() Then
                If gare IsNot Nothing Then
                    dato.Iscrizioni.Clear()
                    dato.Iscrizioni.AddRange(gare)
                End If
            End If

            Gara.AddAtleta(dato)
        End If


        NuovaIscrizione = R
    End Function

    ''' <summary>
    ''' Trims the caller's variable, because it is passed ByRef. Unlike GiaIscritto, the compare is
    ''' case-sensitive. Only the first matching athlete is removed.
    ''' </summary>
    Public Function CancellaIscrizione(ByRef StrTessera As String) As Boolean
        'Elimina il concorrente dalla gara.

        Dim bRet As Boolean

        bRet = False

        StrTessera = Trim(StrTessera)

        For Each concorrente In Gara.Atleti.Values
            If concorrente.Tessera = StrTessera Then
                ' Removing during the For Each is followed at once by Exit For, so the loop never
                ' reads the changed collection again.
                Gara.Atleti.Remove(concorrente.MyId)
                bRet = True
                Exit For
            End If
        Next

        CancellaIscrizione = bRet
    End Function


#Region "Gestori Toolbar Principale"

    ''' <summary>
    ''' Shows the current time in short form ("t") in status bar item 6.
    ''' </summary>
    Private Sub TimerTime_Tick(sender As Object, e As EventArgs) Handles TimerTime.Tick
        ' Aggiorna l'ora nella status bar. ATTENZIONE: se dovesse essere lampeggiante,
        ' vuole dire che è impostato nel menu View il falg "Update automatico" mentre invece
        ' questo dovrebbe essere impostato solo nella status bar del browser web.
        sbStatusBar.Items(6).Text = DateTime.Now().ToString("t")
    End Sub

    ''' <summary>
    ''' Each toolbar handler calls its menu handler with the menu item as sender, so the button and
    ''' the menu behave the same; the MD buttons share these handlers.
    ''' </summary>
    Private Sub tbNuovo_Click(sender As Object, e As EventArgs) Handles tbNuovo.Click, tbMDNuovo.Click
        '"Nuovo..."
        mnuFileNew_Click(mnuFileNew, New EventArgs())
    End Sub

    Private Sub tbApri_Click(sender As Object, e As EventArgs) Handles tbApri.Click, tbMDApri.Click
        '"Apri..."
        mnuFileOpen_Click(mnuFileOpen, New EventArgs())
    End Sub

    Private Sub tbSalva_Click(sender As Object, e As EventArgs) Handles tbSalva.Click, tbMDSalva.Click
        '"Salva"
        mnuFileSave_Click(mnuFileSave, New EventArgs())
    End Sub

    Private Sub tbPercorsi_Click(sender As Object, e As EventArgs) Handles tbPercorsi.Click
        '"Percorsi..."
        MnuPercorsi_Click(MnuPercorsi, New EventArgs())
    End Sub

    Private Sub tbIscrizioni_Click(sender As Object, e As EventArgs) Handles tbIscrizioni.Click, tbMDIscrizioni.Click
        '"Iscrizioni..."
        MnuIscrizioni_Click(MnuIscrizioni, New EventArgs())
    End Sub

    Private Sub tbGriglie_Click(sender As Object, e As EventArgs) Handles tbGriglie.Click
        '"Griglie..."
        MnuGriglie_Click(MnuGriglie, New EventArgs())
    End Sub

    Private Sub tbPartenza_Click(sender As Object, e As EventArgs) Handles tbPartenza.Click
        ' Relies on the order of the enum values: before PreGaraChiuso the button closes the
        ' pre-race phase, and from then on it opens the start.
        If Gara.StatoGara < TypeStatoGara.PreGaraChiuso Then
            '"Gara chiusa"
            MnuChiudiPreGara_Click(MnuChiudiPreGara, New EventArgs())
        Else
            '"Partenza..."
            MnuPartenza_Click(MnuPartenza, New EventArgs())
        End If
    End Sub

    Private Sub tbCalleRo_Click(sender As Object, e As EventArgs) Handles tbCalleRo.Click
        '"Lettura CalleRo..."
        MnuEseguiCalleRo_Click(MnuEseguiCalleRo, New EventArgs())
    End Sub

    Private Sub tbTempi_Click(sender As Object, e As EventArgs) Handles tbTempi.Click
        '"Visualizza tempi..."
        MnuTempi_Click(MnuTempi, New EventArgs())
    End Sub

    Private Sub tbChiudiGara_Click(sender As Object, e As EventArgs) Handles tbChiudiGara.Click
        '"Chiusura gara..."
        MnuChiudiGara_Click(MnuChiudiGara, New EventArgs())
    End Sub

    Private Sub tbClassifiche_Click(sender As Object, e As EventArgs) Handles tbClassifiche.Click
        '"Classifiche..."
        MnuClassifiche_Click(MnuClassifiche, New EventArgs())
    End Sub

    Private Sub tbStatistiche_Click(sender As Object, e As EventArgs) Handles tbStatistiche.Click
        '"Statistiche..."
        MnuVisualizzaStatistiche_Click(MnuVisualizzaStatistiche, New EventArgs())
    End Sub

    Private Sub tbCerca_Click(sender As Object, e As EventArgs) Handles tbCerca.Click, tbMDCerca.Click
        '"Cerca"
        MnuOpzioniCerca_Click(MnuOpzioniCerca, New EventArgs())
    End Sub

    Private Sub tbGuida_Click(sender As Object, e As EventArgs) Handles tbGuida.Click, tbMDHelp.Click
        '"Guida..."
        MnuGuida_Click(MnuGuida, New EventArgs())
    End Sub

#End Region

#Region "Eventi Origare"

    ''' <summary>
    ''' Both menu items export all athletes; only the next handler exports registered members only.
    ''' </summary>
    Private Sub MnuEsportaOrigareGara_Click(sender As Object, e As EventArgs) Handles MnuEsportaOrigareGara.Click, MnuEsportaFisoRisultatiOrigare.Click
        EsportaOrigare(False)
    End Sub

    Private Sub MnuEsportaOrigareTesserati_Click(sender As Object, e As EventArgs) Handles MnuEsportaOrigareTesserati.Click
        EsportaOrigare(True)
    End Sub

    Private Sub EsportaOrigare(soloTesserati As Boolean)
        ' The export stops unless SincronizzaFile succeeds.
        If Not SincronizzaFile() Then Exit Sub

        ' A score race asks for confirmation before exporting; No cancels the export.
        If Gara.TipoGara = TypeGara.SCORE Then
            Dim resp As DialogResult = MessageBox.Show(LM.T("La gara è di tipo 'Score' e non è compatibile con Origare, continuare l'esportazione?") + vbCrLf + vbCrLf + LM.T("Per inviare i dati al sito FISO utilizzare l'esportazione Excel."),
                                                       "Origare", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If (resp = DialogResult.No) Then Exit Sub
        End If

        Dim sf As New SaveFileDialog()
        sf.Filter = LM.T("Data Base (*.mdb)|*.mdb")

        If sf.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' Spaces are exported by default; the user is asked only while the race is not yet closed.
        Dim espSpazi As Boolean = True

        If (Gara.StatoGara < TypeStatoGara.GaraChiusa) Then
            If (MessageBox.Show(LM.T("Esportare gli Spazi Liberi?"), LM.T("Esporta Origare"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes) Then
                espSpazi = True
            Else
                espSpazi = False
            End If
        End If

        ' Writes to the path chosen in the save dialog.
        ExpOrigare.Instance.Esporta(sf.FileName, espSpazi, soloTesserati)
    End Sub

    Private Sub MnuEsportaOrigareImpostaFile_Click(sender As Object, e As EventArgs) Handles MnuEsportaOrigareImpostaFile.Click
        Dim ofd As New OpenFileDialog()
        ofd.Filter = LM.T("Data Base (*.mdb)|*.mdb")
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

        Try
            ' Copies the chosen database into the config folder as Origare.mdb, replacing any
            ' existing copy.
            File.Copy(ofd.FileName, Path.Combine(MyEngine.Instance.CartellaCfg, "Origare.mdb"), True)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore copia file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

#End Region


    Private Sub ContribuisciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContribuisciToolStripMenuItem.Click, MnuMDHelpContribuisci.Click
        ' Using disposes the dialog after it closes.
        Using frm As New frmContribuisci2()
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub tsRefresh_Click(sender As Object, e As EventArgs) Handles tsRefresh.Click
        RefreshFile()
    End Sub

    ''' <summary>
    ''' Reloads from the web server in web mode, or from disk if the file still exists. GaraSlave is
    ''' passed only when the project has a GaraMain. If the disk file is gone, nothing happens.
    ''' </summary>
    Public Sub RefreshFile()
        If MyEngine.Instance.ModoWebServer Then
            If MyEngine.Instance.Progetto IsNot Nothing AndAlso MyEngine.Instance.Progetto.GaraMain IsNot Nothing Then
                ApriDaWebServer(MyEngine.Instance.UrlWebServer, GaraSlave)
            Else
                ApriDaWebServer(MyEngine.Instance.UrlWebServer, Nothing)
            End If
        Else
            If System.IO.File.Exists(MyEngine.Instance.PercorsoFile) Then
                If MyEngine.Instance.Progetto IsNot Nothing AndAlso MyEngine.Instance.Progetto.GaraMain IsNot Nothing Then
                    Apri(MyEngine.Instance.PercorsoFile, GaraSlave)
                Else
                    Apri(MyEngine.Instance.PercorsoFile, Nothing)
                End If
            End If
        End If
    End Sub


End Class
