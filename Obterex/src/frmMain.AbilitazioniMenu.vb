' Sets which menus and toolbar buttons of the main form are enabled or visible, based on the open
' race's state, the program edition, the Extra option codes and the race type, and holds a few
' race helpers. CambiaStato is the entry point: it runs AbilitazioniMenu, then switches between
' the multi-day menus and the single-race menus and sets the status bar text. AbilitazioniMenu
' reads the state into a number (0 when no race is open) and gates items by ranges of it. It then
' calls the Stampe, Esporta and Elenchi helpers, and runs the Slave and Lite overrides last.
' ApriDaWebServer downloads the race file into a reused temporary file and opens it with Apri, and
' the remaining helpers recompute athletes' total times or force their final state.
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Language
Imports Obterex.Prints
Imports Obterex.Reader
Imports Obterex.Symbols
Imports System.IO
Imports System.Net
Imports Evnovo.Localization
Imports Evnovo.Themes
Imports Evnovo.Windows
Imports ExcelLibrary.BinaryFileFormat
Imports ExcelLibrary.CompoundDocumentFormat
Imports ExcelLibrary.SpreadSheet.Charts
Imports Obterex.Engine.LiveCenter


Partial Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs AbilitazioniMenu before choosing which menu bar is shown, so item states are already
    ''' current when a menu becomes visible. With no race, the single-race menu and toolbar are
    ''' shown, and most of their items are disabled by the state 0 ranges.
    ''' </summary>
    Public Sub CambiaStato()
        AbilitazioniMenu()
        If Gara Is Nothing Then
            sbStatusBar.Items(0).Text = LM.T("Nessuna gara aperta. Selezionare 'Nuovo' o 'Apri'.")
            lblGara.Visible = False
            MenuMD.Visible = False
            tbMultiDays.Visible = False
            MainMenu1.Visible = True
            tbToolBar.Visible = True
            tsBackMD.Visible = False
        Else
            ' A main (multi-day) race gets only the multi-day menu and toolbar. The status bar
            ' text is not touched in this branch, so it keeps whatever message was set before.
            If Gara.IsMain Then
                MenuMD.Visible = True
                tbMultiDays.Visible = True
                MainMenu1.Visible = False
                tbToolBar.Visible = False
                lblGara.Visible = False
            Else
                MenuMD.Visible = False
                tbMultiDays.Visible = False
                MainMenu1.Visible = True
                tbToolBar.Visible = True
                lblGara.Visible = False
                ' The label text is set even when it stays hidden. The label is shown only when
                ' the project has a main race, that is when this race is one stage of a multi-day
                ' event.
                lblGara.Text = Gara.DescrizioneGara
                lblGara.Visible = MyEngine.Instance.Progetto.GaraMain IsNot Nothing
                ' Only states FileNonAperto to GaraChiusa update the status text. Any other value leaves the previous
                ' message in place.
                Select Case Gara.StatoGara
                    Case TypeStatoGara.FileNonAperto
                        sbStatusBar.Items(0).Text = LM.T("Nessuna gara aperta. Selezionare 'Nuovo' o 'Apri'.")
                    Case TypeStatoGara.FileNuovo
                        sbStatusBar.Items(0).Text = LM.T("Inserire percorsi.")
                    Case TypeStatoGara.PercorsiInseriti
                        sbStatusBar.Items(0).Text = LM.T("Inserire categorie.")
                    Case TypeStatoGara.CategorieInserite
                        sbStatusBar.Items(0).Text = LM.T("Inserire iscrizioni atleti.")
                    Case TypeStatoGara.AtletiInseriti
                        sbStatusBar.Items(0).Text = LM.T("Inserire ulteriori iscrizioni o creare le griglie.")
                    Case TypeStatoGara.Griglie
                        sbStatusBar.Items(0).Text = LM.T("E' possibile modificare la griglia o chiudere il pre-gara.")
                    Case TypeStatoGara.PreGaraChiuso
                        sbStatusBar.Items(0).Text = LM.T("Pre-gara chiuso. E' possibile modificare gli spazi vuoti o dare la partenza.")
                    Case TypeStatoGara.Partenza
                        sbStatusBar.Items(0).Text = LM.T("Gara in corso.")
                    Case TypeStatoGara.GaraChiusa
                        sbStatusBar.Items(0).Text = LM.T("Gara Chiusa.")
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Control flow: show the wait form, pump messages so it paints, get a fresh temporary path,
    ''' then download the address's gara.og4 file to it and open it with Apri. Web server mode, the
    ''' server URL and the recent-servers list are updated only after Apri returns without an
    ''' exception. On any failure the wait form is reset and the error is shown, and the engine
    ''' flags keep their previous values.
    ''' </summary>
    Private Sub ApriDaWebServer(ByRef indirizzo As String, Optional gara As DatiGaraHeader = Nothing)
        Dim webserverfile As String
        FrmWait.Show()
        Application.DoEvents()
        webserverfile = GetTempFileWebServer()

        ''verifico estensioni indirizzo
        Try
            ' The address is normalised by CheckWebServerAddress before the file name is appended.
            ' The normalised form is also what the title, the engine and the recent list receive.
            Dim indirizzoAP As String = Helpers.Instance.CheckWebServerAddress(indirizzo)
            Dim str As String = String.Format("{0}/gara.og4", indirizzoAP)
            Using wc As New WebClient
                wc.DownloadFile(New Uri(str), webserverfile)
            End Using

            Apri(webserverfile, gara)
            Text = LM.T("Obterex - Gestione Gare - {0}", indirizzoAP)
            MyEngine.Instance.ModoWebServer = True
            MyEngine.Instance.UrlWebServer = indirizzoAP
            AggiornaWebServerRecenti(indirizzoAP)
            ResetWaitForm()
        Catch ex As Exception
            ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore Apertura file WebServer."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Reuses one temporary path for every download, stored in ServerFile. The first call creates
    ''' it with Path.GetTempFileName. Later calls delete the leftover file so the next download
    ''' starts clean. If the delete throws, a new temporary path replaces the locked one rather than
    ''' reusing it.
    ''' </summary>
    Private Function GetTempFileWebServer() As String
        If String.IsNullOrEmpty(ServerFile) Then
            ServerFile = Path.GetTempFileName
        Else
            If File.Exists(ServerFile) Then
                Try
                    File.Delete(ServerFile)
                Catch ex As Exception
                    ServerFile = Path.GetTempFileName
                End Try
            End If
        End If
        Return ServerFile
    End Function

    ''' <summary>
    ''' Returns True only when the text converts through Int and the result fits a Short. Any
    ''' conversion error or overflow jumps to L0 and returns False. For example "12" gives True,
    ''' "abc" fails conversion, and "40000" overflows Short, so both return False.
    ''' </summary>
    Function TestNumero(ByRef StrTest As String) As Boolean
        On Error GoTo L0 'test se la stingha e' un numero
        Dim No As Short

        No = Int(StrTest) / 1
        TestNumero = True
        Exit Function
L0:
        TestNumero = False
    End Function

    Sub DividiStringaOcad(ByRef BytModalita As Byte, ByRef StrStringa As String)
        Dim IntPos As Short

        Select Case BytModalita
            Case 1
                IntPos = 0
                IntPos = InStr(IntPos + 1, StrStringa, ";", CompareMethod.Text)
            Case 2
        End Select
    End Sub

    ''' <summary>
    ''' Dereferences Gara directly, so it must only be called while a race is open.
    ''' </summary>
    Public Sub ForzaChiusura(situazione As TypeSituazione)
        For Each atl As DatiAtleta In Me.Gara.Atleti.Values
            ' Only athletes still in state PAR or NPA are overwritten. Anyone already holding another
            ' state keeps it, so calling this twice changes nothing more.
            If atl.Situazione = TypeSituazione.PAR Or atl.Situazione = TypeSituazione.NPA Then atl.Situazione = situazione
        Next
    End Sub

    ''' <summary>
    ''' For every athlete not in state GAR or NPA and with a nonzero arrival time, the total becomes
    ''' arrival minus start plus the race's offset from GetTempoSfasamento. For example, start
    ''' 10:00:00, arrival 10:45:30 and offset 00:02:00 give 00:47:30. Athletes with a zero arrival
    ''' keep their previous total.
    ''' </summary>
    Public Sub RicalcolaTempi2()
        Dim tsSfasamento As TimeSpan
        tsSfasamento = Gara.GetTempoSfasamento()
        For Each atl As DatiAtleta In Me.Gara.Atleti.Values
            If (atl.Situazione <> TypeSituazione.GAR) And atl.Situazione <> TypeSituazione.NPA And atl.TempoArrivo <> New TimeSpan Then atl.TempoTotale = atl.TempoArrivo - atl.TempoPartenza + tsSfasamento
        Next
    End Sub

    ''' <summary>
    ''' Leaves the computation to each athlete's CalcolaTempoTotale, passing the current race, so
    ''' the rules live in DatiAtleta rather than here.
    ''' </summary>
    Sub RicalcolaTempi()
        For Each atl As DatiAtleta In Me.Gara.Atleti.Values
            atl.CalcolaTempoTotale(Me.Gara)
        Next
    End Sub

    ''' <summary>
    ''' Every range test below compares the underlying value of the race state. For example, "stato
    ''' &gt;= 4 And stato &lt; 6" holds only for 4 and 5, so at state 5 MnuChiudiPreGara is enabled
    ''' and MnuPartenza is not, and at state 6 the reverse holds. Visibility set inside an "If Gara
    ''' IsNot Nothing" block is left as it was when no race is open.
    ''' </summary>
    Public Sub AbilitazioniMenu()
        If strNomeVersione = "Professional" Then
            tbToolBar.Items(10).Enabled = True
        Else
            tbToolBar.Items(10).Enabled = False
        End If

        Dim stato As TypeStatoGara
        ' State 0 stands for "no race", so every ">= 1" test below evaluates to False without an
        ' open race.
        If Gara Is Nothing Then stato = 0 Else stato = Gara.StatoGara

        Dim IsThemisEnabled As Boolean = MyEngine.Instance.Opzioni.Extra.Contains(281979) 'themis ufficiale
        Dim IsThemisNazionaliEnabled As Boolean = MyEngine.Instance.Opzioni.Extra.Contains(213213) 'IOF30 + Themis Nazionali 
        Dim IsOriEnabled As Boolean = MyEngine.Instance.Opzioni.Extra.Contains(229992)   'Orienteering Manager for Windows
        Dim IsV4 As Boolean = VerificaV4(False)
        'new feature 24/2/2018
        Dim UV As Boolean = strNomeVersione = "Ultimate"

        mnuFileSave.Enabled = stato >= 1
        mnuFileSaveAs.Enabled = stato >= 1

        ' The null-conditional yields Nothing when there is no project, so the Close item is also
        ' hidden in that case.
        If MyEngine.Instance.Progetto?.GaraMain IsNot Nothing Then
            MnuFileChiudi.Visible = True '2019.01.31 2.15pm
        Else
            MnuFileChiudi.Visible = False
        End If
        mnuFileApriDaWeb.Visible = False '2019.01.31 2pm

        'solo se c'e' un file aperto
        MnuPreGara.Enabled = stato >= 1
        MnuModificaGara.Enabled = stato >= 1

        ' Entry fees and rental fees can be edited from state 1 up to state 5; they lock once the
        ' value reaches 6.
        MnuCostoIscrizione.Enabled = stato >= 1 And stato < 6
        MnuQuoteNoleggio.Enabled = stato >= 1 And stato < 6
        MnuPercorsi.Enabled = stato >= 1 And stato < 8
        MnuCategorieAccorpate.Enabled = stato >= 3 And stato < 8
        If Gara IsNot Nothing Then
            MnuCategorieAccorpate.Visible = Gara.TipoGara <> Obterex.Engine.Enums.TypeGara.Trail
        End If
        MnuPreGaraPunteggio.Enabled = stato >= 3 And stato < 8
        MnuPreGaraSequenzaPunti.Enabled = stato >= 2 And stato < 8
        MnuIscrizioni.Enabled = stato >= 3 And stato < 8
        MnuPreGaraImporta.Enabled = stato >= 3 And stato < 6
        MnuPreGaraIscrizioniSocieta.Enabled = stato >= 3 And stato < 6


        If Gara IsNot Nothing Then MnuPreGaraStaffette.Visible = Gara.GruppiAbilitati
        mnuPreGaraModificheRapide.Enabled = stato >= 3 And stato < 8
        MnuPreGaraStaffette.Enabled = stato >= 4 And stato < 8
        mnuPreGaraGruppiGrigliaSocieta.Enabled = stato >= 4 And stato < 6
        If MyEngine.Instance.Progetto IsNot Nothing Then mnuPreGaraGruppiGrigliaSocieta.Visible = MyEngine.Instance.Progetto.GaraMain Is Nothing

        ' Course assignment appears for multi-course races and for Trail races run in Relay mode.
        ' Otherwise it is hidden, whatever its Enabled value.
        If Gara IsNot Nothing Then MnuPreGaraAssegnaPercorsi.Visible = Gara.MultiPercorso OrElse ((Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Relay))
        MnuPreGaraAssegnaPercorsi.Enabled = stato >= 4 And stato < 6

        MnuGriglie.Enabled = stato >= 4 And stato < 6
        ' Visible only at exactly state 4, so the skip option disappears as soon as the state
        ' moves past it.
        mnuPreGaraSaltaPreparazioneGriglie.Visible = (stato = 4)    '22/2/2016  permette di saltare la creazione delle griglie
        mnuPregaraGrigliaACaccia.Enabled = stato >= 4 And stato < 6

        If Gara IsNot Nothing Then
            'modifica 22/02/2018
            If Gara.TipoGara = TypeGara.Trail Or Gara.TipoGara = TypeGara.Staffetta Or Gara.TipoGara = TypeGara.Trail Then mnuPregaraGrigliaACaccia.Visible = False Else mnuPregaraGrigliaACaccia.Visible = True '05122014
        End If
        MnuPreGaraGrigliaGSS.Enabled = stato >= 4 And stato < 6
        If Gara IsNot Nothing AndAlso Gara.TipoPunteggio = PunteggiType.GSS Then MnuPreGaraGrigliaGSS.Visible = True Else MnuPreGaraGrigliaGSS.Visible = False

        mnuVisualizzaGriglie.Enabled = stato >= 5 And stato < 8
        ' Reordering and visual editing of the start lists apply only to the Griglia list type,
        ' and only at exactly state 5. Every other list type keeps them disabled.
        If Gara IsNot Nothing AndAlso Gara.TipoGriglia = GrigliaType.Griglia Then
            MnuPreGaraOrdine.Enabled = stato = 5
            mnuPreGaraModificaGriglieVisuale.Enabled = stato = 5
        Else
            MnuPreGaraOrdine.Enabled = False
            mnuPreGaraModificaGriglieVisuale.Enabled = False           '11/3/2018
        End If

        ' Shown for the Ultimate edition or when the Extra options hold the listed code. Enabled
        ' follows the state independently.
        mnuPreGaraImportaGriglieExcel.Visible = (strNomeVersione = "Ultimate") OrElse MyEngine.Instance.Opzioni.Extra.Contains(111111)        '8/1/2016 
        mnuPreGaraImportaGriglieExcel.Enabled = stato >= 4 And stato < 6        '8/1/2016 

        MnuGara.Enabled = stato >= 5
        MnuChiudiPreGara.Enabled = (stato = 5)
        MnuGestioneSpazi.Enabled = (stato = 6 Or stato = 7)
        MnuEliminaSpaziLiberi.Enabled = (stato = 6 Or stato = 7)
        MnuPartenza.Enabled = (stato = 6)
        MnuGaraGestionePagamenti.Enabled = stato >= 6
        MnuTempi.Enabled = (stato = 7)
        ' This relies on TypeSistema being ordered so that SportIdent and every system after it
        ' compare greater than or equal. Reordering that enum changes which races get SportIdent
        ' commands.
        If Gara IsNot Nothing AndAlso Gara.Sistema >= TypeSistema.SportIdent Then    '2.15.02 10/08/2015
            MnuGaraSportident.Enabled = (stato = 7)
        Else
            MnuGaraSportident.Enabled = False
        End If

        MnuClassifiche.Enabled = stato >= 7
        MnuChiudiGara.Enabled = (stato = 7)

        AbilitaMenuStampe(stato, False)
        '08/01/2016
        MnuImporta.Enabled = stato >= 1 And stato <= 7
        MnuImportaObterexCrono.Enabled = stato = 7
        MnuImportaCronoFile.Enabled = (stato = 7)       '14/3/2018  
        MnuImportaCronoAuto.Enabled = (stato = 7)       '14/3/2018  

        ' The same Sistema test as the SportIdent item above decides the CalleRo import items.
        If Gara IsNot Nothing AndAlso Gara.Sistema >= TypeSistema.SportIdent Then    '2.15.02 10/08/2015
            MnuImportaObterexCalleRo.Enabled = (stato = 7)
            MnuImportaObterexCalleRoImposta.Enabled = (stato = 7)  '27/04/2015 8pm
        Else
            MnuImportaObterexCalleRo.Enabled = False
            MnuImportaObterexCalleRoImposta.Enabled = False
        End If

        ' These copy the CalleRo item's Enabled state, so they must stay after the block that sets
        ' it.
        mnuImportaObterexReader.Enabled = MnuImportaObterexCalleRo.Enabled
        mnuImportaObterexReaderFile.Enabled = MnuImportaObterexCalleRo.Enabled

        MnuImportaSymbols.Enabled = stato >= 1 And stato < 6
        MnuImportaSymbolsPercorsi.Enabled = MnuImportaSymbols.Enabled

        mnuImportaObterexIscrizioni.Enabled = stato >= 3 And stato < 8
        MnuImportaIscrizioniGara.Enabled = stato >= 3 And stato < 8        '17/2/2021

        mnuImportaIscrizioniDaExcel.Enabled = stato >= 3 And stato < 6
        mnuImportaIscrizioniDaExcelStaffette.Enabled = stato >= 3 And stato < 6

        ' When none of the gates passes, the item is hidden. When one passes, only Enabled is set,
        ' so Visible keeps its current value.
        If MyEngine.Instance.Opzioni.Extra.Contains(222222) OrElse IsThemisEnabled OrElse IsV4 OrElse IsOriEnabled Then mnuImportaArgeAlp.Enabled = stato >= 3 And stato < 6 Else mnuImportaArgeAlp.Visible = False
        If MyEngine.Instance.Opzioni.Extra.Contains(444445) OrElse IsThemisEnabled OrElse IsV4 OrElse IsOriEnabled Then mnuImportaIscrizioniISF.Enabled = stato >= 1 And stato < 6 Else mnuImportaIscrizioniISF.Visible = False '11/03/2018 
        ' Enabled follows the state, but the item is visible only in the Ultimate edition.
        mnuImportaIscrizioniCSI.Enabled = stato >= 3 And stato < 8
        mnuImportaIscrizioniCSI.Visible = UV

        mnuImportaGaraTrailDaExcel.Enabled = stato >= 1 And stato < 8
        mnuImportaGaraTrailDaExcel.Visible = IsThemisEnabled


        mnuImportaIscrizioniUniversiadi2019.Visible = IsThemisEnabled OrElse IsThemisNazionaliEnabled
        mnuImportaIscrizioniUniversiadi2019.Enabled = stato >= 3 And stato < 8


        MnuImportaIscrizioniKnockOut.Enabled = stato >= 3 And stato < 8     '10/1/2016 


        MnuImportaOcad.Enabled = stato >= 1 And stato < 6
        ' Uses the Enabled value just computed for MnuImportaOcad, so it must stay after that
        ' line. Without an open race this item is left as it was.
        If Gara IsNot Nothing Then MnuImportaOcad8Staffette.Enabled = Gara.MultiPercorso And MnuImportaOcad.Enabled
        MnuImportaOcadTxt.Enabled = MnuImportaOcad.Enabled
        MnuImportaOcad10.Enabled = MnuImportaOcad.Enabled
        MnuImportaOcadXml.Enabled = MnuImportaOcad.Enabled      '16/9/2019

        MnuImportaFisoIscrizioni.Enabled = stato >= 1 And stato < 7
        MnuImportaFisoIscrizioniInternet.Enabled = stato >= 1 And stato < 7
        ' Cleared first, then re-enabled only for Staffetta races or Trail races in Relay mode.
        ' Any other race type keeps relay entry import disabled.
        MnuImportaFisoIscrizioniStaffette.Enabled = False
        If Gara IsNot Nothing Then
            If Gara.TipoGara = TypeGara.Staffetta Then MnuImportaFisoIscrizioniStaffette.Enabled = stato >= 1 And stato < 7
            If Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Relay Then MnuImportaFisoIscrizioniStaffette.Enabled = stato >= 1 And stato < 7
        End If

        MnuImportaIof.Enabled = stato >= 1 And stato < 7
        MnuImportaIofPercorsi.Enabled = stato >= 1 And stato < 6

        MnuImportaIOF30Iscrizioni.Enabled = stato >= 1 And stato < 7
        ' Follows the same clear-then-enable pattern as the FISO relay import above, with the same
        ' race types.
        MnuImportaIOF30Staffette.Enabled = False
        mnuImportaIofGrigliaDiPartenza.Enabled = stato >= 1 AndAlso stato <= 7 '21/5/2021
        If Gara IsNot Nothing Then
            If Gara.TipoGara = TypeGara.Staffetta Then MnuImportaIOF30Staffette.Enabled = stato >= 1 And stato < 7
            If Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Relay Then MnuImportaIOF30Staffette.Enabled = stato >= 1 And stato < 7
        Else
        End If
        MnuImportaPursePen.Enabled = stato >= 1 And stato < 6
        MnuImportaCondes.Enabled = stato >= 1 And stato < 6

        mnuOrienteeringOnLine.Enabled = stato >= 1 And stato < 7        '2/2019
        mnuOrienteeringOnLine.Visible = (strNomeVersione = "Ultimate") OrElse MyEngine.Instance.Opzioni.Extra.Contains(332332)

        mnuImportaSportIdent.Enabled = (stato = 7)
        mnuImportaCaen.Enabled = (stato = 7)
        mnuImportaCaenMDB.Enabled = (stato = 7)
        mnuImportaCaenAuto.Enabled = (stato = 7)
        mnuImportaCaen.Visible = MyEngine.Instance.Opzioni.Extra.Contains(111223)
        MnuImportaRadioSender.Enabled = (stato = 7)
        MnuImportaRadioSenderCSV.Enabled = (stato = 7)         '11/09/2018 10am
        mnuImportaPuntiRadio.Enabled = (stato = 7)
        mnuImportaOriStartXml.Enabled = (stato = 7)
        ' The ANT Trail-O imports require a Trail race at state 7. Every other race type disables
        ' all three.
        If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Trail Then
            mnuImportaANTTrailO.Enabled = (stato = 7)
            mnuImportaANTAutomatica.Enabled = (stato = 7)
            mnuImportaANTFile.Enabled = (stato = 7)
        Else
            mnuImportaANTTrailO.Enabled = False
            mnuImportaANTAutomatica.Enabled = False
            mnuImportaANTFile.Enabled = False
        End If
        mnuImportaExcel.Enabled = (stato >= 4)          '25/10/2017 11am
        mnuImportaExcel.Visible = True      '4/3/2016
        mnuImportaAlgeTiming.Enabled = (stato = 7)          '31/10/2017 11am
        mnuImportaAlgeTiming.Visible = IsThemisEnabled OrElse IsThemisNazionaliEnabled OrElse IsOriEnabled          '31/10/2017 11am

        If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Staffetta Then
            mnuImportaAlgeTempoFinaleStaffetta.Enabled = (stato = 7)          '4/12/2017 2pm
        Else
            mnuImportaAlgeTempoFinaleStaffetta.Enabled = False
        End If

        mnuImportaMicrogate.Visible = IsThemisEnabled OrElse IsThemisNazionaliEnabled OrElse IsOriEnabled          '4/12/2017 2pm
        mnuImportaLiveCenter.Enabled = (stato = 7)

        ' The Origare import depends on the blnUseSportIdent flag, and it closes one state earlier
        ' (below 5) than most imports.
        If blnUseSportIdent Then MnuImportaOrigare.Enabled = stato >= 1 And stato < 5 Else MnuImportaOrigare.Enabled = False     'da v3.1.0

