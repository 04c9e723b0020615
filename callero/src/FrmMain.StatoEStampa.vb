' Handles the main form's status display, event log, printer setup, reprinting and card-reader
' events. SiComm events drive the card flow. Insertion codes set blnCardIn and blnReadyToRead and
' ask the reader for the card's data. Read-complete codes call LeggiCard only while blnReadyToRead
' is set, and removal codes return the display to the Inserire state. CambiaStato is the single
' entry point for state changes: it sets the label and the status-bar icon, then calls
' CambiaImmagini to update whichever indicator the View menu selects. Ristampa makes sure the race
' file, printer and print images are ready before it looks up a card and prints it.
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility
Imports Gma.QrCodeNet
Imports System.Threading
Imports System.IO
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports System.Windows.Forms.VisualStyles
Imports Obterex.Langs
Imports Obterex.Langs.Printers
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Controlli"
    ''' <summary>
    ''' Rich text log that AddLog appends coloured lines to; ResetLogToolStripMenuItem_Click can
    ''' empty it.
    ''' </summary>
    Public WithEvents Log As System.Windows.Forms.RichTextBox
    Public WithEvents CartellaPers As System.Windows.Forms.GroupBox
    Public WithEvents UCSemaforo As UCSemaforo
    Public WithEvents UCStation As UCStation
#End Region

