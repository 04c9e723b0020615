' FrmMain reads timing cards from the station, stores each reading in the race data and loads the
' race file and the display settings around that work. CaricaChiave reads the activation data
' first and uses the version it finds to set limits, menus and modules. For each card, LeggiCard
' waits for the station's card number and disables that card's earlier record through
' DisabilitaTempoVecchio. It then builds and saves a new record, shows or prints it, posts it to
' web results and may reload the race. ApriFileObterex opens the race, possibly downloaded by
' ApriWebServer, applies stored changes and times, rebuilds CardDoppie and resets SincLastDate and
' SincScarichi, which LeggiCard's sync checks read. The view menu handlers and the settings file
' functions keep the three view checks and Impostazioni in step.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Net
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports Obterex
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Net
Imports Obterex.MyEngine
Imports Obterex.Engine.Utils
Imports Evnovo.Vb
Imports OBTEREX.COMMON
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form


    'Statistiche


    Public WithEvents LblMsg As System.Windows.Forms.Label
    Public WithEvents TxtTest As System.Windows.Forms.TextBox

    ''' <summary>
    ''' BCUtils.DD fills the version, a count stored as MaxAtleti and a flag through ByRef
    ''' arguments, and the version then drives the Costanti limits, which menus are visible and
    ''' module loading. If any step fails, the limits fall back to Free before the exception is
    ''' rethrown, so the caller sees the error and the program keeps the most restricted limits.
    ''' </summary>
    Private Sub CaricaChiave()
        Try

            Dim myCrypto As New BCUtils()
            Dim versioneRegistro As TypeVersione
            Dim anniRegistro As Integer = 0
            Dim blnAAAAMMGG As Boolean = False
            myCrypto.DD(MyEngine.Instance.FileAttivazione, versioneRegistro, anniRegistro, False, Costanti.StrNomeChiave, "", blnAAAAMMGG)
            MyEngine.Instance.MaxAtleti = anniRegistro
            Costanti.SetLimit(versioneRegistro)

            ' The prompt appears for the Free version, and also for any other version whenever DD
            ' has set the flag.
            If versioneRegistro = TypeVersione.Free Or blnAAAAMMGG Then
                MsgBox("Per utilizzare il programma occorre inserire la chiave di attivazione.", MsgBoxStyle.OkOnly, LM.T("AVVISO"))
            End If

            ' Only Ultimate keeps the web server menu, while both Ultimate and Standard load the
            ' extra modules.
            If (versioneRegistro <> TypeVersione.Ultimate) Then
                Me.mnuWebServer.Visible = False
            End If
            If versioneRegistro = TypeVersione.Ultimate OrElse versioneRegistro = TypeVersione.Standard Then
                ModuliUtil.Instance.CaricaModuli(Costanti.StrNomeChiave)
            End If

            If MyEngine.Instance.Opzioni.Extra.Contains(213213) Then
                Me.mnuEsportaCSV.Visible = True
            Else
                Me.mnuEsportaCSV.Visible = False
            End If

        Catch ex As Exception
            Costanti.SetLimit(TypeVersione.Free)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The port is closed before reconnecting, and the connect handler is called directly with a
    ''' new EventArgs, so a reset always ends with a fresh connection attempt.
    ''' </summary>
    Public Sub MnuStazioneReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStazioneReset.Click
        If SiComm.PortOpen Then
            SiComm.PortOpen = False
        End If


        bytStato = 1



        AbilitaMenu()
        CambiaStato(StatoMessaggio.Nessuno, "")
        MnuStazioneConnetti_Click(MnuStazioneConnetti, New System.EventArgs())
    End Sub

    'UPGRADE_WARNING: L'evento MnuStazioneSpegni_Click.Click può attivarsi senza intervento dell'utente quando un componente viene inizializzato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Public Sub MnuStazioneSpegni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStazioneSpegni.Click, tbSpegniStazione.Click
        ' Serves both the menu item and the toolbar button, and only sends the station its off
        ' command.
        SiComm.SetSiS_OFF()
    End Sub

    ''' <summary>
    ''' The dialog is modal, so layout, custom images and the web server are refreshed only after it
    ''' closes and can pick up whatever was changed.
    ''' </summary>
    Public Sub MnuVisualizzaImposta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaImposta.Click, ImpostazioniToolStripMenuItem.Click
        Dim frm As New FrmPersonalizza
        frm.ShowDialog()

        Ridimensiona()
        CaricaImmaginiPersonalizzate()

        InizializzaWebServer()
    End Sub

    'UPGRADE_WARNING: L'evento MnuVisualizzaPersonalizza_Click.Click può attivarsi senza intervento dell'utente quando un componente viene inizializzato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Public Sub MnuVisualizzaPersonalizza_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaPersonalizza.Click
        ' The three view items act like radio buttons: each handler checks its own item, unchecks
        ' the other two and then redraws through VisualizzaImmagini.
        MnuVisualizzaSemaforo.Checked = False
        MnuVisualizzaStazione.Checked = False
        MnuVisualizzaPersonalizza.Checked = True


        VisualizzaImmagini()
    End Sub

    'UPGRADE_WARNING: L'evento MnuVisualizzaSemaforo_Click.Click può attivarsi senza intervento dell'utente quando un componente viene inizializzato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Public Sub MnuVisualizzaSemaforo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaSemaforo.Click
        MnuVisualizzaSemaforo.Checked = True
        MnuVisualizzaStazione.Checked = False
        MnuVisualizzaPersonalizza.Checked = False


        VisualizzaImmagini()
    End Sub

    'UPGRADE_WARNING: L'evento MnuVisualizzaStazione_Click.Click può attivarsi senza intervento dell'utente quando un componente viene inizializzato. Fare clic qui per ulteriori informazioni: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
    Public Sub MnuVisualizzaStazione_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaStazione.Click
        MnuVisualizzaSemaforo.Checked = False
        MnuVisualizzaStazione.Checked = True
        MnuVisualizzaPersonalizza.Checked = False

        VisualizzaImmagini()
    End Sub

    ''' <summary>
    ''' Loads the settings, then applies the saved message font size and view checks to the form. On
    ''' any failure it selects the traffic-light view, redraws, clears the three custom image paths
    ''' and returns False, so a missing or broken file still leaves a usable display.
    ''' </summary>
    Private Function ApriFileImpostazioniXML(ByRef StrPercorsoFile As String) As Boolean
        Try
            Impostazioni.ApriFile(StrPercorsoFile)

            LblMsg.Font = VB6.FontChangeSize(LblMsg.Font, Impostazioni.FontMessaggio)

            MnuVisualizzaStazione.Checked = Impostazioni.Stazione
            MnuVisualizzaSemaforo.Checked = Impostazioni.Semaforo
            MnuVisualizzaPersonalizza.Checked = Impostazioni.Personalizza

            Return True
        Catch ex As Exception
            MnuVisualizzaSemaforo.Checked = True
            MnuVisualizzaStazione.Checked = False
            MnuVisualizzaPersonalizza.Checked = False
            Me.VisualizzaImmagini()

            Impostazioni.Img1 = ""
            Impostazioni.Img2 = ""
            Impostazioni.Img3 = ""
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the view checks and font size into Impostazioni before writing, so
    ''' ApriFileImpostazioniXML restores the same state on the next load. A failure is only shown to
    ''' the user and is not rethrown.
    ''' </summary>
    Public Sub SalvaImpostazioniFileXML(ByRef StrPercorsoFile As String)
        Try
            Impostazioni.Stazione = MnuVisualizzaStazione.Checked
            Impostazioni.Semaforo = MnuVisualizzaSemaforo.Checked
            Impostazioni.Personalizza = MnuVisualizzaPersonalizza.Checked

            ' Int drops the fraction, so a font of 11.25 points is saved as 11.
            Impostazioni.FontMessaggio = Int(LblMsg.Font.SizeInPoints)

            Impostazioni.SalvaFile(StrPercorsoFile)
        Catch ex As Exception
            MsgBox(LM.T("Errore salvataggio file impostazioni."), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Obterex SI-Card")
        End Try
    End Sub

    ''' <summary>
    ''' Produces the same "True" and "False" text that StringToBoolean turns back into a Boolean.
    ''' </summary>
    Private Function BooleanToString(ByRef value As Boolean) As String
        If value = True Then
            Return "True"
        Else
            Return "False"
        End If
    End Function
    ''' <summary>
    ''' The comparison ignores case, so "TRUE" gives True, while Nothing, empty text or anything
    ''' else, such as "1" or "yes", gives False.
    ''' </summary>
    Private Function StringToBoolean(ByVal value As String) As Boolean
        If String.IsNullOrEmpty(value) Then
            Return False
        End If

        If value.ToLower = "true" Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Dispatches on the second character of a station message. Only "F" followed by "O" (insert
    ''' card), "1" and "a" (reading) change the status, and the other listed codes are accepted
    ''' without action. No return value is assigned, so the result is always False.
    ''' </summary>
    Private Function RxMsg(ByRef msg As String) As Boolean
        Dim rx As Integer
        ' Mid counts from 1, so this is the second character. A message shorter than two
        ' characters makes Mid return empty text, and Asc then raises an exception.
        rx = Asc(Mid(msg, 2, 1))

        Select Case rx
            Case Asc("F")

                If Mid(msg, 3, 1) = ("I") Then
                End If
                If Mid(msg, 3, 1) = ("O") Then
                    CambiaStato(StatoMessaggio.Inserire, "")
                End If




            Case Asc("1")

                CambiaStato(StatoMessaggio.Lettura, "")

            Case Asc("a")

                CambiaStato(StatoMessaggio.Lettura, "")

                Select Case Asc(Mid(msg, 4, 1))
                    Case 0

                    Case 6

                    Case 7

                End Select
            Case Asc("f"), Asc("p"), Asc("s")
            Case &H83
            Case &HB1
            Case &HE1
            Case &HE5
            Case &HE6
            Case &HE7
            Case &HE8
            Case &HEF
            Case &HFE

        End Select

    End Function
    ''' <summary>
    ''' Handles one card read in phases: wait for a numeric card number, save a new record, then
    ''' show and print it, post web results and check sync. It returns True once the record is
    ''' saved. It returns False on the Test-version limit, a save or print-phase error, or Annulla.
    ''' An early failure exits without setting a result, which also gives False.
    ''' </summary>
    Private Function LeggiCard() As Boolean
        Dim i As Short
        Try
            ' In non-Pro versions a read is refused once indexDati exceeds MaxLetture, for example
            ' index 51 against a limit of 50.
            If indexDati > Costanti.MaxLetture And Not Costanti.isVersionPro Then
                LeggiCard = False
                MsgBox(LM.T("Raggiunto limite massimo letture per la versione Test."), MsgBoxStyle.Information)
                Exit Function
            End If


            ' Polls up to 26 times with 200 ms waits, about 5.2 seconds at most, until the station
            ' reports a numeric card number. DoEvents keeps the form responsive while it waits.
            For i = 0 To 25
                If Funzioni.TestNumeroLong(SiComm.SiC_No) Then Exit For
                System.Windows.Forms.Application.DoEvents()
                Funzioni.Wait(200)
            Next


            ' The ready flag is cleared whether or not a valid number arrived.
            blnReadyToRead = False


            ' On timeout it logs the raw value, waits about half a second in five 100 ms steps and
            ' then resets the station through the reset button handler.
            If Not Funzioni.TestNumeroLong(SiComm.SiC_No) Then
                LeggiCard = 0
                AddLog(LM.T("Errore lettura card (A): ") & CStr(SiComm.SiC_No), Drawing.Color.Red.ToArgb, True, False)

                For i = 0 To 4
                    System.Windows.Forms.Application.DoEvents()
                    Wait(100)
                Next

                Call cmdReset_Click(cmdReset, New System.EventArgs())

                Exit Function
            End If

        Catch ex As Exception
            AddLog(LM.T("Errore lettura card (B): ") & CStr(SiComm.SiC_No), Drawing.Color.Red.ToArgb, True, False)
            Exit Function
        End Try


        ' The card number is read once, and that same value is used as the record key, LastCard
        ' and in the later log and print calls.
        Dim lngNumero As Integer = SiComm.SiC_No
        LastCard = lngNumero

        Dim tempo As Obterex.Engine.Dati.DatiSITempi = Nothing
        Try
            ' Marks the first record of this card that is still enabled as disabled, so the
            ' reading about to be stored replaces it. Shared and practice-course cards are left
            ' alone. tempo is never assigned here, so a new record is always created below.
            DisabilitaTempoVecchio(lngNumero)

            ' Test cards still get a filled record that is written to the XML file and printed,
            ' but the record is not added to FileGara.Dati.
            If tempo Is Nothing Then
                tempo = New Obterex.Engine.Dati.DatiSITempi

                'Se non è una card di test aggiungere al fileTempo
                If Not TestCards.Contains(lngNumero) Then
                    FileGara.Dati.Add(tempo)
                End If
            End If

            tempo.Type = 5
            tempo.Callero = lngNumero
            ' A counter above 255 cannot be converted to Byte and raises an exception, which the
            ' catch below logs as a save error.
            tempo.NumeroPunzonature = CType(SiComm.SiC_PunchingCounter, Byte)

            tempo.TempoArrivoSportIdent = SportIdent.GetTimeOcxString(SiComm.SiC_FinishTime)
            ' The missing-time flags are set from whether the station value is Nothing, separately
            ' from the converted time text.
            tempo.MancaFinish = (SiComm.SiC_FinishTime Is Nothing)
            tempo.TempoPartenzaSportident = SportIdent.GetTimeOcxString(SiComm.SiC_StartTime)
            tempo.MancaStart = (SiComm.SiC_StartTime Is Nothing)

            tempo.TempoCheck = SportIdent.GetTimeOcxString(SiComm.SiC_CheckTime)


            ' Station arrays start at index 1 and the record's arrays start at 0, hence i + 1. A
            ' non-numeric control code is stored as 0, but its split time is still copied. A
            ' counter of 0 skips the loop.
            For i = 0 To CInt(SiComm.SiC_PunchingCounter) - 1
                If (Funzioni.TestNumero(SiComm.SiC_PunchingCodeNumbers(i + 1))) Then
                    tempo.CodicePunto(i) = SiComm.SiC_PunchingCodeNumbers(i + 1)
                Else
                    tempo.CodicePunto(i) = 0
                End If

                tempo.TempoSplit(i) = SportIdent.GetTimeOcxString(SiComm.SiC_PunchingTimes(i + 1))
            Next


            If Impostazioni.FinestraTest Then
                Dim bytPunti As Byte = tempo.NumeroPunzonature
                TxtTest.Text = TxtTest.Text & "CALLERO: " & tempo.Callero.ToString() & vbCrLf
                TxtTest.Text = TxtTest.Text & "TEMPO START : " & Obterex.Engine.Utils.Instance.TsToString(tempo.TempoPartenzaSportident) & vbCrLf
                TxtTest.Text = TxtTest.Text & "TEMPO FINISH: " & Obterex.Engine.Utils.Instance.TsToString(tempo.TempoArrivoSportIdent) & vbCrLf
                For i = 0 To bytPunti - 1
                    TxtTest.Text = TxtTest.Text & "PUNTO " & Trim(Str(i)) & ":" & tempo.CodicePunto(i).ToString() & " TEMPO: " & Obterex.Engine.Utils.Instance.TsToString(tempo.TempoSplit(i)) & vbCrLf

                Next
            End If

            ' The read timestamp is set before the XML write so that the saved node includes it.
            tempo.TempoLettura = Now

            ' The record is saved to the current file before the card counts as read, and the
            ' Rimuovere status then asks for the card to be taken out.
            AggiungiNodoXML(Impostazioni.UltimoFile, tempo)

            LeggiCard = True

            CambiaStato(StatoMessaggio.Rimuovere, "")

            SiComm.BeepIfCardReady()

            'FINE PER QUESTA CARD
        Catch ex As Exception
            LeggiCard = False
            AddLog(LM.T("Errore salvataggio dati Card: ") & Str(lngNumero), Drawing.Color.Red.ToArgb, True, False)
            AddLog(ex.Message, Drawing.Color.Red.ToArgb, True, False)
        End Try

        Try
            Dim strPosizione As String = ""
            Dim stampaTempo As Boolean = False
            Dim shtclassifica As Short = 0
            Dim ris As SituazioneType

            ' With a race file, VisualizzaNome matches the card to an athlete and fills the
            ' classification, position and print flag by reference. Without one, the final time is
            ' computed from the punches alone and the result is SituazioneNESSUNA.
            If FileGara.UsaFileObterex Then
                AddLog(LM.T("Lettura Card: ") & Str(lngNumero), 0, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
                ris = Me.VisualizzaNome(lngNumero, tempo, shtclassifica, strPosizione, stampaTempo)          'Aggiunto 31-08
            Else
                AddLog(LM.T("Lettura Card: ") & Str(lngNumero), 0, True, False)
                tempo.CopiaArray() 'Copio in DatiTempo(Pos, stimepartenza, stimearrivo)

                tempo.TempoFinale = GetFinalTimeSenzaGara(tempo)


                ris = SituazioneType.SituazioneNESSUNA
            End If

            ' Annulla returns False before the log save, printing, web results and sync steps.
            If ris = SituazioneType.Annulla Then
                LeggiCard = False
                Exit Function
            End If


            If Impostazioni.AutoLog Then
                Call SalvaLog(Impostazioni.UltimoFile)
            End If
            '

            If FileGara.UsaStampante Then
                Try
                    ' When VisualizzaNome set the flag and NonStampareCalleRoNT is on, nothing is
                    ' printed. Print errors are only logged and do not change the result.
                    If stampaTempo AndAlso Impostazioni.NonStampareCalleRoNT Then
                        'non stampo se dell'altra gara
                    Else
                        Call StampaTempi(lngNumero, tempo, ris, shtclassifica, strPosizione)
                    End If
                Catch ex As Exception
                    AddLog(LM.T("Errore Stampa"), Drawing.Color.Red.ToArgb, True, False)

                End Try

            End If
        Catch ex As Exception
            LeggiCard = False
            AddLog(LM.T("Errore stampa dati card: ") & Str(lngNumero), Drawing.Color.Red.ToArgb, True, False)
            AddLog(ex.Message, Drawing.Color.Red.ToArgb, True, False)
        End Try


        ' Web results receive only non-test cards, and only when the web server is enabled on
        ' Ultimate. Failures are logged and leave the return value as it is.
        If Impostazioni.AbilitaWebServer AndAlso (Costanti.IsUltimate) AndAlso Not TestCards.Contains(lngNumero) Then
            Try
                WebResults.AddTime(tempo)
            Catch ex As Exception
                AddLog(LM.T("Errore WebServer: "), Drawing.Color.Red.ToArgb, True, False)
                AddLog(ex.Message, Drawing.Color.Red.ToArgb, True, False)
            End Try
        End If

        'Checking sincronizzazione con file gara
        If Impostazioni.Sincronizzazione = ModSincronizzazione.Scarico Then
            ' Count-based reload. With SincScarico = 10 the race file is reloaded on the 10th
            ' reading. ApriFileObterex sets the counter back to 0.
            SincScarichi += 1
            If SincScarichi >= Impostazioni.SincScarico Then
                RicaricaFileGara()
            End If

        ElseIf Impostazioni.Sincronizzazione = ModSincronizzazione.Tempo Then
            ' With SincTempo 5 and SincLastDate at 10:00, a read at 10:05 reloads the race file.
            ' ApriFileObterex resets SincLastDate.
            If (DateTime.Now - SincLastDate).TotalMinutes >= Impostazioni.SincTempo Then
                RicaricaFileGara()
            End If
        End If

    End Function

    ''' <summary>
    ''' Each call disables at most one record, the first enabled one in list order. The new reading
    ''' is added only after this call, so a card that had at most one enabled record keeps just its
    ''' newest reading enabled.
    ''' </summary>
    Private Sub DisabilitaTempoVecchio(ByVal lngCardNumber As Integer)
        ' When no race is loaded, only the shared-card check applies.
        If (Not Me.Gara Is Nothing) AndAlso (Me.Gara.CategorieProva.ContainsKey(lngCardNumber)) Then
            'Non disabilito le card del corso di prova
            Return
        End If
        If Me.CardDoppie.Contains(lngCardNumber) Then 'Non disabilito le card doppie
            Return
        End If
        For Each tempo As Obterex.Engine.Dati.DatiSITempi In FileGara.Dati
            If tempo.Callero = lngCardNumber And Not tempo.Disable Then
                tempo.Disable = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' When the web server is used, the caller's path is replaced through ByRef with the downloaded
    ''' temporary file, and an empty result stops with False. The steps run in a fixed order: open,
    ''' pick the day for multi-day projects, apply changes, reload times, rebuild shared cards. Any
    ''' error is shown to the user and returns False without resetting the sync counters.
    ''' </summary>
    Public Function ApriFileObterex(ByRef StrPercorso As String, ByVal giorno As Integer) As Boolean
        If FileGara.UsaWebServer Then
            StrPercorso = ApriWebServer()
            If String.IsNullOrEmpty(StrPercorso) Then
                Return False
            End If
        End If

        Try
            MyEngine.Instance.ApriProgetto(StrPercorso)

            If MyEngine.Instance.Progetto.Tipo = Enums.TypeProgetto.MultiDays Then
                ApriGaraGiorno(giorno)
            End If


            ApplicaModifiche()
            RicaricaTempiNellaGara()
            CaricaCalleRoDoppie()

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(LM.T("Errore apertura gara: ") & ex.Message, LM.T("Errore"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Return False
        End Try


        ' Statistics are refreshed only when a race was opened.
        If Not (Me.Gara Is Nothing) Then
            Me.Gara.GetStatistiche(Me.StatTotali, Me.StatInGara, Me.StatLiberi)
            Me.UpdateStat()
        End If

        ' Restarts both sync checks in LeggiCard from this moment.
        Me.SincLastDate = Date.Now
        Me.SincScarichi = 0
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds CardDoppie from scratch, and it stays empty outside Ultimate. Card 0 counts as no
    ''' card. A number assigned to three athletes is added twice, once for each athlete after the
    ''' first.
    ''' </summary>
    Private Sub CaricaCalleRoDoppie()
        Dim listaCalleRo As New List(Of Integer)
        CardDoppie.Clear()
        If Not Costanti.IsUltimate Then
            Return
        End If
        For Each atleta As Obterex.Engine.Dati.DatiAtleta In Me.Gara.Atleti.Values
            If atleta.CalleRo = 0 Then
                Continue For
            End If

            If listaCalleRo.Contains(atleta.CalleRo) Then
                CardDoppie.Add(atleta.CalleRo)
            Else
                listaCalleRo.Add(atleta.CalleRo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows a wait form and downloads gara.og4 from the configured root into the reused temporary
    ''' file. It returns that path, or Nothing after logging when the download fails.
    ''' </summary>
    Private Function ApriWebServer() As String
        Dim frm As New frmWait
        frm.Show()
        System.Windows.Forms.Application.DoEvents()

        Dim fileTemp As String = GetTempFileWebServer()

        Try
            Dim sRoot As String = Funzioni.CheckWebServerAddress(Impostazioni.WebServer)

            Dim dataURL As String = String.Format("{0}/gara.og4", sRoot)
            Dim cln As New WebClient

            cln.DownloadFile(New Uri(dataURL), fileTemp)

            frm.Close()
        Catch ex As Exception
            frm.Close()
            Me.AddLog(LM.T("Errore Apertura file WebServer: ") & ex.Message, Drawing.Color.Red, True, False)
            Return Nothing
        End Try

        Return Me.ServerFile
    End Function

    ''' <summary>
    ''' The first call takes a new temporary name, and GetTempFileName creates an empty file there.
    ''' Later calls delete the previous download so the same path can be reused. If the delete
    ''' fails, a new name is taken and the old file stays on disk.
    ''' </summary>
    Private Function GetTempFileWebServer() As String
        '----IMPORTANTE-----
        'Se l'applicazione è sempre attiva il file non viene mai cancellato.
        '-------------------
        If String.IsNullOrEmpty(Me.ServerFile) Then
            Me.ServerFile = System.IO.Path.GetTempFileName()
        ElseIf System.IO.File.Exists(Me.ServerFile) Then
            Try
                System.IO.File.Delete(Me.ServerFile)
            Catch ex As Exception
                'Utilizzo possibilmente un nome diverso.
                Me.ServerFile = System.IO.Path.GetTempFileName()
            End Try
        End If

        Return Me.ServerFile
    End Function

    ''' <summary>
    ''' The day number starts at 1. With two races, day 3 becomes index 2, which is not below Count
    ''' 2, so the exception reports race 3.
    ''' </summary>
    Private Sub ApriGaraGiorno(ByVal giorno As Integer)
        Dim progetto As Obterex.Engine.Dati.DatiProgetto = Obterex.MyEngine.Instance.Progetto

        giorno -= 1
        If giorno >= progetto.Gare.Count Then
            Throw New Exception(LM.T("Gara {0} non presente.", giorno + 1))
        End If

        Dim gara As Obterex.Engine.Dati.DatiGaraHeader = progetto.Gare(giorno)

        Obterex.MyEngine.Instance.Progetto.ApriGara(gara)
    End Sub

    ''' <summary>
    ''' Carica le modifiche effetuate sulla gara.
    ''' </summary>
    Private Sub ApplicaModifiche()
        ' Without a race, a race file or a file name there is nothing to match, so it returns.
        If (Me.Gara Is Nothing) Then
            Return
        End If

        If (Me.FileGara Is Nothing) Then
            Return
        End If

        Dim nomefile As String = System.IO.Path.GetFileName(Me.FileGara.NomeFile)
        If String.IsNullOrEmpty(nomefile) Then
            Return
        End If

        ' StatoModifiche keys are paths, matched by a case-sensitive suffix on the race file name,
        ' and the smallest value among matches is used. For example, entries ending in the name
        ' with values 4 and 7 give 4. No match gives 0.
        Dim modifica As Integer = Integer.MaxValue
        For Each percorso As String In Me.Gara.StatoModifiche.Keys
            If percorso.EndsWith(nomefile) Then
                modifica = Math.Min(Me.Gara.StatoModifiche(percorso), modifica)
            End If
        Next

        If modifica = Integer.MaxValue Then
            modifica = 0
        End If

        Me.Gara.ApplicaModifiche(Me.FileGara.Modifiche, modifica)
    End Sub

    ''' <summary>
    ''' Sulla base dei nuovi dati va a rettificare le informazioni sugli atleti della gara
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RicaricaTempiNellaGara()
        ' Without both a race and a race file there is nothing to update.
        If (Me.Gara Is Nothing) Then
            Return
        End If
        If (Me.FileGara Is Nothing) Then
            Return
        End If

        ' For each enabled record, only the first athlete with the same card is updated, and only while
        ' that athlete is NessunaSituazione or Pronto. Once one record has set the situation,
        ' later records of the same card no longer change it.
        For Each tempo As Obterex.Engine.Dati.DatiSITempi In Me.FileGara.Dati
            'IMPORTANTE elaborare gli errori!!!
            If tempo.Disable Then
                Continue For
            End If
            For Each Atleta As Obterex.Engine.Dati.DatiAtleta In Me.Gara.Atleti.Values
                If Atleta.CalleRo = tempo.Callero Then
                    ' Stato CLA, ERR and MAN become the athlete's state. Any other value gives -1, a
                    ' state outside the engine's list.
                    If Atleta.Situazione = Enums.TypeSituazione.PAR OrElse Atleta.Situazione = Enums.TypeSituazione.GAR Then
                        If tempo.Stato = "CLA" Then
                            Atleta.Situazione = Enums.TypeSituazione.CLA
                        ElseIf tempo.Stato = "ERR" Then
                            Atleta.Situazione = Enums.TypeSituazione.ERR
                        ElseIf tempo.Stato = "MAN" Then
                            Atleta.Situazione = Enums.TypeSituazione.MAN
                        Else
                            Atleta.Situazione = CType(-1, Enums.TypeSituazione)
                        End If

                        ' Time and points are copied only together with a situation change, so an
                        ' athlete already in another situation keeps its previous values.
                        Atleta.TempoTotale = tempo.TempoFinale
                        Atleta.PuntiTotali = tempo.Punti
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Print images are rebuilt first when RefreshImmagini is set, and StampaMini then chooses
    ''' between the mini layout and the A5 layout.
    ''' </summary>
    Public Sub StampaTempi(ByVal callero As Integer, ByVal tempi As Obterex.Engine.Dati.DatiSITempi, ByVal situazione As FrmMain.SituazioneType, ByVal intPunti As Short, ByVal strPosizione As String, Optional ByVal seqOriginale As Boolean = False)
        If Me.RefreshImmagini Then
            Me.CreaImmaginiStampa()
        End If

        If Impostazioni.StampaMini Then
            Me.StampaTempiMini(callero, tempi, situazione, intPunti, strPosizione)
        Else
            Me.StampaTempiA5(callero, tempi, situazione, intPunti, strPosizione)
        End If
    End Sub
End Class
