' Handles menu commands for the main form. Most handlers open a dialog modally or hand the current
' race to a print, Excel or XML export, and many first call SincronizzaFile and stop if it returns
' False. Two tool windows are kept as single MDI children: the form field is cleared by its
' FormClosed handler so a later click can open a new one. A local chat link shares TcpSocket and
' ChatPort: StartChat creates the socket and launches the chat process, MessageChat learns the
' chat's port from a "##PORT" message and forwards everything else to the web server, and StopChat
' can only reach the chat after that port has arrived. Other handlers edit athletes in bulk: they
' remap society codes and set, clear or remove vacant "{Libero}" entries.
Imports System.IO
Imports System.Windows.Forms
Imports Evnovo.Net
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Plugins
Imports Obterex.Impex
Imports Obterex.Net
Imports System.Xml
Imports Evnovo.Windows
Imports Ionic.Zip

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Istanza Statica "
#End Region

    ''' <summary>
    ''' Holds the one open automatic import window. It is set by mnuImportaCaenAuto_Click and reset
    ''' to Nothing by FrmCaenClosed, so it is non-Nothing exactly while that window is open.
    ''' </summary>
    Private DlgCaen As FrmImportaCaenAuto
    ''' <summary>
    ''' Path of the plugin dll picked on the first GraphTV test click. It stays set for the rest of
    ''' the session, so the file dialog appears only once.
    ''' </summary>
    Private TvTest As String

    Private Sub mnuMDSocieta_Click(sender As Object, e As EventArgs) Handles mnuMDSocieta.Click
        Dim frm As New frmSocietaMD
        frm.ShowDialog()
    End Sub

    Private Sub mnuMDUtilitaWebServer_Click(sender As Object, e As EventArgs) Handles mnuMDUtilitaWebServer.Click, mnuStatoWebServer.Click
        ' Acts as a single-instance guard: while the window is open the field is non-Nothing and a
        ' second click does nothing.
        If DlgIndirizziIp IsNot Nothing Then
            Exit Sub
        End If
        DlgIndirizziIp = New frmIndirizziIp
        ' Without this handler the field would never return to Nothing, and the window could not
        ' be opened again after it is closed.
        AddHandler DlgIndirizziIp.FormClosed, AddressOf FrmIndirizziIpClosed
        DlgIndirizziIp.MdiParent = Me
        DlgIndirizziIp.Show()
        ' The position is set after Show, which places the child at the top-left of the MDI area,
        ' 30 pixels down.
        DlgIndirizziIp.Top = 30
        DlgIndirizziIp.Left = 0
    End Sub

    Private Sub FrmIndirizziIpClosed(sender As Object, e As FormClosedEventArgs)
        DlgIndirizziIp = Nothing
    End Sub


    Private Sub TimerLic_Tick(sender As Object, e As EventArgs) Handles TimerLic.Tick
        ' Runs when the licence timer fires. After the message is acknowledged, End stops the
        ' whole application at once.
        MessageBox.Show(LM.T("Il tempo di prova è scaduto, l'applicazione verrà chiusa."), LM.T("DEMO"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End
    End Sub


    Private Sub TimerTest_Tick(sender As Object, e As EventArgs) Handles TimerTest.Tick
    End Sub

    ''' <summary>
    ''' Reads the text of the act/key node from the activation file. Any failure gives an empty
    ''' string: the file is missing, the XML will not load, or the node is absent (SelectSingleNode
    ''' returns Nothing, so InnerText throws).
    ''' </summary>
    Private Function GetKey() As String
        Try
            Dim xDoc As New XmlDocument
            xDoc.Load(MyEngine.Instance.FileAttivazione)
            Dim xKey As XmlNode
            xKey = xDoc.SelectSingleNode("act/key")
            Return xKey.InnerText
        Catch ex As Exception
            Return ""
        End Try

    End Function

    Private Sub mnuPregaraGrigliaACaccia_Click(sender As Object, e As EventArgs) Handles mnuPregaraGrigliaACaccia.Click
        Dim frm As New FrmGrigliaCaccia
        frm.ShowDialog()
    End Sub

    Private Sub BusteLoghiToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim fileName As String
        ' GetTempFileName creates a .tmp file, and appending ".pdf" gives a new path next to it.
        ' The PDF is written there and then opened with the program associated with .pdf.
        fileName = Path.GetTempFileName & ".pdf"
        ExpPDF2.Instance.ExpPDFBusteSocietaLoghi(fileName, True, True, False)
        Process.Start(fileName)
    End Sub

    Private Sub TestLoghiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestLoghiToolStripMenuItem.Click
        FisoWeb.Instance.ScaricaLoghi()
    End Sub


    Private Sub mnuStampeBusteSocietaLoghi_Click(sender As Object, e As EventArgs) Handles mnuStampeBusteSocietaLoghi.Click, mnuMDBusteSocietaLoghi.Click
        Dim frm As New frmStampaBuste(True)
        frm.ShowDialog()

    End Sub

    Private Sub mnuESportaXlsElencoSocieta_Click(sender As Object, e As EventArgs) Handles mnuESportaXlsElencoSocieta.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.ElencoSocieta, LM.T("ElencoSocietà"))
    End Sub

    Private Sub mnuMDQuoteElencoSocieta_Click(sender As Object, e As EventArgs) Handles mnuMDQuoteElencoSocieta.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.ElencoSocieta, LM.T("ElencoSocietà"))
    End Sub


    Private Sub mnuMDElencoSocietaQuote_Click(sender As Object, e As EventArgs) Handles mnuMDElencoSocietaQuote.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.ElencoSocietaMD, LM.T("ElencoSocietà"))
    End Sub

    Private Sub mnuMDSpostaQuote_Click(sender As Object, e As EventArgs) Handles mnuMDSpostaQuote.Click
        If MessageBox.Show(LM.T("Questa funzione sposta le quote dalle singole gare per stampare una ricevuta unica.") & vbNewLine &
                           LM.T("In una gara Multidays non è consigliabile utilizzare questa funzione in quanto le quote sono calcolate in maniera differente") & vbNewLine &
                           LM.T("Continuare?"), LM.T("Sposta Quote"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim count As Integer
                ' SpostaQuoteMD returns a count that selects the message. If it is above zero, the
                ' message includes the count of entries left out of the receipts. If it is zero, a
                ' plain completion message is shown. A negative value shows nothing.
                count = MyEngine.Instance.Progetto.SpostaQuoteMD()
                If count > 0 Then
                    MessageBox.Show(MyEngine.Instance.LM.T("Completato. Per gli atleti iscritti solo nella gara singola non risulteranno nelle ricevute ({0} iscrizioni)", count), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ElseIf count = 0 Then
                    MessageBox.Show(MyEngine.Instance.LM.T("Completato", count), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                MsgBoxEx.ShowException(ex)
            End Try
        End If

    End Sub

    Private Sub mnuMDStatisticheCategorie_Click(sender As Object, e As EventArgs) Handles mnuMDStatisticheCategorie.Click
        StampePdf.Instance.StampaStatisticheCategorieMD()

    End Sub

    Private Sub ChatToolStripMenuItem_Click(sender As Object, e As EventArgs)
        StartChat()
    End Sub

    ''' <summary>
    ''' The socket is created and its MessageEvent handler attached only once, so repeated calls
    ''' never stack handlers. The chat process is launched only when no process named Obterex.Chat is
    ''' running, and it receives the socket's port on its command line. Any failure is swallowed and
    ''' the chat simply does not start.
    ''' </summary>
    Private Sub StartChat()
        Try
            ' The socket is created on the first call only. Later calls reuse it, so TcpSocket
            ' stays set for the life of the form.
            If TcpSocket Is Nothing Then
                Dim sock As New TcpIp
                sock.OpenPort(2200, False, True)
                TcpSocket = sock
                AddHandler TcpSocket.MessageEvent, AddressOf MessageChat
            End If
            If Process.GetProcessesByName("Obterex.Chat").Length <= 0 Then
                ' The chat is given the socket's Port as its only argument, so it knows where to
                ' send messages back to this form.
                Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "Obterex.Chat.exe"), $"{TcpSocket.Port}")
                ' Two 100 ms pauses with message pumping in between give the new process about 200
                ' ms to start while the UI keeps processing events.
                Threading.Thread.Sleep(100)
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                Application.DoEvents()

            End If

        Catch ex As Exception
            Return
        End Try

    End Sub

    ''' <summary>
    ''' Nothing is sent unless the socket exists and an Obterex.Chat process is running. Send errors
    ''' are ignored.
    ''' </summary>
    Private Sub StopChat()
        If TcpSocket Is Nothing Then
            Return
        End If
        If Process.GetProcessesByName("Obterex.Chat").Length <= 0 Then
            Return
        End If
        Try
            ' ChatPort is whatever the chat last reported through a "##PORT" message in
            ' MessageChat. Until one arrives, the exit command goes to the field's current value.
            TcpSocket.SendAsync("127.0.0.1", ChatPort, "##exit")
        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' Raised by TcpSocket for each incoming message. The raw text is wrapped in DatiChatMsg, and
    ''' only its Msg part is inspected.
    ''' </summary>
    Private Sub MessageChat(client As System.Net.EndPoint, message As String)
        Dim msg As DatiChatMsg = New DatiChatMsg(message)
        If msg.Msg.StartsWith("##PORT") Then
            ' The marker is stripped and the rest is converted. For example, "##PORT5001" leaves
            ' "5001". The current ChatPort is passed to ConvertTo along with that text.
            ChatPort = Evnovo.Utils.Instance.ConvertTo(msg.Msg.Replace("##PORT", ""), ChatPort)
        Else
            ' Every ordinary chat message goes to the HTTP server. This is why starting the chat
            ' from the menu requires the web server to be running.
            ORHttpServer.AddMessage(msg)
        End If

    End Sub

    Private Sub mnuEseguiObterexChat_Click(sender As Object, e As EventArgs) Handles mnuEseguiObterexChat.Click
        ' Refuses to start the chat without a web server, because MessageChat forwards messages
        ' through ORHttpServer.
        If ORHttpServer.Server Is Nothing Then
            MessageBox.Show(LM.T("Impossibile avviare chat, webserver non attivo"), LM.T("Chat"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return

        End If

        StartChat()
    End Sub

    Private Sub mnuMDListaIscrittiSoc_Click(sender As Object, e As EventArgs) Handles mnuMDListaIscrittiSoc.Click
        With StampePdf.Instance
            ' Differs from the company list print below only in the last argument (False here,
            ' True there), and it does not call SincronizzaFile first.
            .StampaGriglieSocieta(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina(), False, False, False, False)
        End With

    End Sub

    Private Sub mnuMDEsportaPDFListaIscritti_Click(sender As Object, e As EventArgs) Handles mnuMDEsportaPDFListaIscritti.Click, mnuMDStampeGriglieListaIscritti.Click
        If Not SincronizzaFile() Then
            Exit Sub
        End If

        StampePdf.Instance.StampaListaIscritti(True, Nothing, True)

    End Sub

    ''' <summary>
    ''' Gives every society code of 10000 or more a compact code, starting at 2002 because i is
    ''' incremented before it is used. For example, codes 10500, 12000 and 10500 become 2002, 2003
    ''' and 2002. The dictionary keeps repeats of an original code on the same new value within one
    ''' run. Codes below 10000 are left as they are.
    ''' </summary>
    Private Sub CodiceSocietàOOLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CodiceSocietàOOLToolStripMenuItem.Click, CodiceSocietàOOLToolStripMenuItem1.Click
        Dim i As Integer = 2001
        Dim dict As New Dictionary(Of Integer, Integer)

        For Each a In Gara.Atleti.Values
            If a.CodiceSocieta >= 10000 Then
                If Not dict.ContainsKey(a.CodiceSocieta) Then
                    i = i + 1
                    dict(a.CodiceSocieta) = i
                End If
                a.CodiceSocieta = dict(a.CodiceSocieta)
            End If
        Next
    End Sub

    Private Sub mnuMDCalleRoANoleggio_Click(sender As Object, e As EventArgs) Handles mnuMDCalleRoANoleggio.Click
        Dim frm As New FrmGestioneCalleRo
        frm.ShowDialog()

    End Sub

    Private Sub mnuMDExcelPersonalizzato_Click(sender As Object, e As EventArgs) Handles mnuMDExcelPersonalizzato.Click
        Dim frm As New FrmEsportaExcel
        frm.ShowDialog()

    End Sub

    Private Sub GraphTVTESTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphTVTESTToolStripMenuItem.Click
        If String.IsNullOrEmpty(TvTest) Then
            Dim dlg As New OpenFileDialog
            dlg.Filter = "Dll|*.dll"
            If dlg.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            TvTest = dlg.FileName
        End If
        'Copio la dll in un file temporaneo
        Dim tmp As String = Path.GetTempFileName
        ' Each run makes a fresh copy, so a rebuilt dll at the remembered path is picked up on the
        ' next click. The plugin is always run as the class GraphTV.Test from that copy.
        File.Copy(TvTest, tmp, True)
        Dim xPlugin As New DatiPlugin
        xPlugin.Classe = "GraphTV.Test"
        xPlugin.Dll = tmp
        PluginManager.Instance.Esegui(xPlugin)


    End Sub

    Private Sub mnuImportaArgeAlp_Click(sender As Object, e As EventArgs) Handles mnuImportaArgeAlp.Click
        Dim frm As New FrmImportaArgeAlp
        frm.ShowDialog()
    End Sub

    Private Sub mnuClassificaArgeAlp_Click(sender As Object, e As EventArgs) Handles mnuClassificaArgeAlp.Click
        Dim frm As New FrmClassificaArgeAlp
        frm.ShowDialog()
    End Sub

    Private Sub mnuEseguiSymbols_Click(sender As Object, e As EventArgs) Handles mnuEseguiSymbols.Click
        Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "Obterex.Symbols.exe"))

    End Sub

    Private Sub mnuStampaDescrizionePunti_Click(sender As Object, e As EventArgs) Handles mnuStampaDescrizionePunti.Click
        Dim frm As New FrmStampaSymbols
        frm.ShowDialog()
    End Sub

    Private Sub mnuDescrizionePuntiMD_Click(sender As Object, e As EventArgs) Handles mnuDescrizionePuntiMD.Click
        Dim frm As New FrmStampaSymbolsMD
        frm.ShowDialog()
    End Sub

    Private Sub mnuStampaClassificaGruppo_Click(sender As Object, e As EventArgs) Handles mnuStampaClassificaGruppo.Click
        StampaClassificaPerPartenza()
    End Sub


    Private Sub mnuImportaCaenMDB_Click(sender As Object, e As EventArgs) Handles mnuImportaCaenMDB.Click
        Dim frm As New FrmImportaCaen
        frm.ShowDialog()
    End Sub

    Private Sub mnuEseguiModalitaLite_Click(sender As Object, e As EventArgs) Handles mnuEseguiModalitaLite.Click
        ' The menu text always names the mode the click would switch to. AbilitazioniMenu is
        ' called after each change so the menu enablement follows the new Lite value.
        If Not Lite Then
            If MessageBox.Show(LM.T("Passare alla modalità Lite?" & vbNewLine &
                                    LM.T("(Una volta attivata per tornare alla modalità Normale basta riavviare il programma)")), LM.T("Modalità Lite"),
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Lite = True
                AbilitazioniMenu()
                mnuEseguiModalitaLite.Text = LM.T("Modalità Normale")

            End If
        Else
            If MessageBox.Show(LM.T("Passare alla modalità Normale?"), LM.T("Modalità Normale"),
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Lite = False
                AbilitazioniMenu()
                mnuEseguiModalitaLite.Text = LM.T("Modalità Lite")
            End If
        End If

    End Sub

    Private Sub MnuImportaRadioSenderCSV_Click(sender As Object, e As EventArgs) Handles MnuImportaRadioSenderCSV.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "File CSV (*.csv)|*.csv"
        If dlgOpen.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            Dim l As List(Of DatiErrore)
            ' ImportaFile returns a list of per-row problems. A non-empty list is shown in the log
            ' form, and an empty list counts as success. Exceptions from opening or parsing the
            ' file go to the error box instead.
            l = ImportRadioSender.Instance.ImportaFile(dlgOpen.FileName)
            If l.Count > 0 Then
                Dim f As New FrmLog(l)
                f.ShowDialog()

            Else
                MessageBox.Show(LM.T("File importato"), LM.T("RadioSender"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file"), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub mnuExcelTrofeoLombardia_Click(sender As Object, e As EventArgs) Handles mnuExcelTrofeoLombardia.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaTL, "ClassificaTL")
    End Sub

    Private Sub mnuExcelTrofeoLombardiaDB_Click(sender As Object, e As EventArgs) Handles mnuExcelTrofeoLombardiaDB.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaTLDB, "ClassificaTLDB")
    End Sub

    Private Sub mnuImportaCaenAuto_Click(sender As Object, e As EventArgs) Handles mnuImportaCaenAuto.Click
        ' Uses the same single-instance pattern as the IP address window: the field is non-Nothing
        ' while the window is open and is cleared by FrmCaenClosed.
        If DlgCaen IsNot Nothing Then
            Exit Sub
        End If
        DlgCaen = New FrmImportaCaenAuto
        AddHandler DlgCaen.FormClosed, AddressOf FrmCaenClosed
        DlgCaen.MdiParent = Me
        DlgCaen.Show()
        DlgCaen.Top = 30
        DlgCaen.Left = 0

    End Sub
    Private Sub FrmCaenClosed(sender As Object, e As FormClosedEventArgs)
        DlgCaen = Nothing
    End Sub

    Private Sub mnuExcelClassificaAccorpate_Click(sender As Object, e As EventArgs) Handles mnuEsportaExcelClassificaAccorpate.Click
        ' A Normale race exports the plain merged ranking. Every other TipoGara value uses the
        ' score variant, under the same default file name.
        If Gara.TipoGara = TypeGara.Normale Then
            SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaAccorpata, "ClassificaAccorpate")
        Else
            SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaAccorpataScore, "ClassificaAccorpate")
        End If
    End Sub

    Private Sub mnuEseguiRadioSender_Click(sender As Object, e As EventArgs) Handles mnuEseguiRadioSender.Click
        Dim sf As String
        ' The first choice is the copy in the data folder. If it is missing, the bundled zip is
        ' extracted there and the file is checked again. If it is still absent, the copy beside
        ' the application is started instead.
        sf = Path.Combine(MyEngine.Instance.CartellaDati, "RadioSender/RadioSender.exe")
        If Not File.Exists(sf) Then
            DeZipRadioSender()
            If Not File.Exists(sf) Then
                sf = Path.Combine(My.Application.Info.DirectoryPath, "RadioSender.exe")
            End If
        End If
        Process.Start(sf)

    End Sub
    ''' <summary>
    ''' Extracts the bundled zip into the RadioSender subfolder of the data folder and overwrites
    ''' existing files. Without the zip it returns at once. Any extraction error is ignored, and the
    ''' caller then checks for the executable itself.
    ''' </summary>
    Private Sub DeZipRadioSender()
        Dim zip As String
        zip = Path.Combine(My.Application.Info.DirectoryPath, "RadioSender.zip")
        If Not File.Exists(zip) Then
            Exit Sub
        End If
        Try
            Dim sf As String
            sf = Path.Combine(MyEngine.Instance.CartellaDati, "RadioSender")
            If Not Directory.Exists(sf) Then
                Directory.CreateDirectory(sf)
            End If
            Using zipFile As ZipFile = ZipFile.Read(zip)
                zipFile.ExtractAll(sf, ExtractExistingFileAction.OverwriteSilently)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnuImpostazioniGara_Click(sender As Object, e As EventArgs) Handles mnuImpostazioniGara.Click
        Dim frm As New FrmImpostazioniGara
        frm.ShowDialog()
    End Sub

    Private Sub mnuEseguiObterexIscrizioni_Click(sender As Object, e As EventArgs) Handles mnuEseguiObterexIscrizioni.Click
        Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "Obterex.Iscrizioni.exe"))
    End Sub

    Private Sub mnuStampeSocietaListaIscritti_Click(sender As Object, e As EventArgs) Handles mnuStampeSocietaListaIscritti.Click
        If Not SincronizzaFile() Then
            Exit Sub
        End If
        With StampePdf.Instance
            .StampaGriglieSocieta(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina(), False, False, False, True)
        End With

    End Sub

    Private Sub mnuStampaEtichetteLabelWriter_Click(sender As Object, e As EventArgs) Handles mnuStampaEtichetteLabelWriter.Click
        Dim frm As New FrmEtichetteDymo
        frm.ShowDialog()
    End Sub


    Private Sub mnuStampeGrigliaPartenzeLibere_Click(sender As Object, e As EventArgs) Handles mnuStampeGrigliaPartenzeLibere.Click
        Dim frm As New FrmOrdineStampa(True)
        If frm.ShowDialog() = DialogResult.OK Then
            StampePdf.Instance.StampaGrigliePartenzeLibere(frm.Ordine, frm.RagruppaCategoria)
        End If
    End Sub

    Private Sub PettoraliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PettoraliToolStripMenuItem.Click
        ' CopiaTempiPartenza runs before the bib form opens, so the form works on the data after
        ' that step. The multi-day bib command below does the same.
        CopiaTempiPartenza()
        Dim f As New FrmPettorali2
        f.ShowDialog()
    End Sub

    Private Sub mnuEsportaIof203Risultati_Click(sender As Object, e As EventArgs) Handles mnuEsportaIof203Risultati.Click
        ' The race is synchronised before the save dialog opens. Cancelling the dialog writes
        ' nothing, and any export error is shown with the chosen message title.
        If Not SincronizzaFile() Then
            Return
        End If
        Try
            Dim dlgSave As New SaveFileDialog
            dlgSave.Filter = LM.T("ResultList IOF 2.0.3 (*.xml)|*.xml")
            If dlgSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Return
            End If
            ExportIof203.Instance.ExportResults(dlgSave.FileName, Gara)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub mnuMDStampaPettorali5Giorni_Click(sender As Object, e As EventArgs) Handles mnuMDStampaPettorali5Giorni.Click
        CopiaTempiPartenza()
        Dim f As New FrmPettorali2
        f.ShowDialog()
    End Sub

    Private Sub VacantiTardiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VacantiTardiToolStripMenuItem.Click
        For Each atleta In Gara.Atleti.Values
            ' Only an exact surname of "{Libero}" marks an athlete vacant. Then every vacant
            ' athlete, including ones already vacant before this click, gets ModGriglia No. For
            ' example, a vacant athlete named Rossi keeps Vacante and loses its grid mode.
            If atleta.Cognome = "{Libero}" Then
                atleta.Vacante = True
            End If
            If atleta.Vacante Then
                atleta.ModGriglia = TypeGriglia.No
            End If
        Next
    End Sub

    Private Sub mnuMDCopiaFileGara_Click(sender As Object, e As EventArgs) Handles mnuMDCopiaFileGara.Click
        mnuUtilitaCopieFileGara_Click(sender, e)
    End Sub

    Private Sub mnuStampaGrigliePerSocieta_Click(sender As Object, e As EventArgs) Handles mnuStampaGrigliePerSocieta.Click
        If Not SincronizzaFile() Then
            Exit Sub
        End If
        CopiaTempiPartenza()
        ' Synchronises first and copies starting times, then prints all societies. The next
        ' handler prints only the societies picked in FrmSocietaEx.
        StampePdf.Instance.StampaGriglieSocietaMD(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina())
    End Sub

    Private Sub mnuStampaGrigliePerSocietaSel_Click(sender As Object, e As EventArgs) Handles mnuStampaGrigliePerSocietaSel.Click
        If Not SincronizzaFile() Then
            Exit Sub
        End If
        Dim frm As New FrmSocietaEx
        If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        CopiaTempiPartenza()
        StampePdf.Instance.StampaGriglieSocietaMD(False, frm.Societa, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina())
    End Sub

    Private Sub cmdStampaGrigliaCategoria_Click(sender As Object, e As EventArgs) Handles cmdStampaGrigliaCategoria.Click
        ' The category is chosen before SincronizzaFile runs, so cancelling or choosing no
        ' category leaves the file untouched.
        Dim frm As New FrmSelCategorie
        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        If frm.Categoria Is Nothing Then
            Exit Sub
        End If
        If Not SincronizzaFile() Then
            Exit Sub
        End If
        CopiaTempiPartenza()
        StampePdf.Instance.StampaGriglieMD(False, frm.Categoria, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina(), True)

    End Sub

    Private Sub ControllaVacantiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControllaVacantiToolStripMenuItem.Click
        For Each atleta In Gara.Atleti.Values
            If atleta.Vacante Then
                ' Contains is used here rather than equality. Vacant athletes whose surname merely
                ' includes "{Libero}" stay vacant, and all other vacant athletes are cleared.
                If Not atleta.Cognome.Contains("{Libero}") Then
                    atleta.Vacante = False
                End If
            End If
        Next

    End Sub

    Private Sub ControlloVacantiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControlloVacantiToolStripMenuItem.Click
        ' First clears Vacante the same way as ControllaVacanti. Then it deletes every athlete
        ' whose full name contains "{Libero}".
        Dim l As New List(Of DatiAtleta)
        Dim at As DatiAtleta
        For Each atleta In Gara.Atleti.Values
            at = atleta
            If at.Vacante Then
                If Not at.Cognome.Contains("{Libero}") Then
                    at.Vacante = False
                End If
            End If
        Next
        For Each atleta In Gara.Atleti.Values
            at = atleta
            If at.NomeCompleto.Contains("{Libero}") Then
                l.Add(at)
            End If
        Next
        ' Removal is done from a separate list because removing from Gara.Atleti while looping
        ' over its Values would invalidate the enumerator. Each athlete is removed under its own
        ' MyId.
        For Each atleta In l
            Gara.Atleti.Remove(atleta.MyId)
        Next


    End Sub

    Private Sub StatisticheNazioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StatisticheNazioniToolStripMenuItem.Click
        ' Counts athletes per NazioneSocieta, adding a zero entry the first time a nation is seen.
        ' For example, ITA, ITA, SUI gives ITA 2 and SUI 1.
        Dim dict As New Dictionary(Of String, Integer)
        For Each at In Gara.Atleti.Values
            If Not dict.ContainsKey(at.NazioneSocieta) Then
                dict(at.NazioneSocieta) = 0
            End If
            dict(at.NazioneSocieta) += 1
        Next
        Dim s As String
        s = ""
        ' Builds one text segment per nation from the counts, in the dictionary's enumeration
        ' order.
        For Each n In dict.Keys
            s = $"{s} {n} {dict(n)}\r\n"

        Next

    End Sub

    Private Sub mnuMDStatisticheNazioni_Click(sender As Object, e As EventArgs) Handles mnuMDStatisticheNazioni.Click
        StampePdf.Instance.StampaStatisticheNazioni()
    End Sub

    Private Sub mnuStampeStatisticheNazioni_Click(sender As Object, e As EventArgs) Handles mnuStampeStatisticheNazioni.Click
        StampePdf.Instance.StampaStatisticheNazioni()

    End Sub

    Private Sub mnuUtilitaAbbinamentoCategorieProva_Click(sender As Object, e As EventArgs) Handles mnuUtilitaAbbinamentoCategorieProva.Click
        Dim f As New frmCategorieProva
        ' ModificaFile is called only when the pairing dialog closes with OK. Cancelling leaves
        ' the race as it was.
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ModificaFile()

        End If
    End Sub

    Private Sub mnuVisualizzaClassificaPuntiRadio_Click(sender As Object, e As EventArgs) Handles mnuVisualizzaClassificaPuntiRadio.Click
        ' Both radio point commands stop with a message when no radio point is configured, before
        ' any form opens.
        If Gara.PuntiRadio.Count <= 0 Then
            MessageBox.Show(LM.T("Nessun punto radio configurato."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim frm As New FrmClassifichePuntiRadio
        frm.ShowDialog()

    End Sub

    Private Sub mnuStampaPuntiRadio_Click(sender As Object, e As EventArgs) Handles mnuStampaPuntiRadio.Click
        If Gara.PuntiRadio.Count <= 0 Then
            MessageBox.Show(LM.T("Nessun punto radio configurato."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim frm As New FrmStampaPuntiRadio
        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        ' Prints the ranking for the radio point and category chosen in the dialog. This happens
        ' only when the dialog returns OK.
        StampePdf.Instance.StampaClassifichePuntoRadio(frm.PuntoRadio, frm.Categoria)
    End Sub

    Private Sub cmdStampeQR_Click(sender As Object, e As EventArgs) Handles cmdStampeQR.Click
        Dim frm As New frmStampaQR()
        frm.ShowDialog()

    End Sub

    Private Sub mnuMDFisoIscrizioniXml_Click(sender As Object, e As EventArgs) Handles mnuMDFisoIscrizioniXml.Click
        ' Opens the IOF entries form with the Fiso extension selected, so entries are handled in
        ' that variant of the IOF XML format.
        Dim frm As New FrmIscrizioniIOF(IofExtension.Fiso)
        frm.ShowDialog()
    End Sub

    Private Sub mnuStampeScoreTeam_Click(sender As Object, e As EventArgs) Handles mnuStampeScoreTeam.Click
        StampePdf.Instance.StampaClassificaScoreTeam()
    End Sub

    Private Sub mnuImportaIscrizioniDaExcelStaffette_Click(sender As Object, e As EventArgs) Handles mnuImportaIscrizioniDaExcelStaffette.Click
        Dim form As New FrmImportaStaffette
        form.ShowDialog()
    End Sub
End Class