#Region "Log eventi"
    ''' <summary>
    ''' Appends msg in the given colour at the end of the log. A newline takes priority over usatab,
    ''' so a tab is added only when newline is False.
    ''' </summary>
    Private Sub AddLog(msg As String, color As Color, Optional newline As Boolean = True, Optional usatab As Boolean = False)

        'movePointerToTail
        Log.SelectionStart = Len(Log.Text)
        'set new forecolor
        Log.SelectionColor = color
        'add text
        If newline Then
            msg &= vbNewLine
        ElseIf usatab Then
            msg &= vbTab
        End If

        Log.SelectedText = msg
        'scroll view
        Log.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Writes to the test text box only when the FinestraTest setting is on; otherwise the message
    ''' is dropped.
    ''' </summary>
    Public Sub AddTrace(ByRef msg As String)
        If Not Impostazioni.FinestraTest Then Exit Sub
        TxtTest.Text &= msg & vbNewLine

    End Sub

    ''' <summary>
    ''' The status-bar icon index follows the state: 0 for Inserire and Rimuovere, 1 for Inserita
    ''' and Lettura, 2 for Errore, 3 for Nessuno. A value outside these cases leaves the label and
    ''' icon unchanged but still updates the indicators.
    ''' </summary>
    Private Sub CambiaStato(ByRef msg As StatoMessaggio, Optional ByRef [error] As String = "")

        Select Case msg
            Case StatoMessaggio.Nessuno
                LblMsg.Text = ""
                sbStatusBar.Items(2).Image = ListIcone.Images(3)
            Case StatoMessaggio.Inserire
                LblMsg.Text = LM.T("Inserire card...")
                sbStatusBar.Items(2).Image = ListIcone.Images(0)
            Case StatoMessaggio.Inserita
                LblMsg.Text = LM.T("Card Inserita")
                sbStatusBar.Items(2).Image = ListIcone.Images(1)
            Case StatoMessaggio.Lettura
                LblMsg.Text = LM.T("Lettura in corso...")
                sbStatusBar.Items(2).Image = ListIcone.Images(1)
            Case StatoMessaggio.Rimuovere
                LblMsg.Text = LM.T("Rimuovere card...")
                sbStatusBar.Items(2).Image = ListIcone.Images(0)
            Case StatoMessaggio.Errore
                LblMsg.Text = LM.T("Errore")
                sbStatusBar.Items(2).Image = ListIcone.Images(2)
        End Select

        CambiaImmagini(msg)

        ' A non-empty error replaces the translated label, so CambiaStato(Errore, "Timeout") shows
        ' "Timeout" instead of "Errore".
        If [error] <> "" Then LblMsg.Text = [error]
    End Sub


#End Region

#Region "Immagini"
    ''' <summary>
    ''' The three checks run in order, so if more than one menu item is checked the last one wins:
    ''' Personalizza over Stazione over Semaforo. If none is checked, visibility is left as it was.
    ''' </summary>
    Private Sub VisualizzaImmagini()
        If MnuVisualizzaSemaforo.Checked Then
            UCSemaforo.Visible = True
            UCStation.Visible = False
            CartellaPers.Visible = False
        End If
        If MnuVisualizzaStazione.Checked Then
            UCSemaforo.Visible = False
            UCStation.Visible = True
            CartellaPers.Visible = False
        End If
        If MnuVisualizzaPersonalizza.Checked Then
            UCSemaforo.Visible = False
            UCStation.Visible = False
            CartellaPers.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Shows only the image at Index among slots 0 to 2. Any index outside that range, such as the
    ''' -1 used for errors, hides all three.
    ''' </summary>
    Private Sub MostraImgPers(ByRef Index As Short)
        For i As Short = 0 To 2
            If i = Index Then
                ImgPers(i).Visible = True
            Else
                ImgPers(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Visibility is restored from the menu first, then adjusted for the state. Nessuno therefore
    ''' hides all three indicators even after VisualizzaImmagini has shown one. Inserita and Lettura
    ''' produce the same display.
    ''' </summary>
    Private Sub CambiaImmagini(ByRef msg As StatoMessaggio)
        VisualizzaImmagini()
        Select Case msg
            Case StatoMessaggio.Nessuno
                UCSemaforo.Visible = False
                UCStation.Visible = False
                CartellaPers.Visible = False

            Case StatoMessaggio.Inserire
                MostraImgPers(0)
                UCSemaforo.LedVerde()
                UCStation.CardOut()
                UCStation.MostraFrecciaDOWN()
                UCStation.MostraLedVerde()
            Case StatoMessaggio.Inserita
                MostraImgPers(1)
                UCSemaforo.LedGiallo()
                UCStation.CardIn()
                UCStation.NascondiFreccia()
                UCStation.MostraLedGiallo()
            Case StatoMessaggio.Lettura
                MostraImgPers(1)
                UCSemaforo.LedGiallo()
                UCStation.CardIn()
                UCStation.NascondiFreccia()
                UCStation.MostraLedGiallo()
            Case StatoMessaggio.Rimuovere
                MostraImgPers(2)
                UCSemaforo.LedVerde()
                UCStation.CardIn()
                UCStation.MostraFrecciaUp()
                UCStation.MostraLedVerde()
            Case StatoMessaggio.Errore
                MostraImgPers(-1)
                UCSemaforo.LedRosso()
                UCStation.CardOut()
                UCStation.NascondiFreccia()
                UCStation.MostraLedRosso()
        End Select
    End Sub

    ''' <summary>
    ''' Under Resume Next, a file that is missing or unreadable leaves that slot's previous image in
    ''' place, and loading continues with the next slot.
    ''' </summary>
    Public Sub CaricaImmaginiPersonalizzate()

        On Error Resume Next

        ImgPers(0).Image = Image.FromFile(Impostazioni.Img1)
        ImgPers(1).Image = Image.FromFile(Impostazioni.Img2)
        ImgPers(2).Image = Image.FromFile(Impostazioni.Img3)

    End Sub


#End Region


