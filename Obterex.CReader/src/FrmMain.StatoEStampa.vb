' Drives the reader station's user interface: status messages and traffic-light display,
' card-reader events, printer selection, reprints and edit dialogs. CambiaStato sets the label and
' status-bar icon and calls CambiaImmagini for the light, and both pass the state on to Monitor
' when one is attached. SiComm_ReceiveComplete works as a state machine on command codes: a
' card-in code sets blnCardIn and blnReadyToRead and asks the reader for data, and the later
' data-block code calls LeggiCard only if blnReadyToRead is set. Before StampaTempi can print,
' CaricaDatiStampante fills PrinterSettings through CercaStampante, and CreaImmaginiStampa builds
' the logo and QR images. Each edit dialog returns a DatiModifica, which is applied through the
' ModificaDato overload.
Imports Evnovo.Xml
Imports System.IO
Imports System.Security.Permissions
Imports System.ComponentModel
Imports AxSI_Comm
Imports SI_Comm
Imports Obterex.Engine.Dati
Imports Evnovo
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Evnovo.Ts
Imports System.Threading
Imports System.Windows.Forms

Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Monitor receives the localized state text before any error override. The error string only
    ''' replaces the label at the end. For example, CambiaStato(Errore, "Timeout") sends the
    ''' translated "Errore" to Monitor, turns the LED red and leaves "Timeout" on screen. A state
    ''' not listed leaves the label unchanged, and Monitor then gets the previous text again.
    ''' </summary>
    Private Sub CambiaStato(ByVal msg As StatoMessaggio, Optional ByVal [error] As String = "")

        Select Case msg
            Case StatoMessaggio.Nessuno
                LblMsg.Text = ""
                sbStatusBar.Items(SB_ICON_CTX).Image = ListIcone.Images(3)
            Case StatoMessaggio.Inserire
                LblMsg.Text = LM.T("Inserire card...")
                sbStatusBar.Items(SB_ICON_CTX).Image = ListIcone.Images(0)
            Case StatoMessaggio.Inserita
                LblMsg.Text = LM.T("Card Inserita")
                sbStatusBar.Items(SB_ICON_CTX).Image = ListIcone.Images(1)
            Case StatoMessaggio.Lettura
                LblMsg.Text = LM.T("Lettura in corso...")
                sbStatusBar.Items(SB_ICON_CTX).Image = ListIcone.Images(1)
            Case StatoMessaggio.Rimuovere
                LblMsg.Text = LM.T("Rimuovere card...")
                sbStatusBar.Items(SB_ICON_CTX).Image = ListIcone.Images(0)
            Case StatoMessaggio.Errore
                LblMsg.Text = LM.T("Errore")
                sbStatusBar.Items(SB_ICON_CTX).Image = ListIcone.Images(2)
        End Select

        ' Reads LblMsg.Text, so it must come after the Select and before the error override on the
        ' last line.
        If Monitor IsNot Nothing Then Monitor.SetStatoStazione(LblMsg.Text)
        CambiaImmagini(msg)

        If [error] <> "" Then LblMsg.Text = [error]
    End Sub

    ''' <summary>
    ''' Maps each state to a light colour: green while waiting for insert or removal, yellow while a
    ''' card is in or being read, red on error. Nessuno hides the control. The same state is then
    ''' forwarded to Monitor.
    ''' </summary>
    Private Sub CambiaImmagini(ByRef msg As StatoMessaggio)
        Select Case msg
            Case StatoMessaggio.Nessuno
                UCSemaforo.Visible = False
            Case StatoMessaggio.Inserire
                UCSemaforo.LedVerde()
            Case StatoMessaggio.Inserita
                UCSemaforo.LedGiallo()
            Case StatoMessaggio.Lettura
                UCSemaforo.LedGiallo()
            Case StatoMessaggio.Rimuovere
                UCSemaforo.LedVerde()
            Case StatoMessaggio.Errore
                UCSemaforo.LedRosso()
        End Select

        If Monitor IsNot Nothing Then Monitor.CambiaSemaforo(msg)
    End Sub

    ''' <summary>
    ''' Clears the collected file data and sets indexDati back to the first position.
    ''' </summary>
    Public Sub Nuovo()
        FileGara.Reset()
        indexDati = 0
    End Sub

    ''' <summary>
    ''' Shows the runners still out, with free entries as a "+n" suffix. Example: StatTotali=100,
    ''' StatInGara=12, StatLiberi=3 gives "Man: 9+3" and the tooltip "Mancanti: 9(+3) - Arrivati:
    ''' 88/100 - Liberi: 3". With StatLiberi at 0 the suffix is empty and the text reads "Man: 12".
    ''' </summary>
    Private Sub UpdateStat()
        Dim strLiberi As String

        If StatLiberi > 0 Then
            strLiberi = String.Format("+{0}", StatLiberi)
        Else
            strLiberi = ""
        End If

        sbStatusBar.Items(SB_MISSING).Text = LM.T("Man: {0}{1}", StatInGara - StatLiberi, strLiberi)
        sbStatusBar.Items(SB_MISSING).ToolTipText = LM.T("Mancanti: {0}({1}) - Arrivati: {2}/{3} - Liberi: {4}", StatInGara - StatLiberi, strLiberi, StatTotali - StatInGara, StatTotali, StatLiberi)
    End Sub

    ''' <summary>
    ''' Returns True at once if the saved printer is installed. Otherwise the user picks a printer,
    ''' and the choice is checked again through CercaStampante. If the dialog is cancelled, printing
    ''' is switched off, the printer name is cleared and the page size goes back to A4, so later
    ''' prints are not attempted.
    ''' </summary>
    Public Function CaricaDatiStampante() As Boolean
        Dim objDialog As PrintDialog

        If CercaStampante(FileGara.Stampante) = True Then
            Return True
        Else

            MsgBox(LM.T("Stampante selezionata non presente. Selezionare una nuova."), MsgBoxStyle.Information)

            objDialog = New PrintDialog
            objDialog.AllowCurrentPage = False
            objDialog.AllowSomePages = False
            objDialog.AllowSelection = False
            objDialog.AllowPrintToFile = False

            If objDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                FileGara.Stampante = objDialog.PrinterSettings.PrinterName
                Return CercaStampante(FileGara.Stampante)
            Else
                FileGara.UsaStampante = False
                FileGara.Stampante = ""
                FileGara.TipoPagina = System.Drawing.Printing.PaperKind.A4
                Return False
            End If

        End If
    End Function

    ''' <summary>
    ''' Compares the name against each installed printer. On a match it assigns fresh
    ''' PrinterSettings for that name. With no match PrinterSettings is set to Nothing, so settings
    ''' for a printer that has gone are not kept.
    ''' </summary>
    Private Function CercaStampante(ByRef strNome As String) As Boolean
        Dim strPrinter As String
        Dim objSettings As Drawing.Printing.PrinterSettings

        For Each strPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If strPrinter = strNome Then
                objSettings = New Drawing.Printing.PrinterSettings
                objSettings.PrinterName = strNome
                PrinterSettings = objSettings
                Return True
            End If
        Next

        PrinterSettings = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Builds the images used on printouts. The logo is read from the configured file when it
    ''' exists; otherwise the embedded resource image is used. Any failure is swallowed, and because
    ''' each image is set to Nothing first, a failed load leaves Nothing rather than the old image.
    ''' RefreshImmagini is cleared whatever the outcome.
    ''' </summary>
    Private Sub CreaImmaginiStampa()
        If Impostazioni.UsaLogo Then
            Try
                imgLogo = Nothing
                If File.Exists(Impostazioni.Logo) Then
                    ' The bitmap keeps reading its stream, so it gets an in-memory copy left open.
                    Dim objStream As New MemoryStream(File.ReadAllBytes(Impostazioni.Logo))
                    imgLogo = New Bitmap(objStream)
                Else
                    imgLogo = Evnovo.Image.ImgLib.GetResImage(GetType(DatiProgetto).Assembly, "Obterex.Engine.Immagini.Pdf.bmp")
                End If
            Catch ex As Exception
            End Try
        Else
            imgLogo = Nothing
        End If

        If Impostazioni.UsaQR Then
            Try
                imgQR = Nothing
                imgQR = Gma.QrCodeNet.Utils.Instance.GetImage(Impostazioni.QR)
            Catch ex As Exception
            End Try
        Else
            imgQR = Nothing
        End If

        RefreshImmagini = False
    End Sub

    ''' <summary>
    ''' Sets bSiError and writes the reader's error description in red to the log and to the trace.
    ''' </summary>
    Private Sub SiComm_Error(ByVal eventSender As Object, ByVal eventArgs As AxSI_Comm.__SiComm_ErrorEvent) Handles SiComm.Error
        bSiError = True
        AddLog(eventArgs.description.ToString, Color.Red.ToArgb, True, False)
        AddTrace(LM.T("Errore:") & " " & eventArgs.description.ToString)
    End Sub

    ''' <summary>
    ''' Dispatches on the two-character command code the reader reports. The codes listed with no
    ''' body take no action.
    ''' </summary>
    Private Sub SiComm_ReceiveComplete(ByVal eventSender As Object, ByVal eventArgs As AxSI_Comm.__SiComm_ReceiveCompleteEvent) Handles SiComm.ReceiveComplete

        Select Case eventArgs.command
            Case "70", "F0" 'Set Mode
                AddTrace("Set Mode")
            Case "71", "F1" 'Read SICARDS 5 select masks

            Case "73", "83" 'Read CalleRo 5 text string

            Case "72", "82" 'Read CalleRo 6 text string

            Case "76", "F6" 'Read SIAC

            Case "77", "F7" 'Read SIAC (SI9 mode)

            Case "7E", "FE" 'Read Siac + Group (SI5 Mode)

            Case "81" 'Read SiAC wireless

            ' Old-protocol card movement carries no direction, so blnCardIn is toggled. A move
            ' while a card is in counts as removal. Otherwise a read starts only when SiC_No
            ' reports "CalleRo5 in".
            Case "46" ' Card moves
                AddTrace("Card Moves")
                If blnCardIn Then
                    AddTrace(" --> Old protocol: Card-out")
                    blnCardIn = False
                    CambiaStato(StatoMessaggio.Inserire)
                Else
                    AddTrace(" --> Old protocol: Card5-in")
                    If SiComm.SiC_No = "CalleRo5 in" Then
                        CambiaStato(StatoMessaggio.Lettura)
                        blnReadyToRead = True
                        blnCardIn = True
                        SiComm.Read_SiC_5()
                    End If
                End If

            Case "66" 'Card6-in
                AddTrace("Card6-in")
                CambiaStato(StatoMessaggio.Lettura)
                blnCardIn = True
                blnReadyToRead = True
                SiComm.Read_SiC_6(Card6Read_Type.Card6BasicRead)

            Case "E5" 'Card5-in
                AddTrace("Card5-in")
                CambiaStato(StatoMessaggio.Lettura)
                blnCardIn = True
                blnReadyToRead = True
                SiComm.Read_SiC_5()

            Case "E6" 'Card6-in
                AddTrace("Card6-in")
                CambiaStato(StatoMessaggio.Lettura)
                blnCardIn = True
                blnReadyToRead = True
                SiComm.Read_SiC_6(Card6Read_Type.Card6BasicRead)

            ' Unlike E5 and E6, this branch does not set blnCardIn. With StampaBatteria on, it
            ' first waits for SiC_No to become a valid number. For the Siac1 type it reads block 3
            ' before the full read, and blnReadBlock3 records this so the next EF reply can tell
            ' the two apart.
            Case "E8" 'CardX-in
                AddTrace("CardX-in")
                CambiaStato(StatoMessaggio.Lettura)
                blnReadyToRead = True
                If Impostazioni.StampaBatteria Then
                    ' 0 To 10 gives 11 tries of 50 ms each, about 550 ms at most. DoEvents keeps
                    ' the form and the reader events running while it waits.
                    For i = 0 To 10
                        If TestNumeroLong(SiComm.SiC_No) = True Then Exit For
                        Application.DoEvents()
                        Wait(50)
                    Next
                    If TestNumeroLong(SiComm.SiC_No) AndAlso Obterex.Engine.Utils.Instance.GetTypeCalleRo(SiComm.SiC_No) = Enums.TypeCalleRo.Siac1 Then
                        SiComm.Read_SIAC_Block3()
                        blnReadBlock3 = True
                    Else
                        blnReadBlock3 = False
                        SiComm.Read_SiC_CardX(CType(-1, CardXCardRead_Type))
                    End If
                Else
                    SiComm.Read_SiC_CardX(CType(-1, CardXCardRead_Type))
                End If

            Case "E7" 'Card-out
                AddTrace("Card-out")
                CambiaStato(StatoMessaggio.Inserire)
                blnCardIn = False

            ' Data-block replies are handled only after a card-in code has set blnReadyToRead;
            ' otherwise they are traced and ignored.
            Case "31", "B1" 'Piastra 5
                AddTrace("LeggiCard5 :" & Str(blnReadyToRead))
                If blnReadyToRead = True Then LeggiCard()

            Case "61", "E1" 'Piastra 6
                AddTrace("LeggiCard6 :" & Str(blnReadyToRead))
                If blnReadyToRead = True Then LeggiCard()

            ' When block 3 was requested, the first EF only clears the flag and asks for the full
            ' card. The second EF then reaches LeggiCard.
            Case "EF" 'CardX
                AddTrace("LeggiCardX :" & Str(blnReadyToRead))
                If blnReadyToRead = True Then
                    If blnReadBlock3 = True Then
                        blnReadBlock3 = False
                        SiComm.Read_SiC_CardX(CType(-1, CardXCardRead_Type))
                    Else
                        LeggiCard()
                    End If
                End If

            Case "53", "54", "D3" 'Read SIAC + 192 + 128 etc

        End Select
    End Sub

    ''' <summary>
    ''' "t" is the short time pattern of the current culture.
    ''' </summary>
    Private Sub TimerTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTime.Tick
        sbStatusBar.Items(SB_TIME).Text = DateTime.Now.ToString("t")
    End Sub

    Private Sub MnuRicaricaGara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRicaricaGara.Click, tbRicarica.Click
        RicaricaFileGara()
    End Sub

    ''' <summary>
    ''' Does nothing unless a race file is in use. The web-server source opens asynchronously; the
    ''' local file is reopened for the configured day.
    ''' </summary>
    Private Sub RicaricaFileGara()
        If FileGara.UsaFileObterex Then
            If FileGara.UsaWebServer Then
                AddLog(LM.T("Apertura file gara web server..."), Color.Black.ToArgb(), True, False)
                ApriWebServerAsync()
            Else
                ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb(), True, False)
            End If
        End If
    End Sub

    Private Sub MnuRistampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRistampa.Click
        Ristampa(False)
    End Sub

    ''' <summary>
    ''' Original reprints skip duplicate-punch removal and print the stored array copy as recorded.
    ''' </summary>
    Private Sub MnuRistampaOriginale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRistampaOriginale.Click
        Ristampa(True)
    End Sub

    ''' <summary>
    ''' Loads the race file if needed and stops on any error. It then asks for a card number and
    ''' prints the first record for that card that is not disabled. The situation and intermediate
    ''' count come from GetSituazione only when an athlete matches; otherwise SituazioneNESSUNA with
    ''' 0 intermediates is printed.
    ''' </summary>
    Private Sub Ristampa(ByVal originale As Boolean)
        Dim strCard As String
        Dim intCalleRo As Integer
        Dim objAtleta As DatiAtleta
        Dim objSITempi As DatiSITempi
        Dim intSituazione As SituazioneType
        Dim shtIntermedi As Short

        If FileGara.UsaFileObterex Then
            If Gara Is Nothing Then
                Try
                    ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If

        End If

        CheckQRCustom()

        If FileGara.UsaStampante = False Then
            MessageBox.Show(LM.T("Selezionare una stampante in 'Modifica -> Configurazione...'"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' When the reader is not connected, printer settings and print images are prepared
            ' here before printing.
            If Me.Stato <> ReaderStato.Connesso Then
                CaricaDatiStampante()
                CreaImmaginiStampa()
            End If

            strCard = InputBox(LM.T("Inserire codice card da ristampare."), LM.T("Ristampa"))

            ' A cancelled InputBox returns an empty string, so cancelling ends the reprint.
            If String.IsNullOrEmpty(strCard) Then Exit Sub
            intCalleRo = Evnovo.Utils.Instance.ConvertTo(strCard, 0)
            objAtleta = FindIndexAtleta(intCalleRo)
            objSITempi = Nothing
            ' objSITempi is reset on every mismatch, so after the loop it is non-Nothing only when
            ' Exit For hit a matching, enabled record. This also covers an empty list.
            For Each objSITempi In FileGara.Dati
                If objSITempi.Callero = intCalleRo AndAlso objSITempi.Disable = False Then
                    Exit For
                Else
                    objSITempi = Nothing
                End If
            Next
            If objSITempi Is Nothing Then
                MessageBox.Show(LM.T("Card {0} non trovata.", strCard), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Duplicate punches are removed only for non-original reprints of a known athlete in a
            ' race file; every other case prints from CopiaArray.
            If FileGara.UsaFileObterex AndAlso originale = False AndAlso objAtleta IsNot Nothing Then
                EliminaPunzonatureDoppie(objAtleta, objSITempi)
            Else
                objSITempi.CopiaArray()
            End If
            intSituazione = SituazioneType.SituazioneNESSUNA
            shtIntermedi = 0
            If objAtleta IsNot Nothing Then intSituazione = GetSituazione(objAtleta, objSITempi, shtIntermedi, False)
            StampaTempi(intCalleRo, objSITempi, intSituazione, shtIntermedi, "", originale)
        End If
    End Sub

    ''' <summary>
    ''' Handles unhandled UI-thread exceptions with an Abort/Retry/Ignore dialog. If that dialog
    ''' itself throws, a plain message is shown and the Finally block exits in any case. result
    ''' starts as Cancel, so Retry and Ignore return and the program keeps running.
    ''' </summary>
    Private Sub UIThreadException(ByVal sender As System.Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
        Dim result As DialogResult = DialogResult.Cancel
        Try
            result = Evnovo.Windows.MsgBoxEx.ShowException(t.Exception.Message, LM.T("Errore inaspettato."), t.Exception, MessageBoxButtons.AbortRetryIgnore, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        Catch
            Try
                MessageBox.Show("Fatal Windows Forms Error", "Fatal Windows Forms Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Application.[Exit]()
            End Try
        End Try

        ' Exits the program when the user clicks Abort.
        If result = DialogResult.Abort Then
            Application.[Exit]()
        End If
    End Sub

    ''' <summary>
    ''' Copies category and status from the athlete onto the file records, once per card number.
    ''' listCard skips later records with the same card. For example, if card 123 appears at
    ''' positions 2 and 7, only the record at 2 is updated. CLA, ERR and MAN map to their codes, and
    ''' every other situation gives an empty status.
    ''' </summary>
    Private Sub CaricaCategorie()
        Dim listCard As List(Of Integer)
        Dim objAtleta As DatiAtleta

        listCard = New List(Of Integer)

        For Each obj In FileGara.Dati
            If listCard.Contains(obj.Callero) Then Continue For
            listCard.Add(obj.Callero)
            objAtleta = FindIndexAtleta(obj.Callero)
            If objAtleta Is Nothing Then Continue For
            obj.Categoria = objAtleta.Categoria
            Select Case objAtleta.Situazione
                Case Enums.TypeSituazione.CLA
                    obj.Stato = "CLA"
                Case Enums.TypeSituazione.ERR
                    obj.Stato = "ERR"
                Case Enums.TypeSituazione.MAN
                    obj.Stato = "MAN"
                Case Else
                    obj.Stato = ""
            End Select
        Next

    End Sub

    Private Sub ResetLogToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetLogToolStripMenuItem.Click
        ' Only the on-screen log text is cleared.
        If MessageBox.Show(LM.T("Cancellare il messaggi di log?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Log.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Applies only to relay races with a positive arrival time. The next leg's start time is set
    ''' to this arrival only if that runner is PAR or GAR, has no start time yet and StaffettaLancio
    ''' is False. For example, leg 1 arriving at 00:42:10 gives leg 2 a TempoPartenza of 00:42:10. A
    ''' start time already set is never overwritten.
    ''' </summary>
    Public Sub ImpostaTempiStaffetta(ByVal atleta As DatiAtleta, ByVal tempoArrivo As TimeSpan)
        Dim objStaffetta As DatiStaffetta
        Dim objNext As DatiAtleta

        If Gara Is Nothing Then Exit Sub
        If Gara.TipoGara <> TypeGara.Staffetta Then Exit Sub
        If tempoArrivo.TotalSeconds <= 0 Then Exit Sub

        objStaffetta = Gara.GetStaffetta(atleta)
        If objStaffetta Is Nothing Then
            AddLog(LM.T("L'atleta '{0}' non è associato a nessuna staffetta.", atleta.GetNome()), Color.Red.ToArgb, True, False)
        Else
            objNext = Gara.GetNextAtleta(objStaffetta, atleta)
            If objNext IsNot Nothing Then
                If objNext.Situazione = TypeSituazione.PAR Or objNext.Situazione = TypeSituazione.GAR Then
                    If objNext.TempoPartenza.TotalSeconds = 0 And objNext.StaffettaLancio = False Then
                        objNext.TempoPartenza = tempoArrivo
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each missing punch adds " - " and its text, so both missing gives " - Manca Finish - Manca
    ''' Start". The leading separator lets the result be appended to another message. The result is
    ''' empty when no race is loaded.
    ''' </summary>
    Private Function GetStringaErrore(ByVal tempi As DatiSITempi) As String
        Dim str As String = ""

        If Gara IsNot Nothing Then
            If Gara.TipoTempoFine = TypeTempoFine.SportIdent AndAlso tempi.MancaFinish Then str = str & " - " & LM.T("Manca Finish")
            If Gara.TipoTempoPartenza = TypePartenza.Sportident AndAlso tempi.MancaStart Then str = str & " - " & LM.T("Manca Start")
        End If

        Return str
    End Function

    Private Sub MnuModificaNumeroCalleRo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuModificaNumeroCalleRo.Click, tbModicaCallero.Click
        ModificaDato(Enums.TypeModifica.CalleRo)
    End Sub

    Private Sub MnuModificaCategoria_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuModificaCategoria.Click, tbModificaCategoria.Click
        ModificaDato(Enums.TypeModifica.Categoria)
    End Sub

    ''' <summary>
    ''' Tries once to load the race file and stops if it is still missing. The dialog starts from
    ''' LastCard and FileGara.ProgMod. A Nothing result means cancelled; otherwise the change goes
    ''' to the DatiModifica overload.
    ''' </summary>
    Private Sub ModificaDato(ByVal tipo As Enums.TypeModifica)
        Dim objForm As FrmModifica
        Dim objModifica As DatiModifica

        If Gara Is Nothing Then ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
        If Gara Is Nothing Then Exit Sub

        objForm = New FrmModifica(tipo, LastCard, Gara, FileGara.ProgMod)
        objForm.ShowDialog()
        If objForm.Modifica Is Nothing Then Exit Sub
        objModifica = objForm.Modifica
        ModificaDato(objModifica)
    End Sub

    ''' <summary>
    ''' Works the same way as the ModificaDato dialog, but starts from the given athlete and punch
    ''' record to edit the course.
    ''' </summary>
    Private Sub ModificaPercorso(ByVal atleta As DatiAtleta, ByVal tempi As DatiSITempi)
        Dim objForm As FrmModificaPercorso
        Dim objModifica As DatiModifica

        If Gara Is Nothing Then ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
        If Gara Is Nothing Then Exit Sub

        objForm = New FrmModificaPercorso(atleta, Gara, tempi, FileGara.ProgMod)
        objForm.ShowDialog()
        If objForm.Modifica Is Nothing Then Exit Sub
        objModifica = objForm.Modifica
        ModificaDato(objModifica)
    End Sub

    ''' <summary>
    ''' Does not check Gara before opening the dialog. On confirmation it applies the returned
    ''' change first and then returns the athlete chosen in the form; on cancel it returns Nothing.
    ''' </summary>
    Private Function CercaAtleta(ByVal callero As Integer) As DatiAtleta
        Dim objForm As FrmCercaAtleta
        Dim objMod As DatiModifica

        objForm = New FrmCercaAtleta(Gara, callero, FileGara.ProgMod)
        objForm.ShowDialog()
        If objForm.Modifica Is Nothing Then
            Return Nothing
        Else
            objMod = objForm.Modifica
            ModificaDato(objMod)
            Return objForm.Atleta
        End If

    End Function


End Class
