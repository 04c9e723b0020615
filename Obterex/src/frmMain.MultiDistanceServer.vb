' Handles the multi-distance menus of the main form (rankings, podiums, lists, bibs, imports,
' language and online-entry dialogs) and the callbacks that a race server raises with punches,
' finish times and edits. Most menu handlers open a modal dialog or call StampePdf, and the
' ranking ones first require SincronizzaFile to succeed and then run ControllaCalcoloPosizioni.
' Each server callback has a public entry that uses Invoke to move onto the UI thread when needed,
' and a matching Ex method that does the work. The Ex method rejects the data unless the race is
' in the Partenza state, passes it to an importer, adds any ErroreImport results to the shared
' Errori list and refreshes the status bar counts. It then calls ModificaServer, which saves
' through ModificaFile only on every tenth update. Clicking a status bar counter shows the
' collected entries in a review dialog and then clears the list.
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Compare
Imports System.IO
Imports Obterex.Prints
Imports Evnovo.Net.Xml
Imports Obterex.Langs

Imports Obterex.Net
Imports Obterex.LiveCenter

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Outcomes of server imports, kept until the user reviews them. UpdateErrori counts them by
    ''' type for the status bar, and sbErrori_Click empties the list after its dialog closes.
    ''' </summary>
    Private Errori As List(Of ErroreImport)
    ''' <summary>
    ''' Number of server updates since the last save, used by ModificaServer. It runs from 0 up to
    ''' 10 and then goes back to 0.
    ''' </summary>
    Private SaveWebServer As Integer
    ''' <summary>
    ''' The open missing-athletes MDI child, or Nothing when it is closed. FrmMancantiClosed keeps
    ''' this field in step with the tsMancanti toggle.
    ''' </summary>
    Private DlgMancanti As frmMancanti
    ''' <summary>
    ''' ServerChat forwards chat messages through this socket to the loopback address on ChatPort.
    ''' </summary>
    Private TcpSocket As Evnovo.Net.TcpIp
    Private ChatPort As Integer

#Region "Statusbar"

#End Region

#Region "MultiDistance"

    ''' <summary>
    ''' Shared by the export and print menu items for the time ranking. The first argument to
    ''' StampaClassificaMD is False here and True in the points handler below. A time ranking is
    ''' refused while GareScarto is above 0, so a project with 1 discarded race stops at the message
    ''' and prints nothing.
    ''' </summary>
    Private Sub MnuMDEsportaPdfTempo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMDEsportaPdfTempo.Click, mnuMDStampeClassificheClassificaTempo.Click
        If Not SincronizzaFile() Then Return
        If MyEngine.Instance.Progetto.GaraMain.GareScarto > 0 Then
            MessageBox.Show(LM.T("Per la classifica a tempo non è possibile utilizzare le gare di scarto.") & vbCrLf &
                            LM.T("Modificare le gare di scarto a 0 e ricalcolare le classifiche."),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Positions are checked and calculated before printing, so the PDF is built from
        ' up-to-date rankings.
        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaClassificaMD(False, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub

    ''' <summary>
    ''' Three menu items share this points handler. Unlike the time variants it has no GareScarto
    ''' guard, so discarded races are allowed here.
    ''' </summary>
    Private Sub MnuMDEsportaPdfPunti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMDEsportaPdfPunti.Click, mnuMDStampeClassificheClassificaPunti.Click, mnuMDStampeClassifichePodioPunti.Click
        If Not SincronizzaFile() Then Return
        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaClassificaMD(True, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub

    ''' <summary>
    ''' Podium by time. It uses the same discarded-race guard as the time ranking, and StampaPodioMD
    ''' gets False where the points podium passes True.
    ''' </summary>
    Private Sub mnuMDPDFPodioTempo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDPDFPodioTempo.Click, mnuMDStampeClassifichePodioTempo.Click
        If Not SincronizzaFile() Then Return
        If MyEngine.Instance.Progetto.GaraMain.GareScarto > 0 Then
            MessageBox.Show(LM.T("Per la classifica a tempo non è possibile utilizzare le gare di scarto.") & vbCrLf &
                            LM.T("Modificare le gare di scarto a 0 e ricalcolare le classifiche."),
                            "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaPodioMD(False)
    End Sub

    Private Sub mnuMDPDFPodioPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDPDFPodioPunti.Click
        If Not SincronizzaFile() Then Return
        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaPodioMD(True)
    End Sub

    ''' <summary>
    ''' Club ranking. It follows the same order as the other ranking prints: sync the file first,
    ''' then check positions, then print.
    ''' </summary>
    Private Sub mnuMDPDFClassificaSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDPDFClassificaSocieta.Click, mnuMDStampeClassificheClassificaSocieta.Click
        If Not SincronizzaFile() Then Return
        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaClassificaSocietaMD()
    End Sub

#End Region

#Region "Elenchi"

    Private Sub MnuElenchiSottoclassifiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuElenchiSottoclassifiche.Click
        ' Returns early when VerificaVersione does not allow the Sottoclassifiche feature at the
        ' Ultimate level. The two sub-ranking handlers below use the same gate.
        If Not VerificaVersione(TypeVersione.Ultimate, ExtraFunction.Sottoclassifiche, True) Then Return
        Dim frm As New FrmSottoClassifiche
        frm.ShowDialog()
    End Sub

    Private Sub MnuSottoClassifiche_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuStampeSottoClassifiche.Click
        If Not VerificaVersione(TypeVersione.Ultimate, ExtraFunction.Sottoclassifiche, True) Then Return
        Dim Frm As New FrmSelSottoClass
        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The selection is read from the shared FrmSelSottoClass.Selezionate member, not from
            ' the Frm instance, so it is the dialog's shared state that decides what gets printed.
            StampePdf.Instance.StampaSottoClassifiche(FrmSelSottoClass.Selezionate, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
        End If
    End Sub

    Private Sub mnuEsportaExcelSottoClassifiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsportaExcelSottoClassifiche.Click
        If Not VerificaVersione(TypeVersione.Ultimate, ExtraFunction.Sottoclassifiche, True) Then Return
        Dim Frm As New FrmSelSottoClass
        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The OK result only controls whether the export runs. The selection is not passed to
            ' Esporta here.
            SalvaXls.Instance.Esporta(TipoEsportaXls.Sottoclassifiche, LM.T("Sottoclassifiche"))
        End If
    End Sub

#End Region

#Region "Iscrizioni"

    Private Sub MnuMDImportaIofIscrizioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMDImportaIofIscrizioni.Click
        ' Opens the IOF entry import using the Standard extension of IofExtension.
        Dim frm As New FrmIscrizioniIOF(Obterex.Impex.IofExtension.Standard)
        frm.ShowDialog()
    End Sub

    Private Sub MnuMDEventoIscrizioniPerSocieta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuMDEventoIscrizioniPerSocieta.Click
        Dim frm As New frmIscrizioniSocieta
        frm.ShowDialog()
    End Sub

    Private Sub mnuMDEventoImportaIscrizioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDEventoImportaIscrizioni.Click
        Dim frm As New FrmImportaIscrizioni
        frm.ShowDialog()
    End Sub

    Private Sub mnuMDEventoNoleggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDEventoNoleggi.Click
        Dim Frm As New FrmNoleggio
        Frm.ShowDialog()
    End Sub

    Private Sub mnuMDStampePettoraliNumeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDStampePettoraliNumeri.Click
        Dim Frm As New FrmNumeroMTBO
        Frm.ShowDialog()
    End Sub

    Private Sub mnuMDStampeBusteSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDStampeBusteSocieta.Click
        ' Reuses the existing club-envelope handler and passes Nothing for sender and e, so that
        ' handler must not depend on either argument.
        MnuStampeBusteSocieta_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuMDStampaRicevuteSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDStampaRicevuteSocieta.Click
        StampaTutteRicevutePDF()
    End Sub

#End Region

#Region "Server"

    Private Sub TestServerToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ApriCartellaServerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriCartellaServerToolStripMenuItem.Click
        ' The server object is cast to SimpleHttpServer to read its Folder. DirectCast throws
        ' InvalidCastException if it is another type. Process.Start runs only when the folder
        ' exists on disk.
        If Directory.Exists(DirectCast(ORHttpServer.Server, Evnovo.Net.Http.SimpleHttpServer).Folder) Then
            Process.Start(DirectCast(ORHttpServer.Server, Evnovo.Net.Http.SimpleHttpServer).Folder)
        End If
    End Sub

#End Region

#Region "Gestione Attraversamenti"

    Private Sub mnuUtilitaAttraversamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilitaAttraversamenti.Click
        Dim Frm As New FrmAttraversamenti
        Frm.ShowDialog()
    End Sub

    Private Sub ElencoWREToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoWREToolStripMenuItem.Click
        Dim Frm As New FrmElencoWRE
        Frm.ShowDialog()
    End Sub

    Private Sub mnuEsportaIofClassificaWRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsportaClassificaWRE.Click
        ' False selects the ranking export. The grid handler below passes True to the same form.
        Dim frm As New FrmExportWREXml(False)
        frm.ShowDialog()
    End Sub

    Private Sub mnuEsportaIofGriglieWRE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsportaGrigliaWRE.Click
        Dim frm As New FrmExportWREXml(True)
        frm.ShowDialog()
    End Sub

    Private Sub mnuMDImportaExcelIscrizioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDImportaExcelIscrizioni.Click
        Dim Frm As New FrmImportaIscrizioni()
        Frm.ShowDialog()
    End Sub

#End Region

#Region "Gestione Atleti Modifiche"

    Private Sub tsBackMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsBackMD.Click
        ' The toolbar back button reuses the File > Close handler with Nothing arguments.
        MnuFileChiudi_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdModificaTempoPunto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUtilitaModificaTempoPunto.Click
        Dim Frm As New FrmCambiaTempoPunto()
        Frm.ShowDialog()
    End Sub

#End Region

#Region "Staffette"

    Private Sub mnuStampaStatisticheStaffette_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaStatisticheStaffette.Click
        If Not SincronizzaFile() Then Return
        StampePdf.Instance.StampaStatisticheStaffette()
    End Sub

#End Region

#Region "Lettura dati server"

    ''' <summary>
    ''' Limits how often server updates are saved. Calls 1 to 9 only increase the counter, and the
    ''' 10th call runs ModificaFile and resets the counter to 0. With 25 updates the save runs after
    ''' the 10th and the 20th, and the last 5 stay unsaved until five more arrive or another path
    ''' saves.
    ''' </summary>
    Private Sub ModificaServer()
        SaveWebServer += 1
        If SaveWebServer >= 10 Then
            ModificaFile()
            SaveWebServer = 0
        End If
    End Sub

    ''' <summary>
    ''' Every server entry point below follows the same pattern. When called from a non-UI thread,
    ''' InvokeRequired is True and Invoke runs the Ex method on the UI thread, blocking the caller
    ''' until it finishes. Otherwise the Ex method is called directly.
    ''' </summary>
    Friend Delegate Sub DLeggiCalleRo(ByVal xml As String)
    Friend Sub LeggiCalleRo(ByVal xml As String)
        If InvokeRequired Then
            Dim d As New DLeggiCalleRo(AddressOf LeggiCalleRoEx)
            Invoke(d, New Object() {xml})
        Else
            LeggiCalleRoEx(xml)
        End If
    End Sub
    ''' <summary>
    ''' UpdateDate runs before the state check, so it is updated even for data that gets rejected.
    ''' Rejected data sets sbErrori to show 1 without adding anything to Errori, and the next
    ''' UpdateErrori recount overwrites that marker.
    ''' </summary>
    Private Sub LeggiCalleRoEx(ByVal xml As String)
        ORHttpServer.UpdateDate()
        If Gara Is Nothing OrElse Gara.StatoGara <> TypeStatoGara.Partenza Then
            sbErrori.Visible = True
            ' The assignment of 1 to Text relies on Visual Basic's implicit Integer-to-String
            ' conversion.
            sbErrori.Text = 1
            Return
        End If

        ' CaricaDatiXml returns the problems found in the XML, and all of them are appended before
        ' the counters are refreshed. NotificaCardScaricata is called last, after the save counter
        ' has advanced.
        Errori.AddRange(ImportCallero.Instance.CaricaDatiXml(xml))
        UpdateErrori()
        ModificaServer()
        Gara.NotificaCardScaricata()
    End Sub

    Friend Delegate Sub DServerUpdate(ByVal xml As String)

    Friend Sub ServerUpdate(ByVal xml As String)
        If InvokeRequired Then
            Dim d As New DServerUpdate(AddressOf ServerUpdateEx)
            Invoke(d, New Object() {xml})
        Else
            ServerUpdateEx(xml)
        End If
    End Sub
    Private Sub ServerUpdateEx(ByVal xml As String)
        ORHttpServer.UpdateDate()
        If Gara Is Nothing OrElse Gara.StatoGara <> TypeStatoGara.Partenza Then
            sbErrori.Visible = True
            sbErrori.Text = 1
            Return
        End If

        ' ApplicaModifica returns a message when the change produced one. A Nothing or empty
        ' result adds no entry and does not count toward the save threshold.
        Dim Msg As String = Gara.ApplicaModifica(xml)
        If Not String.IsNullOrEmpty(Msg) Then
            Errori.Add(New ErroreImport(TipoErrore.Info, Msg, Nothing))
            UpdateErrori()
            ModificaServer()
        End If
    End Sub

    Friend Delegate Sub DServerFinish(ByVal card As Integer, ByVal time As String)

    Friend Sub ServerFinish(ByVal card As Integer, ByVal time As String)
        If InvokeRequired Then
            Dim d As New DServerFinish(AddressOf ServerFinishEx)
            Invoke(d, New Object() {card, time})
        Else
            ServerFinishEx(card, time)
        End If
    End Sub
    ''' <summary>
    ''' A finish time arriving from the server. It adds nothing to Errori, but it still counts
    ''' toward the periodic save.
    ''' </summary>
    Private Sub ServerFinishEx(ByVal card As Integer, ByVal time As String)
        ORHttpServer.UpdateDate()
        If Gara Is Nothing OrElse Gara.StatoGara <> TypeStatoGara.Partenza Then
            sbErrori.Visible = True
            sbErrori.Text = 1
            Return
        End If
        ImportCallero.Instance.CaricaTempoFine(card, time)
        ModificaServer()
    End Sub

    Friend Delegate Sub DServerRadioTime(ByVal point As Integer, ByVal card As Integer, ByVal time As String)

    Friend Sub ServerRadioTime(ByVal point As Integer, ByVal card As Integer, ByVal time As String)
        If InvokeRequired Then
            Dim d As New DServerRadioTime(AddressOf ServerRadioTimeEx)
            Invoke(d, New Object() {point, card, time})
        Else
            ServerRadioTimeEx(point, card, time)
        End If
    End Sub
    Private Sub ServerRadioTimeEx(ByVal point As Integer, ByVal card As Integer, ByVal time As String)
        ' A radio punch at the configured finish point is handled as a finish. For example, with
        ' UsaPuntoFinish True and PuntoFinish 100, a punch at point 100 goes to ServerFinishEx.
        ' The early Return avoids running UpdateDate twice, because ServerFinishEx calls it
        ' itself.
        If Gara IsNot Nothing AndAlso Gara.UsaPuntoFinish AndAlso Gara.PuntoFinish = point Then
            ServerFinishEx(card, time)
            Return
        End If

        ORHttpServer.UpdateDate()
        If Gara Is Nothing OrElse Gara.StatoGara <> TypeStatoGara.Partenza Then
            sbErrori.Visible = True
            sbErrori.Text = 1
        Else
            ImportCallero.Instance.CaricaRadioTime(point, card, time)
            ModificaServer()
        End If
        ' Runs whether or not the race has started, as long as Gara exists. A radio point not seen
        ' before is registered with an empty name through the dictionary indexer, which adds the
        ' key. Points already known keep their names.
        If Gara IsNot Nothing Then
            If Not Gara.PuntiRadio.ContainsKey(point) Then
                Gara.PuntiRadio(point) = ""
            End If
        End If
    End Sub

    Friend Delegate Sub DServerGenericCallback(ByVal type As WebCallbackType, ByVal data As GenericData)

    ''' <summary>
    ''' Entry point for typed server callbacks. The GenericData payload is cast to the matching
    ''' concrete type inside the importer chosen in ServerGenericCallbackEx.
    ''' </summary>
    Private Sub ServerGenericCallback(ByVal type As WebCallbackType, ByVal data As GenericData)
        If InvokeRequired Then
            Dim d As New DServerGenericCallback(AddressOf ServerGenericCallbackEx)
            Invoke(d, New Object() {type, data})
        Else
            ServerGenericCallbackEx(type, data)
        End If
    End Sub
    Private Sub ServerGenericCallbackEx(type As WebCallbackType, data As GenericData)
        ORHttpServer.UpdateDate()
        If Gara Is Nothing OrElse Gara.StatoGara <> TypeStatoGara.Partenza Then
            sbErrori.Visible = True
            sbErrori.Text = 1
            Return
        End If

        Dim Err As ErroreImport = Nothing
        ' Sends each callback type to its importer. Crono finish and crono start share
        ' ImportaTempiCrono and differ only in the Boolean flag, and the two card types share
        ' ImportaTempoGenerico. A type not listed leaves Err as Nothing, but in a started race the
        ' counters are still refreshed and ModificaServer still counts the call.
        Select Case type
            Case WebCallbackType.CronoFinish
                Err = ImportCrono.Instance.ImportaTempiCrono(data, True)
            Case WebCallbackType.CronoStart
                Err = ImportCrono.Instance.ImportaTempiCrono(data, False)
            Case WebCallbackType.CronoRadio
                Err = ImportCrono.Instance.ImportaTempiRadioCrono(data)
            Case WebCallbackType.CardStart
                Err = ImportCallero.Instance.ImportaTempoStart(data)
            Case WebCallbackType.CardClear
                Err = ImportCallero.Instance.ImportaTempoGenerico(data, WebCallbackType.CardClear)
            Case WebCallbackType.CardCheck
                Err = ImportCallero.Instance.ImportaTempoGenerico(data, WebCallbackType.CardCheck)
            Case WebCallbackType.ANT
                Dim ant As DatiErrore
                ' The ANT import routine depends on the configured automatic version: v410 uses
                ' LoadServer410, and every other version uses LoadServer in Auto mode. CType
                ' throws InvalidCastException if the payload is not ANTData. The DatiErrore result
                ' is converted into an ErroreImport with no third argument.
                If MyEngine.Instance.Gara.ANT.ImportAutoVersion = ANTVersion.v410 Then
                    ant = Impex.ImportANT.Instance.LoadServer410(CType(data, ANTData).Rows)
                Else
                    ant = Impex.ImportANT.Instance.LoadServer(CType(data, ANTData).Rows, ANTImportMode.Auto)
                End If
                Err = New ErroreImport(ant.Tipo, ant.Messaggio, Nothing)
            Case WebCallbackType.AlgeTime
                Err = FileImport.Instance.ImportaAlgeFinalTime(data)
            Case WebCallbackType.ChangeCard
                Err = FileImport.Instance.ImportaChangeCard(data)
            Case WebCallbackType.ChangeState
                Err = FileImport.Instance.ImportaChangeState(data)
            Case WebCallbackType.ChangeClass
                Err = FileImport.Instance.ImportaChangeClass(data)
            Case WebCallbackType.ChangeCourse
                Err = FileImport.Instance.ImportaChangeCourse(data)
            Case WebCallbackType.ObterexStart
                Err = FileImport.Instance.ImportaObterexStart(data)
        End Select

        If Err IsNot Nothing Then
            Errori.Add(Err)
        End If
        UpdateErrori()
        ModificaServer()
    End Sub

    ''' <summary>
    ''' Lets other code add a batch of entries. An empty list returns before the status bar is
    ''' touched, and a Nothing list throws when Count is read.
    ''' </summary>
    Public Sub UpdateErrori(ByVal listaErrori As List(Of ErroreImport))
        If listaErrori.Count <= 0 Then Return
        Errori.AddRange(listaErrori)
        UpdateErrori()
    End Sub

    ''' <summary>
    ''' Recounts the whole list on every call, so the labels always show totals rather than
    ''' increments. Any type other than Errore or Warning is counted as info. A label whose count is
    ''' 0 is hidden, which also clears a "1" marker left on sbErrori by rejected server data.
    ''' </summary>
    Public Sub UpdateErrori()
        Dim numErrori As Integer = 0
        Dim numWarning As Integer = 0
        Dim numInfo As Integer = 0
        For Each e As ErroreImport In Errori
            If e.Tipo = TipoErrore.Errore Then
                numErrori += 1
            ElseIf e.Tipo = TipoErrore.Warning Then
                numWarning += 1
            Else
                numInfo += 1
            End If
        Next
        If numErrori > 0 Then
            sbErrori.Visible = True
            sbErrori.Text = numErrori
        Else
            sbErrori.Visible = False
        End If
        If numWarning > 0 Then
            sbWarning.Visible = True
            sbWarning.Text = numWarning
        Else
            sbWarning.Visible = False
        End If
        If numInfo > 0 Then
            sbInfo.Visible = True
            sbInfo.Text = numInfo
        Else
            sbInfo.Visible = False
        End If
    End Sub

    Friend Delegate Sub DUpdateAtleti(ByVal msg As String)
    Friend Sub ServerUpdateAtleti(ByVal msg As String)
        If InvokeRequired Then
            Dim d As New DUpdateAtleti(AddressOf ServerUpdateAtletiEx)
            Invoke(d, New Object() {msg})
        Else
            ServerUpdateAtletiEx(msg)
        End If
    End Sub
    ''' <summary>
    ''' The message text is ignored. Athlete updates save at once through ModificaFile and skip the
    ''' ModificaServer throttle.
    ''' </summary>
    Private Sub ServerUpdateAtletiEx(ByVal msg As String)
        ModificaFile()
    End Sub

    ''' <summary>
    ''' Not moved to the UI thread. StartChat is called first, then the message is serialised to XML
    ''' and sent to the loopback address on ChatPort.
    ''' </summary>
    Friend Sub ServerChat(ByVal msg As DatiChatMsg)
        StartChat()
        TcpSocket.Send("127.0.0.1", ChatPort, msg.ToXml)
    End Sub

    Private Sub ServerChatEx(ByVal msg As DatiChatMsg)

    End Sub

    ''' <summary>
    ''' Handles a click on any of the three status bar counters. Outside the Partenza state it only
    ''' warns and hides sbErrori, and Errori keeps its entries. Otherwise the dialog depends on the
    ''' timing system: FrmCrono when Sistema is Nessuno, FrmControlloSI for any other system. After
    ''' the dialog closes, the list is cleared and the recount hides every label.
    ''' </summary>
    Private Sub sbErrori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbWarning.Click, sbErrori.Click, sbInfo.Click
        If Gara Is Nothing OrElse Gara.StatoGara <> TypeStatoGara.Partenza Then
            MessageBox.Show(LM.T("I dati server possono essere caricati solo a gara iniziata."), "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            sbErrori.Visible = False
            Return
        End If

        If Gara.Sistema = TypeSistema.Nessuno Then
            Dim Frm As New FrmCrono(Errori)
            Frm.ShowDialog()
        Else
            Dim Frm As New FrmControlloSI
            Frm.UpdateErrori(Errori)
            Frm.ShowDialog()
        End If
        Errori.Clear()
        UpdateErrori()
    End Sub

#End Region

#Region "Riassegna pettorali"

    Private Sub mnuMDRiassegnaPettorali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDRiassegnaPettorali.Click
        Dim Frm As New frmPettorali
        Frm.ShowDialog()
    End Sub

    Private Sub mnuMDPettoraliDisponibili_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDPettoraliDisponibili.Click
        Dim frm As New FrmPettoraliND
        frm.ShowDialog()
    End Sub

#End Region

#Region "Griglie mancanti"

    Private Sub mnuPreGaraImportaGriglieExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreGaraImportaGriglieExcel.Click
        Dim Dlg As New OpenFileDialog
        Dlg.Filter = LM.T("File Excel (*.xls)|*.xls")
        If Dlg.ShowDialog() = DialogResult.OK Then
            ImportExcel.Instance.ImportaGriglie(Dlg.FileName)
        End If
        ' The race state only moves forward. A race already at Griglie or a later state is left
        ' alone. Otherwise the new state is saved and a state backup is written.
        If Gara.StatoGara < TypeStatoGara.Griglie Then
            Gara.StatoGara = TypeStatoGara.Griglie
            ModificaFile()
            SalvaBackupStato(TypeStatoGara.Griglie)
        End If
    End Sub

#End Region

#Region "Stampa Liste iscritti"

    Private Sub mnuStampaListaIscritti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaListaIscritti.Click
        StampaPDF(PDF.TipoStampaPDF.ListaIscritti, Nothing, Nothing, True, False)
    End Sub

    Private Sub mnuStampaListaIscrittiCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaListaIscrittiCategoria.Click
        Dim Frm As New FrmSelCategorie
        ' Printing needs both an OK result and a selected category. A Nothing category returns
        ' silently.
        If Frm.ShowDialog <> DialogResult.OK Then Return
        If Frm.Categoria Is Nothing Then Return
        StampaPDF(PDF.TipoStampaPDF.ListaIscritti, Frm.Categoria, Nothing, True, False)
    End Sub

    Private Sub mnuElencoWRE_Click(sender As Object, e As EventArgs) Handles mnuElencoWRE.Click
        Dim Frm As New FrmElencoWRE
        Frm.ShowDialog()
    End Sub

#End Region

#Region "Gare"

    Private Sub mnuMDImportaGara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDImportaGara.Click
        ' With YesNo buttons only No aborts, so any other result goes on to file selection.
        If MessageBox.Show(LM.T("Vuoi aggiungere una gara da file esterno?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
            Return
        End If
        Dim Dlg As New OpenFileDialog
        Dlg.Filter = "Gara Obterex (*.og4)|*.og4"
        If Dlg.ShowDialog <> DialogResult.OK Then Return
        Dim Err As New List(Of DatiErrore)
        Try
            ' ImportaGara fills Err with problems. The success message appears only when the
            ' import reports True and Err is empty. The log dialog opens whenever Err has entries,
            ' whatever the return value.
            If MDUtils.Instance.ImportaGara(MyEngine.Instance.Progetto, MyEngine.Instance.Progetto.GaraMain, Dlg.FileName, Err) Then
                If Not Err.Count > 0 Then
                    MessageBox.Show(LM.T("Gara Importa"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            If Err.Count > 0 Then
                Dim Frm As New FrmLog(Err)
                Frm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(LM.T("Errore di apertura file: {0}", ex.Message), MsgBoxStyle.Critical, "Errore")
        End Try

        ' Runs after both success and a caught exception, but not when the user cancels the
        ' confirmation or the file dialog.
        ModificaFileMD()
    End Sub

#End Region

#Region "Plugins"

    Private Sub mnuPluginsConfigurazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPluginsConfigurazione.Click
        Dim frm As New FrmPlugins
        frm.ShowDialog()
    End Sub

    Private Sub cmdUtilitaPuntiRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUtilitaPuntiRadio.Click
        Dim Frm As New FrmPuntiRadio
        Frm.ShowDialog()
    End Sub

    Private Sub mnuMDPluginsConfigurazionePlugins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDPluginsConfigurazionePlugins.Click
        Dim frm As New FrmPlugins
        frm.ShowDialog()
    End Sub

#End Region

#Region "Atleti Mancanti"

    ''' <summary>
    ''' Public way for other code to print missing athletes. It reuses the menu handler with Nothing
    ''' arguments.
    ''' </summary>
    Public Sub StampaMancanti()
        MnuStampaAtletiMancanti_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The toggle's Checked state is read after the click. Unchecking closes the open window, and
    ''' its FormClosed handler then clears the field. Checking creates a new MDI child, and the
    ''' position is set after Show so it lands at Top 30 and Left 0.
    ''' </summary>
    Private Sub tsMancanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsMancanti.Click
        If Not tsMancanti.Checked Then
            If DlgMancanti IsNot Nothing Then
                DlgMancanti.Close()
            End If
            Return
        End If
        DlgMancanti = New frmMancanti()
        AddHandler DlgMancanti.FormClosed, AddressOf FrmMancantiClosed
        DlgMancanti.MdiParent = Me
        DlgMancanti.Show()
        DlgMancanti.Top = 30
        DlgMancanti.Left = 0
    End Sub

    ''' <summary>
    ''' Also runs when the user closes the window directly, so the toolbar toggle goes back to
    ''' unchecked and the stale reference is dropped.
    ''' </summary>
    Private Sub FrmMancantiClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        DlgMancanti = Nothing
        tsMancanti.Checked = False
    End Sub

#End Region

#Region "Lista CalleRo noleggiate"

    Private Sub mnuStampeCalleRoNoleggiateNomi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeCalleRoNoleggiateNomi.Click
        Dim Noleggiate As New List(Of DatiAtleta)
        ' Collects athletes whose Noleggio0 flag is set and sorts them with OrdinaCard before
        ' printing. When there are none, an information message is shown instead of an empty PDF.
        For Each a As DatiAtleta In Gara.Atleti.Values
            If a.Noleggio0 Then
                Noleggiate.Add(a)
            End If
        Next
        If Noleggiate.Count > 0 Then
            Noleggiate.Sort(New OrdinaCard)
            StampaElenco(Noleggiate, False, LMP.T("CALLERO NOLEGGIATE"))
        Else
            MessageBox.Show(LM.T("Nessuna CalleRo noleggiata."), LM.T("Stampa CalleRo"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#End Region

#Region "Buste"

    Private Sub mnuStampaSplitSelezionaSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaSplitSelezionaSocieta.Click
        Dim Frm As New FrmSocietaEx
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' False with the chosen clubs prints the selection only. The handler below passes True
            ' with Nothing for all clubs.
            StampePdf.Instance.StampaSplitSocieta(False, Frm.Societa)
        End If
    End Sub

    Private Sub mnuStampaSplitTutteLeSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaSplitTutteLeSocieta.Click
        StampePdf.Instance.StampaSplitSocieta(True, Nothing)
    End Sub

    Private Sub mnuStampaSocietaPosizioniTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaSocietaPosizioniTutte.Click
        StampePdf.Instance.StampaPosizioniSocieta(True, Nothing)
    End Sub

    Private Sub mnuStampaSocietaPosizioniSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaSocietaPosizioniSel.Click
        Dim Frm As New FrmSocietaEx
        If Frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            StampePdf.Instance.StampaPosizioniSocieta(False, Frm.Societa)
        End If
    End Sub

#End Region

#Region "Foglio firma"

    Private Sub mnuStampaFoglioFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaFoglioFirma.Click
        StampePdf.Instance.StampaFoglioFirma(True, Nothing)
    End Sub

    Private Sub mnuStampaFoglioFirmaCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaFoglioFirmaCat.Click
        Dim Frm As New FrmSelCategorie
        If Frm.ShowDialog <> DialogResult.OK Then Return
        If Frm.Categoria Is Nothing Then Return
        StampePdf.Instance.StampaFoglioFirma(False, Frm.Categoria)
    End Sub

#End Region

#Region "Opzioni Lingua"

    Private Sub mnuOpzioniLingua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpzioniLingua.Click, mnuMDOpzioniLingua.Click
        ' The program language is read before and after the dialog. The restart notice appears
        ' only when it actually changed. The dialog result is converted to Boolean implicitly by
        ' the If.
        Dim old As String = LangConfig.Instance.CurrentConfiguration.Program
        Dim Frm As New FrmLingua
        If Frm.ShowDialog Then
            If old <> LangConfig.Instance.CurrentConfiguration.Program Then
                MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region

#Region "Orienteering online"

    ''' <summary>
    ''' The import and test menu items share this handler. False tells FrmOOLImport the file is XML,
    ''' and the XLS handler below passes True.
    ''' </summary>
    Private Sub ImportaOOLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaOOLToolStripMenuItem.Click, TestOOLToolStripMenuItem.Click
        Dim Dlg As New OpenFileDialog
        Dlg.Filter = LM.T("File OrienteeringOnline xml (*.xml)|*.xml")
        If Dlg.ShowDialog <> DialogResult.OK Then Return

        Dim Frm As New FrmOOLImport(Dlg.FileName, False)
        Frm.ShowDialog()
    End Sub

    Private Sub mnuOOLXmlInternetMD_Click(sender As Object, e As EventArgs) Handles mnuOOLXmlInternetMD.Click, mnuOOLXmlInternet.Click
        ' The login dialog supplies the file to import through its File property, and the import
        ' starts only on OK.
        Dim Dlg As New FrmOOLLogin
        If Dlg.ShowDialog() <> DialogResult.OK Then Return

        Dim frm0 As New FrmOOLImport(Dlg.File, False)
        frm0.ShowDialog()
    End Sub

    Private Sub mnuOOLXmlMD_Click(sender As Object, e As EventArgs) Handles mnuOOLXmlMD.Click, mnuOOLXml.Click
        Dim Dlg As New OpenFileDialog
        Dlg.Filter = LM.T("File OrienteeringOnline xml (*.xml)|*.xml")
        If Dlg.ShowDialog <> DialogResult.OK Then Return

        Dim Frm As New FrmOOLImport(Dlg.FileName, False)
        Frm.ShowDialog()
    End Sub

    Private Sub mnuOOLXlsMD_Click(sender As Object, e As EventArgs) Handles mnuOOLXlsMD.Click, mnuOOLXls.Click
        Dim Dlg As New OpenFileDialog
        Dlg.Filter = LM.T("File OrienteeringOnline xls (*.xls)|*.xls")
        If Dlg.ShowDialog <> DialogResult.OK Then Return

        Dim Frm As New FrmOOLImport(Dlg.FileName, True)
        Frm.ShowDialog()
    End Sub


#End Region

#Region "Griglie"

    Private Sub mnuMDPdfGriglie_Click(sender As Object, e As EventArgs) Handles mnuMDPdfGriglie.Click, mnuMDStampeGriglieGriglie.Click
        If Not SincronizzaFile() Then Return
        ' Start times are copied before the grids are printed, so the PDF shows the current start
        ' times.
        CopiaTempiPartenza()
        StampePdf.Instance.StampaGriglieMD(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
    End Sub

    Private Sub mnuStampaLanterneUsate_Click(sender As Object, e As EventArgs) Handles mnuStampaLanterneUsate.Click
        StampePdf.Instance.StampaLanterne()
    End Sub

#End Region

#Region "SIbackup"

    Private Sub mnuImportaSIBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportaSIBackup.Click
        Dim Frm As New frmImportaSIBackup()
        Frm.ShowDialog()
    End Sub

#End Region

#Region "Test"

    Private Sub TestiMancantiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestiMancantiToolStripMenuItem.Click
        Dim Frm As New FrmUtilitaTraduzioni()
        Frm.Show()
    End Sub

#End Region

#Region "STIMA ERRORI"

    Private Sub mnuStampaStimaErrori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaStimaErrori.Click
        ' True with Nothing prints every category. The per-category handler passes False with the
        ' chosen category.
        StampePdf.Instance.StampaStimaErrori(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
    End Sub

    Private Sub mnuStampaStimaErroriCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaStimaErroriCat.Click
        Dim Frm As New FrmSelCategorie
        If Frm.ShowDialog <> DialogResult.OK Then Return
        If Frm.Categoria Is Nothing Then Return
        StampePdf.Instance.StampaStimaErrori(False, Frm.Categoria, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
    End Sub

#End Region

#Region "Debug tempi punti trail"

    Private Sub mnuDebugPuntiTrail_Click(sender As Object, e As EventArgs) Handles mnuDebugPuntiTrail.Click
        Dim Frm As New FrmPuntiTrail
        Frm.ShowDialog()
    End Sub

#End Region

#Region "Apri file da web"

    Private Sub mnuFileApriDaWeb_Click(sender As Object, e As EventArgs) Handles mnuFileApriDaWeb.Click

        Dim Frm As New FrmApriFileWeb
        If Frm.ShowDialog <> DialogResult.OK Then Return
        ' Opens the file chosen in the web dialog, with Nothing as the second argument.
        ApriDaWebServer(Frm.SelectedFile, Nothing)
    End Sub

#End Region

#Region "Modifica concorrenti da web"

    Private Sub mnuDatiConcorrentiWeb_Click(sender As Object, e As EventArgs) Handles mnuDatiConcorrentiWeb.Click
        ' Editing competitor data works only when the race was opened in web server mode. After
        ' the dialog, SincronizzaFile runs and its Boolean result is ignored.
        If Not MyEngine.Instance.ModoWebServer Then
            MessageBox.Show(LM.T("La modifica dati funziona solo aprendo la gara in modalità web server."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim frm As New frmAtletiWeb
        frm.ShowDialog()
        SincronizzaFile()
    End Sub

    Private Sub TestPostToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim msg As String = ""
        ORHttpServer.SendUpdateAtletaSync("http://localhost:8080", Gara.Atleti.Values(0), Date.Now, Gara, msg)
    End Sub

#End Region

End Class