#Region "Gara"
    ''' <summary>
    ''' Clears the race data and restarts indexDati from zero.
    ''' </summary>
    Public Sub Nuovo()
        FileGara.Reset()
        indexDati = 0
    End Sub


#End Region


#Region "Stampa"

    ''' <summary>
    ''' Shows StatInGara with StatLiberi in parentheses only when StatLiberi is positive. The number
    ''' arrived is derived as StatTotali minus StatInGara. With 120 total, 15 still out and 3 free,
    ''' the label reads "Man: 15(3)" and the tooltip shows "Arrivati: 105/120".
    ''' </summary>
    Private Sub UpdateStat()
        Dim inGaraTxt As String
        If StatLiberi > 0 Then
            inGaraTxt = String.Format("({0})", StatLiberi)
        Else
            inGaraTxt = ""
        End If
        sbStatusBar.Items(1).Text = LM.T("Man: {0}{1}", StatInGara, inGaraTxt)
        sbStatusBar.Items(1).ToolTipText = LM.T("Mancanti: {0}{1} - Arrivati: {2}/{3} - Liberi: {4}", StatInGara, inGaraTxt, StatTotali - StatInGara, StatTotali, StatLiberi)
    End Sub

    ''' <summary>
    ''' Returns True when the configured printer exists. Otherwise the user picks one, and the
    ''' lookup is retried with the new name and the stored TipoPagina. If the user cancels, printing
    ''' is switched off and the stored printer name and page size are cleared.
    ''' </summary>
    Public Function CaricaDatiStampante() As Boolean
        If Not CercaStampante(FileGara.Stampante, FileGara.TipoPagina) Then
            MsgBox(LM.T("Stampante selezionata non presente. Selezionare una nuova."), vbInformation)
            ' The dialog is limited to choosing a printer; page ranges, selection and
            ' print-to-file are disabled.
            Dim pDiag As New PrintDialog
            pDiag.AllowCurrentPage = False
            pDiag.AllowSomePages = False
            pDiag.AllowSelection = False
            pDiag.AllowPrintToFile = False

            If pDiag.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileGara.Stampante = pDiag.PrinterSettings.PrinterName
                Return CercaStampante(FileGara.Stampante, FileGara.TipoPagina)
            Else
                FileGara.UsaStampante = False
                FileGara.Stampante = ""
                FileGara.TipoPagina = 0
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Matches device names after trimming and, on a match, makes that device the global Printer. A
    ''' page size of 0 keeps the printer's own paper size.
    ''' </summary>
    Private Function CercaStampante(ByRef strNome As String, ByRef intPage As Short) As Boolean
        Dim Rtn As Boolean = False

        On Error GoTo ErrTrap
        Dim pr As VB6.Printer
        For Each pr In VB6.Printers
            If Trim(pr.DeviceName) = Trim(strNome) Then
                Printer = pr
                If Not intPage = 0 Then
                    ' A paper size the printer rejects is ignored, and the printer still counts as
                    ' found.
                    On Error Resume Next
                    Printer.PaperSize = intPage
                    ' From here on, errors are no longer routed to ErrTrap but are raised to the
                    ' caller.
                    On Error GoTo 0
                End If
                Rtn = True
                Exit For
            End If
        Next pr

        ' Returning here keeps the normal path from falling into ErrTrap; that label is reached
        ' only through the error handler.
        Return Rtn

ErrTrap:
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds the logo, Deaflympics and QR images used for printing, then clears RefreshImmagini
    ''' whether or not each load succeeded. When Deaflympics is off, imgDeaflympics keeps whatever
    ''' value it had.
    ''' </summary>
    Private Sub CreaImmaginiStampa()
        If Impostazioni.UsaLogo Then

            Try
                ' Clearing the logo first means a failed load leaves no logo rather than the
                ' previous one.
                imgLogo = Nothing
                If File.Exists(Impostazioni.Logo) Then
                    ' The bitmap keeps reading its stream, so it gets an in-memory copy left open.
                    Dim fs As New MemoryStream(File.ReadAllBytes(Impostazioni.Logo))
                    imgLogo = New Bitmap(fs)
                Else
                    ' When the configured logo file is absent, the bitmap embedded in the engine
                    ' assembly is used instead.
                    imgLogo = Evnovo.Image.ImgLib.GetResImage(GetType(DatiProgetto).Assembly, "Obterex.Engine.Immagini.Pdf.bmp")
                End If
            Catch ex As Exception
            End Try
        Else
            imgLogo = Nothing
        End If

        If Impostazioni.Deaflympics Then
            Try
                imgDeaflympics = Evnovo.Image.ImgLib.GetResImage(Me.GetType.Assembly, "callero.deaflympics.png")
            Catch ex As Exception
                imgDeaflympics = Nothing
            End Try
        End If

        If Impostazioni.UsaQR Then
            Try
                ' Cleared first for the same reason as the logo: a failed QR generation prints no
                ' code.
                imgQR = Nothing
                imgQR = Gma.QrCodeNet.Utils.Instance.GetImage(Impostazioni.QR)
            Catch ex As Exception
            End Try
        Else
            imgQR = Nothing
        End If
        RefreshImmagini = False
    End Sub