#Disable Warning BC42105 ' Funzione senza un valore restituito a tutti i percorsi del codice
#Disable Warning BC42106 ' Espressione restituita da una funzione il cui nome termina con $

#Disable Warning BC42105 ' Funzione senza un valore restituito a tutti i percorsi del codice
        ' The export items are gated by AbilitaMenuEsporta with the same state, and that helper
        ' ends by setting the merged-category items.
        AbilitaMenuEsporta(stato, False)
#Enable Warning BC42105 ' Funzione senza un valore restituito a tutti i percorsi del codice

#Enable Warning BC42106 ' Espressione restituita da una funzione il cui nome termina con $
#Enable Warning BC42105 ' Funzione senza un valore restituito a tutti i percorsi del codice

        'Utilita
        MnuOpzioni.Enabled = True
        MnuOpzioniCerca.Enabled = stato >= 4
        MnuOpzioniTempoPartenza.Enabled = stato >= 6 And stato < 8

        mnuUtilitaModificaTempoPunto.Enabled = (stato = 7)

        MnuOpzioniStatoGara.Enabled = stato >= 5
        MnuAzzeraPettorali.Enabled = stato >= 4
        ' Bib reassignment and recalculation stop at state 7, while zeroing bibs stays enabled
        ' from state 4 onward.
        MnuUtilitaRiassegnaPettorali.Enabled = stato >= 4 And stato < 7
        MnuUtilitaPettoraliND.Enabled = stato >= 3 And stato <= 7
        MnuUtilitaCardNoleggio.Enabled = stato >= 3 And stato <= 7          '15/4/2019 
        MnuUtilitaRicalcola.Enabled = stato >= 4 And stato < 7
        mnuUtilitaCopieFileGara.Enabled = (stato > 0)
        mnuUtilitaOperazioniAuto.Enabled = (stato > 0)
        mnuUtilitaSIBackup.Enabled = (stato >= 7 And stato < 8)         '2/2017
        mnuUtilitaVerificaPM.Enabled = (stato >= 7 And stato < 8)         '5/11/2018
        mnuUtilitaVerificaPM.Visible = True         '6/11/2018
        mnuUtilitaRecuperaScarichiDaBackup.Enabled = (stato >= 3)      '2/11/2017
        mnuUtilitaRecuperaScarichiDaBackup.Visible = True          '2/11/2017
        mnuUtilitaAttraversamenti.Enabled = stato >= 1 AndAlso stato < 8       '17/4/2019 
        ' Plugins depend only on the edition name, not on the race state.
        mnuUtilitaPlugins.Enabled = (strNomeVersione = "Ultimate") OrElse (strNomeVersione = "Professional")

        cmdUtilitaPuntiRadio.Enabled = stato >= 1
        mnuUtilitaModificaPuntiRadio.Enabled = stato >= 7
        ' Enabled from state 7, but visible only when VerificaV4(False) returned True.
        mnuUtilitaModificaPuntiRadio.Visible = IsV4

        mnuUtilitaAbbinamentoCategorieProva.Visible = (strNomeVersione = "Ultimate") OrElse MyEngine.Instance.Opzioni.Extra.Contains(191919)
        mnuUtilitaAbbinamentoCategorieProva.Enabled = stato >= 3

        mnuUtilitaGiuriaDiGara.Enabled = stato >= 4  '4/1/2017 9am
        'v4.2.9
        mnuTempoTrattaMinima.Enabled = (stato >= 1) AndAlso (stato < 8)
        mnuTempoTrattaMinima.Visible = True
        ' Called with slave False, so here the sub-results item depends only on the state.
        ' AbilitazioniMenuSlave runs later when in slave mode.
        AbilitaMenuElenchi(stato, False)

        'OPZIONI
        MnuOpzioniBunner.Enabled = stato >= 1
        mnuOpzioniValuta.Enabled = stato >= 1
        mnuImpostazioniGara.Enabled = stato >= 1
        mnuOpzioniImpostazioniOris.Enabled = stato >= 1

        'VISUALIZZA
        MnuVisualizzaGrigliaCompleta.Enabled = stato >= 5
        MnuVisualizzaSocieta.Enabled = (stato >= 5)     '31/7/2016 
        MnuVisualizzaPagamenti.Enabled = stato >= 4 And stato < 6
        MnuVisualizzaStatistiche.Enabled = stato >= 4
        MnuVisualizzaClassifiche.Enabled = stato >= 7
        If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Trail Then MnuVisualizzaClassifiche.Enabled = False

        mnuVisualizzaClassificaPuntiRadio.Enabled = stato >= 7

        MnuVisualizzaClassSocieta.Enabled = stato >= 7        '04/08/2015 PM
        MnuVisualizzaCronologico.Enabled = stato >= 7        '06/09/2017  PM

        mnuVisualizzaPuntiPunzonati.Enabled = stato >= 7        '22/03/2019 
        mnuVisualizzaPuntiPunzonati.Visible = True        '26/03/2019 

        mnuBatterieSIAC.Enabled = stato >= 7            '10/4/2019 

        'STRUTTURA MENU MULTIDAY
        mnuAttivazioneModuli.Visible = (TipoVersione = TypeVersione.Professional OrElse TipoVersione = TypeVersione.Ultimate)       '7/8/2018 
        ' The multi-day menu items below are set by edition and options only, since the race state
        ' does not apply to them.
        mnuMDModificheRapide.Visible = True
        mnuMDEventoCategorieAccorpate.Visible = True
        mnuMDStampeCategorieAccorpate.Visible = True '8/1/2021
        mnuMDAttivazioneModuli.Visible = (TipoVersione = TypeVersione.Professional OrElse TipoVersione = TypeVersione.Ultimate)       '7/8/2018 

        mnuMDImportaIscrizioniInternet.Visible = IsV4
        mnuMDImportaExcelTuttiIDati.Visible = IsThemisEnabled OrElse IsOriEnabled

        ' Toolbar buttons are addressed by their position in tbToolBar.Items, so inserting or
        ' reordering buttons changes which command each line controls.
        tbToolBar.Items(4).Enabled = stato >= 1 And stato < 6
        tbToolBar.Items(5).Enabled = stato >= 3 And stato < 6
        tbToolBar.Items(7).Enabled = stato >= 4 And stato < 6
        tbToolBar.Items(8).Enabled = (stato = 6)
        tbToolBar.Items(12).Enabled = (stato = 7)       '25/3/2018

        If Gara IsNot Nothing AndAlso Gara.Sistema >= TypeSistema.SportIdent Then    '2.15.02 10/08/2015
            tbToolBar.Items(13).Enabled = (stato = 7)
            tbToolBar.Items(14).Enabled = (stato = 7)
        Else
            tbToolBar.Items(13).Enabled = False
            tbToolBar.Items(14).Enabled = False
        End If


        tbToolBar.Items(15).Enabled = (stato = 7)       '251171
        tbToolBar.Items(17).Enabled = stato >= 7
        tbToolBar.Items(19).Enabled = stato >= 4
        tbToolBar.Items(21).Enabled = stato >= 4
        tbToolBar.Items(22).Enabled = stato >= 5


        ' Item 2 is only ever disabled here, and only when no race is open. It is not re-enabled
        ' in this method.
        If stato = 0 Then tbToolBar.Items(2).Enabled = False

        tsSeparatorRefresh.Visible = False
        tsRefresh.Visible = False
        If MyEngine.Instance.Progetto IsNot Nothing Then tsBackMD.Visible = MyEngine.Instance.Progetto.GaraMain IsNot Nothing

        'debug
        mnuDebug.Visible = False
        mnuMDDebug.Visible = False
        ' The Slave and Lite overrides run last so that they can undo any enabling done above.
        ' Lite runs after Slave, so Lite wins on items that both touch.
        If Slave Then AbilitazioniMenuSlave()
        If Lite Then AbilitazioniMenuLite()        '4/2/2021 10.53
    End Sub

    ''' <summary>
    ''' Enables the Stampe groups by race state (Enabled only, so the Lite mode's hidden items stay
    ''' hidden). In a Trail-O race the results prints need the option "Abilita Stampe Classifiche".
    ''' </summary>
    Private Sub AbilitaMenuStampe(stato As TypeStatoGara, slave As Boolean)
        ' For example, a Trail race at state Partenza with TrailAbilitaStampeClass off gives
        ' False, so the results, splits and multi-day print groups stay disabled.
        Dim classifiche As Boolean = stato >= TypeStatoGara.Partenza
        If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Trail Then classifiche = classifiche AndAlso MyEngine.Instance.Opzioni.TrailAbilitaStampeClass
        MnuStampe.Enabled = stato >= TypeStatoGara.FileNuovo
        MnuStampeGriglia.Enabled = stato >= TypeStatoGara.Griglie
        MnuStampeSocieta.Enabled = stato >= TypeStatoGara.AtletiInseriti
        MnuStampeClassifiche.Enabled = classifiche
        MnuStampeSplint.Enabled = classifiche
        mnuStampeStaffette.Enabled = stato >= TypeStatoGara.Griglie
        mnuStampeTrial.Enabled = stato >= TypeStatoGara.AtletiInseriti
        mnuStampeOris.Enabled = stato >= TypeStatoGara.AtletiInseriti
        mnuStampeMultidays.Enabled = classifiche
        MnuStampeSegreteria.Enabled = stato >= TypeStatoGara.AtletiInseriti
        MnuStampeAltre.Enabled = stato >= TypeStatoGara.PercorsiInseriti
        ' The check marks show the options that the print code reads.
        MnuStampeOpzioniUnaCategoriaPerFoglio.Checked = MyEngine.Instance.Opzioni.UnaCategoriaPerPagina
        MnuStampeOpzioniStampaUnicode.Checked = MyEngine.Instance.Opzioni.StampaUnicode
        mnuStampeOpzioniAbilitaStampeClassifiche.Checked = MyEngine.Instance.Opzioni.TrailAbilitaStampeClass
    End Sub

    ''' <summary>
    ''' Enables the Esporta formats by race state: grids from Griglie on, results from Partenza on.
    ''' </summary>
    Private Sub AbilitaMenuEsporta(stato As TypeStatoGara, slave As Boolean)
        ' Both flags are computed once, so each export format only picks the threshold it needs.
        ' Formats that need results stay off while only the grids exist.
        Dim griglie As Boolean = stato >= TypeStatoGara.Griglie
        Dim risultati As Boolean = stato >= TypeStatoGara.Partenza
        MnuEsporta.Enabled = stato >= TypeStatoGara.FileNuovo
        MnuEsportaFormatoTxt.Enabled = griglie
        MnuEsportaFomatoHtml.Enabled = griglie
        MnuEsportaFormatoExcel.Enabled = griglie
        MnuEsportaPdf.Enabled = griglie
        MnuEsportaFormatoOrigare.Enabled = risultati
        ' IOF export opens as soon as courses exist, earlier than the other formats, because it
        ' does not wait for grids.
        MnuEsportaFormatoIof.Enabled = stato >= TypeStatoGara.PercorsiInseriti
        MnuEsportaFormatoWinSplits.Enabled = risultati
        mnuEsportaJson.Enabled = griglie
        mnuEsportaHtmlMobile.Enabled = griglie
        MnuEsportaFiso.Enabled = risultati
        mnuEsportaSplitsBrowser.Enabled = risultati
        mnuEsportaANT.Enabled = griglie
        mnuEsportaLoggator.Enabled = stato >= TypeStatoGara.AtletiInseriti
        mnuEsportaBranevan.Enabled = risultati
        MnuEsportaObterex.Enabled = griglie
        ' Runs after the format items so that the merged-category entries depend on whether the
        ' race has merged categories, not only on the state.
        AbilitaMenuAccorpate()
    End Sub

    ''' <summary>
    ''' The master lists need no race; the sub-results change the race file, so a slave station,
    ''' whose file is the server's, cannot edit them.
    ''' </summary>
    Private Sub AbilitaMenuElenchi(stato As TypeStatoGara, slave As Boolean)
        MnuElenchi.Enabled = True
        ' A slave station keeps the item disabled at any state.
        MnuElenchiSottoclassifiche.Enabled = stato >= TypeStatoGara.CategorieInserite AndAlso Not slave
    End Sub

    ''' <summary>
    ''' The prints and exports of merged categories are enabled only when the race has some.
    ''' </summary>
    Private Sub AbilitaMenuAccorpate()
        ' AndAlso keeps Accorpate from being read when no race is open. An empty collection
        ' disables every item in the list.
        Dim accorpate As Boolean = Gara IsNot Nothing AndAlso Gara.Accorpate.Count > 0
        ' Only the items named in this array follow the merged-category rule, so any new
        ' merged-category print or export item has to be added here too.
        For Each mnu As ToolStripMenuItem In {MnuStampaCategorieAccorpate, MnuStampaAccorpateSenzaSpaziLiberi, MnuStampaCategoriaAccorpata,
                MnuStampaClassificheTutteAccorpate, MnuStampaClassificheAccorpata, MnuPDFGriglieAccorpate, MnuPDFGriglieAccorpateSenza,
                MnuPDFClassificaAccorpate, mnuEsportaExcelClassificaAccorpate, mnuEsportaFisoRsultatiXmlIof30Accorpate,
                mnuStampeTrailClassificheAccorpate, mnuStampeTrailClassificaEstesaAccorpate, mnuStampeTrailClassificheStaffetteEstesaAccorpate}
            mnu.Enabled = accorpate
        Next
    End Sub

End Class