#End Region


#Region "SiComm"

    ''' <summary>
    ''' Sets bSiError and reports the reader's error in both the log, in red, and the trace window.
    ''' </summary>
    Private Sub SiComm_Error(eventSender As Object, eventArgs As AxSI_Comm.__SiComm_ErrorEvent) Handles SiComm.Error
        bSiError = True
        AddLog((eventArgs.description.ToString()), Color.Red.ToArgb())
        AddTrace(LM.T("Errore: ") & eventArgs.description.ToString())
    End Sub

    ''' <summary>
    ''' Dispatches on the command code of each completed reader message; paired codes such as "70"
    ''' and "F0" are handled alike. Listed codes with no statements are ignored, just like codes
    ''' that are not listed.
    ''' </summary>
    Private Sub SiComm_ReceiveComplete(eventSender As Object, eventArgs As AxSI_Comm.__SiComm_ReceiveCompleteEvent) Handles SiComm.ReceiveComplete
        Dim s As String

        s = eventArgs.command
        Select Case s
            Case "70", "F0"
                'Set Mode 
                AddTrace("Set Mode")
            Case "71", "F1"
                'card selected
            Case "73", "83"

            Case "72", "82"
                ' no response
            Case "76", "F6"
                ' no response
            Case "77", "F7"
                ' sta introducendo la card (msg presenza card)
            Case "7E", "FE"
                ' sta introducendo la card (msg presenza card)
            Case "81"
                'no response dal master
            Case "46"
                ' la card si è mossa
                AddTrace("Card Moves")
                ' This code cannot tell insertion from removal, so it toggles on blnCardIn. A card
                ' is accepted as inserted only when SiC_No reads "CalleRo5 in".
                If blnCardIn Then
                    'card rimossa 
                    AddTrace(" --> Old protocol: Card-out")
                    blnCardIn = False
                    CambiaStato(StatoMessaggio.Inserire)
                Else
                    AddTrace(" --> Old protocol: Card5-in")
                    ' Only this exact reply string counts as a card 5 insertion; anything else
                    ' leaves blnCardIn False and starts no read.
                    If SiComm.SiC_No = "CalleRo5 in" Then
                        ' card5 inserita
                        CambiaStato(StatoMessaggio.Lettura)
                        blnReadyToRead = True
                        blnCardIn = True
                        SiComm.Read_SiC_5()
                    End If
                End If
            Case "66"
                AddTrace("Card6-in")
                ' card6  inserita
                CambiaStato(StatoMessaggio.Lettura)
                blnCardIn = True
                blnReadyToRead = True
                ' Reads card 6 with the Rd6_ControlRemove read type.
                SiComm.Read_SiC_6(SI_Comm.Card6Read_Type.Rd6_ControlRemove)
            Case "E5"
                ' card5 inserita
                AddTrace("Card5-in")
                CambiaStato(StatoMessaggio.Lettura)
                blnCardIn = True
                blnReadyToRead = True
                SiComm.Read_SiC_5()
            Case "E6"
                AddTrace("Card6-in")
                ' card6  inserita
                CambiaStato(StatoMessaggio.Lettura)
                blnCardIn = True
                blnReadyToRead = True
                SiComm.Read_SiC_6(SI_Comm.Card6Read_Type.Rd6_ControlRemove)
            ' Unlike E5 and E6, this code does not set blnCardIn, so a later "46" treats the card
            ' as not inserted.
            Case "E8"
                'cardX  inserita
                AddTrace("CardX-in")
                CambiaStato(StatoMessaggio.Lettura)
                blnReadyToRead = True
                SiComm.Read_SiC_CardX(-1)

            ' A removal always returns the display to Inserire and clears blnCardIn, whatever
            ' state came before.
            Case "E7"
                'card rimossa 
                AddTrace("Card-out")
                CambiaStato(StatoMessaggio.Inserire)
                blnCardIn = False
            ' Read-complete codes process the card only after an insertion code has set
            ' blnReadyToRead. Nothing here clears that flag afterwards.
            Case "31", "B1"
                'letto card5
                AddTrace("LeggiCard5 :" & Str(blnReadyToRead))
                If blnReadyToRead Then LeggiCard()
            Case "61", "E1"
                'letto card6
                AddTrace("LeggiCard6 :" & Str(blnReadyToRead))
                If blnReadyToRead Then LeggiCard()
            Case "EF"
                'letto cardX
                AddTrace("LeggiCardX :" & Str(blnReadyToRead))
                If blnReadyToRead Then LeggiCard()
            Case "53", "54"
                'lo inghiotte nel lettore
            Case "D3"
                ' lampeggia la spia blu sullo SI11
        End Select
    End Sub

#End Region

#Region "Processi"

    ''' <summary>
    ''' Shows the current time on status-bar item 6 using the culture's short time pattern.
    ''' </summary>
    Private Sub TimerTime_Tick(sender As Object, e As EventArgs) Handles TimerTime.Tick
        sbStatusBar.Items(6).Text = Date.Now.ToString("t")
    End Sub
    Private Sub MnuRicaricaGara_Click(sender As Object, e As EventArgs) Handles MnuRicaricaGara.Click, tbRicarica.Click
        RicaricaFileGara()
    End Sub
    ''' <summary>
    ''' Does nothing and logs nothing unless the race uses an Obterex file.
    ''' </summary>
    Private Sub RicaricaFileGara()
        If FileGara.UsaFileObterex Then
            ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)

            AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb())
        End If
    End Sub

    Private Sub MnuRistampa_Click(sender As Object, e As EventArgs) Handles MnuRistampa.Click
        Ristampa(False)
    End Sub

    Private Sub MnuRistampaOriginale_Click(sender As Object, e As EventArgs) Handles MnuRistampaOriginale.Click
        Ristampa(True)
    End Sub

    ''' <summary>
    ''' Reprints one card's results. With originale True, duplicate punches are not removed, so the
    ''' data is printed as read.
    ''' </summary>
    Private Sub Ristampa(originale As Boolean)
        If FileGara.UsaFileObterex AndAlso Gara Is Nothing Then
            Try
                ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try

        End If

        If Not FileGara.UsaStampante Then
            MessageBox.Show(LM.T("Selezionare una stampante in 'Modifica -> Configurazione...'"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Whenever bytStato is anything other than 2, the printer lookup and the print images are
        ' rebuilt before printing.
        If Not bytStato = 2 Then
            CaricaDatiStampante()
            CreaImmaginiStampa()
        End If

        Dim str As String = InputBox(LM.T("Inserire codice si-card da ristampare."), LM.T("Ristampa"))
        ' A cancelled or empty input box ends the reprint with no message.
        If String.IsNullOrEmpty(str) Then Exit Sub

        ' Input is converted to an integer, with 0 passed as the default for the conversion.
        Dim callero As Integer = Evnovo.Utils.Instance.ConvertTo(Of Integer)(str, 0)
        Dim atleta As DatiAtleta = FindIndexAtleta(callero)
        Dim tempi As Obterex.Engine.Dati.DatiSITempi = Nothing
        ' The first enabled record for the card wins; later records with the same card number are
        ' ignored.
        For Each t In FileGara.Dati
            If t.Callero = callero AndAlso Not t.Disable Then
                tempi = t
                Exit For
            End If
        Next

        If tempi Is Nothing Then
            MessageBox.Show(LM.T("Card {0} non trovata.", str), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Duplicate punches are removed only for Obterex races, non-original reprints and known
        ' athletes. Every other case works on tempi.CopiaArray instead.
        If FileGara.UsaFileObterex AndAlso Not originale AndAlso atleta IsNot Nothing Then EliminaPunzonatureDoppie(atleta, tempi) Else tempi.CopiaArray()
        Dim sit As SituazioneType = SituazioneType.SituazioneNESSUNA
        Dim posizione As Short = 0
        ' A card with no matching athlete is printed with SituazioneNESSUNA and position 0.
        If Not atleta Is Nothing Then sit = GetSituazione(atleta, tempi, posizione, False)
        StampaTempi(callero, tempi, sit, posizione, "", originale)
    End Sub

#End Region

#Region "UI"
    ''' <summary>
    ''' Reports an unhandled UI-thread exception and exits only if the user chooses Abort. If the
    ''' report dialog itself fails, a plain fatal message is shown, and the Finally block exits the
    ''' application even if that message fails too.
    ''' </summary>
    Private Sub UIThreadException(ByVal sender As Object, ByVal t As System.Threading.ThreadExceptionEventArgs)
        Dim result As DialogResult = DialogResult.Cancel
        Try

            result = Evnovo.Windows.MsgBoxEx.ShowException(t.Exception.Message, LM.T("Errore inaspettato."), t.Exception)
        Catch
            Try
                MessageBox.Show("Fatal Windows Forms Error", "Fatal Windows Forms Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Finally
                Application.Exit()
            End Try

        End Try

        ' Exit the program if the user clicks Abort.
        If result = DialogResult.Abort Then Application.Exit()

    End Sub


#End Region

#Region "Gara Staffette"
    ''' <summary>
    ''' Copies each athlete's category and status into the race data. Only the first record for each
    ''' card number is updated, and cards with no matching athlete are left untouched. Any situation
    ''' other than CLA, ERR or MAN gives an empty status.
    ''' </summary>
    Private Sub CaricaCategorie()
        Dim sicarddone As New List(Of Integer)
        For Each t In FileGara.Dati
            If sicarddone.Contains(t.Callero) Then Continue For
            sicarddone.Add(t.Callero)
            Dim atleta = FindIndexAtleta(t.Callero)
            If atleta Is Nothing Then Continue For
            t.Categoria = atleta.Categoria
            Select Case atleta.Situazione
                Case TypeSituazione.CLA
                    t.Stato = "CLA"
                Case TypeSituazione.ERR
                    t.Stato = "ERR"
                Case TypeSituazione.MAN
                    t.Stato = "MAN"
                Case Else
                    t.Stato = ""
            End Select
        Next
    End Sub

    Private Sub ResetLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetLogToolStripMenuItem.Click
        Dim r = MessageBox.Show(LM.T("Cancellare il messaggi di log?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If r = Windows.Forms.DialogResult.Yes Then Log.Text = ""
    End Sub

    ''' <summary>
    ''' Acts only in relay races with a positive arrival time. It gives the next leg its start time
    ''' from this arrival, provided that runner is NPA or PAR, has no start time yet and is not
    ''' StaffettaLancio. For example, if leg 1 finishes at 00:42:10, a leg 2 runner still at zero
    ''' starts at 00:42:10. A start time already set is never overwritten.
    ''' </summary>
    Public Sub ImpostaTempiStaffetta(atleta As DatiAtleta, tempoArrivo As TimeSpan)
        If Gara Is Nothing Then Exit Sub
        If Not Gara.TipoGara = TypeGara.Staffetta Then Exit Sub
        If tempoArrivo.TotalSeconds <= 0 Then Exit Sub
        Dim staffetta = Gara.GetStaffetta(atleta)
        If staffetta Is Nothing Then
            AddLog(LM.T("L'atleta '{0}' non è associato a nessuna staffetta.", atleta.GetNome()), Color.Red.ToArgb)
            Exit Sub
        End If

        Dim atleta2 = Gara.GetNextAtleta(staffetta, atleta)

        If atleta2 IsNot Nothing AndAlso (atleta2.Situazione = TypeSituazione.NPA Or atleta2.Situazione = TypeSituazione.PAR) Then
            If atleta2.TempoPartenza.TotalSeconds = 0 And Not atleta2.StaffettaLancio Then atleta2.TempoPartenza = tempoArrivo
        End If
    End Sub


    ''' <summary>
    ''' Returns an empty string when no race is loaded. When both checks apply, the result is " -
    ''' Manca Finish - Manca Start". Each part is added only when the race times that point with
    ''' SportIdent and the punch is missing.
    ''' </summary>
    Private Function GetStringaErrore(tempi As Obterex.Engine.Dati.DatiSITempi) As String
        Dim str As String = ""
        If Not Gara Is Nothing Then
            If Gara.TipoTempoFine = TypeTempoFine.SportIdent AndAlso tempi.MancaFinish Then
                str &= " - " & LM.T("Manca Finish")
            End If
            If Gara.TipoTempoPartenza = TypePartenza.Sportident AndAlso tempi.MancaStart Then
                str &= " - " & LM.T("Manca Start")
            End If
        End If

        Return str

    End Function
#End Region

#Region "Modifica"

    Private Sub MnuModificaNumeroCalleRo_Click(sender As Object, e As EventArgs) Handles MnuModificaNumeroCalleRo.Click, tbModicaCallero.Click
        ModificaDato(TypeModifica.CalleRo)
    End Sub
    Private Sub MnuModificaCategoria_Click(sender As Object, e As EventArgs) Handles MnuModificaCategoria.Click, tbModificaCategoria.Click
        ModificaDato(TypeModifica.Categoria)
    End Sub
    ''' <summary>
    ''' Loads the race file if needed and gives up silently if there is still no race. If the dialog
    ''' returns no change, nothing is applied.
    ''' </summary>
    Private Sub ModificaDato(tipo As TypeModifica)
        If Gara Is Nothing Then ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
        If Gara Is Nothing Then Exit Sub

        Dim frm As New FrmModifica(tipo, LastCard, Gara, FileGara.ProgMod)
        frm.ShowDialog()
        If frm.Modifica Is Nothing Then Exit Sub

        ModificaDato(frm.Modifica)

    End Sub
    ''' <summary>
    ''' Follows the same load-then-dialog pattern as ModificaDato, for editing an athlete's course
    ''' against the card's times.
    ''' </summary>
    Private Sub ModificaPercorso(atleta As DatiAtleta, tempi As DatiSITempi)
        If Gara Is Nothing Then ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
        If Gara Is Nothing Then Exit Sub

        Dim frm As New FrmModificaPercorso(atleta, Gara, tempi, FileGara.ProgMod)
        frm.ShowDialog()
        If frm.Modifica Is Nothing Then Exit Sub

        ModificaDato(frm.Modifica)
    End Sub
    ''' <summary>
    ''' Returns the chosen athlete only after its change has been applied, and Nothing if the dialog
    ''' made no change. Unlike the two methods above, it does not load the race file first.
    ''' </summary>
    Private Function CercaAtleta(callero As Integer) As DatiAtleta
        Dim frm As New FrmCercaAtleta(Gara, callero, FileGara.ProgMod)
        frm.ShowDialog()
        If frm.Modifica Is Nothing Then Return Nothing

        ModificaDato(frm.Modifica)

        Return frm.Atleta
    End Function
#End Region

#Region "Variabili"

#End Region
End Class
