' Switches the main form's menus and toolbar for two restricted modes, assigns start times for a
' mass-start category, and produces PDF printouts of the race loaded in Gara. The two
' AbilitazioniMenu routines only toggle Visible or Enabled on designer controls, using the race
' state and option flags held by MyEngine.Instance. Every print routine follows one path.
' Exp.GetFreeFile("Stampa", "pdf") supplies an unused file name, an exporter singleton
' (PdfExport.ExpPDF or Prints.STD.StdPdf) writes the document, and OpenLink opens the result.
' Failures jump through On Error to a critical MsgBox that most routines label as error 45. The
' receipt routines also call ModificaFile once the export returns.
Imports System.IO
Imports System.Math
Imports System.Windows.Forms.Control
Imports System.Windows.Forms.Keys
Imports Evnovo.Nations
Imports Ionic.Zip
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Prints
Imports Obterex.Reader
Imports Evnovo.Vb
Imports PdfSharp.Pdf
Imports Obterex.Engine.Enums
Imports Obterex.Symbols.LinkPC
Imports QRCoder
Imports Obterex.Engine.Interfaces
Imports Obterex.Plugin

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Servizi "

    ''' <summary>
    ''' Abilita i comandi in base al menu profili 
    ''' </summary>
    Public Sub AbilitazioniMenuSlave()

        ' Feature flags are read by numeric code from Opzioni.Extra. Of these, opzioneWeb decides
        ' whether the punched-points view is shown near the end of this routine.
        Dim opzioneWeb As Boolean = MyEngine.Instance.Opzioni.Extra.Contains(281979)
        Dim opzioneDevWeb As Boolean = MyEngine.Instance.Opzioni.Extra.Contains(229992)
        Dim opzioneWebAvanzate As Boolean = MyEngine.Instance.Opzioni.Extra.Contains(213213)

        ' The comparison parses as (strNomeVersione = "Professional") = True. Toolbar item 10 is
        ' therefore enabled only for that exact, case-sensitive version name.
        If strNomeVersione = "Professional" = True Then
            Me.tbToolBar.Items(10).Enabled = True
        Else
            Me.tbToolBar.Items(10).Enabled = False
        End If

        ' With no race loaded the state falls back to FileNonAperto. Every >= test below treats
        ' TypeStatoGara as ordered by race progress, so each item unlocks at the stage named in
        ' its comparison.
        Dim stato = If(Gara IsNot Nothing, Gara.StatoGara, TypeStatoGara.FileNonAperto)

        ' In slave mode no file can be created, saved or closed locally. Opening from the web is
        ' the only file command left visible.
        mnuFileNew.Visible = False
        Me.mnuFileSave.Visible = False
        Me.mnuFileSaveAs.Visible = False
        Me.mnuFileBar2.Visible = False
        Me.MnuFileChiudi.Visible = False
        Me.mnuFileApriDaWeb.Visible = True

        ' The pre-race and race menus are hidden. The slave data menu is shown but becomes usable
        ' only once athletes have been entered.
        Me.MnuPreGara.Visible = False
        Me.MnuGara.Visible = False
        Me.mnuDatiSlave.Visible = True
        mnuDatiSlave.Enabled = (stato >= TypeStatoGara.AtletiInseriti)
        ' Print and export menus are delegated to helpers that receive the same state. The True
        ' flag is passed to both helpers and to AbilitaMenuElenchi below.
        Me.AbilitaMenuStampe(stato, True)

        Me.MnuImporta.Visible = False
        Me.AbilitaMenuEsporta(stato, True)
        Me.mnuEseguiToolStrip.Visible = False
        Me.mnuEseguiObterexChat.Visible = False


        ' The options menu stays enabled while most of its entries and separators are hidden.
        ' Search is enabled only once grids exist.
        Me.MnuOpzioni.Enabled = True
        Me.MnuOpzioniCerca.Enabled = stato >= TypeStatoGara.Griglie
        Me.MnuOpzioniStatoGara.Visible = False
        Me.MnuOpzioniTempoPartenza.Visible = False
        mnuUtilitaModificaTempoPunto.Visible = False
        Me.MnuOpzioniBar2.Visible = False
        Me.MnuOpzioniBar3.Visible = False
        Me.MnuOpzioniBar4.Visible = False
        Me.MnuUtilitaCardNoleggio.Visible = False
        Me.MnuUtilitaPettoraliND.Visible = False
        Me.MnuUtilitaRiassegnaPettorali.Visible = False
        Me.MnuUtilitaRicalcola.Visible = False
        Me.mnuUtilitaRecuperoBackup.Visible = False
        Me.mnuUtilitaCopieFileGara.Visible = False
        Me.mnuUtilitaAttraversamenti.Visible = False
        Me.AbilitaMenuElenchi(stato, True)
        Me.MnuOpzioniBunner.Visible = False
        Me.mnuOpzioniValuta.Visible = False
        Me.MnuOpzionBar1.Visible = False
        Me.MnuOpzionBar2.Visible = False
        Me.mnuImpostazioniGara.Visible = False
        Me.MnuAzzeraPettorali.Visible = False
        Me.MnuUtilitaRiassegnaPettorali.Visible = False
        Me.MnuVisualizzaGrigliaCompleta.Enabled = stato >= TypeStatoGara.Griglie
        Me.MnuVisualizzaSocieta.Enabled = stato >= TypeStatoGara.Griglie
        ' Payments are viewable only inside a window of states. For example, at AtletiInseriti or
        ' Griglie the item is enabled, but from Partenza onward it is disabled again.
        Me.MnuVisualizzaPagamenti.Enabled = stato >= TypeStatoGara.AtletiInseriti And stato <= TypeStatoGara.Griglie
        Me.MnuVisualizzaStatistiche.Enabled = stato >= TypeStatoGara.AtletiInseriti
        ' Rankings, club rankings and the chronological view all require the race to have reached
        ' Partenza.
        Me.MnuVisualizzaClassifiche.Enabled = stato >= TypeStatoGara.Partenza
        Me.MnuVisualizzaClassSocieta.Enabled = stato >= TypeStatoGara.Partenza
        Me.MnuVisualizzaCronologico.Enabled = stato >= TypeStatoGara.Partenza
        mnuVisualizzaPuntiPunzonati.Visible = opzioneWeb

        ' Toolbar buttons are addressed by position in tbToolBar.Items. Inserting, removing or
        ' reordering items in the designer silently changes which buttons these lines lock or
        ' unlock.
        Me.tbToolBar.Items(0).Enabled = False
        Me.tbToolBar.Items(2).Enabled = False
        Me.tbToolBar.Items(4).Enabled = False
        Me.tbToolBar.Items(5).Enabled = False
        Me.tbToolBar.Items(7).Enabled = False
        Me.tbToolBar.Items(8).Enabled = False
        Me.tbToolBar.Items(12).Enabled = False
        Me.tbToolBar.Items(13).Enabled = False
        Me.tbToolBar.Items(14).Enabled = False
        Me.tbToolBar.Items(15).Enabled = False
        ' These toolbar buttons follow the same stage gates as the menus: 17 from Partenza, 19
        ' from AtletiInseriti, 22 from Griglie.
        Me.tbToolBar.Items(17).Enabled = stato >= TypeStatoGara.Partenza
        Me.tbToolBar.Items(19).Enabled = stato >= TypeStatoGara.AtletiInseriti
        Me.tbToolBar.Items(22).Enabled = stato >= TypeStatoGara.Griglie
        ' The refresh button and its separator appear only when the manual slave mode option is
        ' on. That lets the user pull updates on demand.
        tsSeparatorRefresh.Visible = MyEngine.Instance.Opzioni.ModalitaSlaveManuale
        tsRefresh.Visible = MyEngine.Instance.Opzioni.ModalitaSlaveManuale
        tsBackMD.Visible = False

    End Sub

    ''' <summary>
    ''' Applies the lite edition's restrictions. It hides a fixed list of menu entries and toolbar
    ''' items and disables toolbar item 10. Nothing here is made visible or re-enabled, so every
    ''' item it hides stays hidden until some other code turns it back on.
    ''' </summary>
    Public Sub AbilitazioniMenuLite()

        Me.tbToolBar.Items(10).Enabled = False
        Dim stato = If(Gara IsNot Nothing, Gara.StatoGara, TypeStatoGara.FileNonAperto)

        mnuFileApriDaWeb.Visible = False
        MnuQuoteNoleggio.Visible = False
        MnuCategorieAccorpate.Visible = False
        MnuPreGaraPunteggio.Visible = False
        MnuPreGaraIscrizioniSocieta.Visible = False
        MnuPreGaraStaffette.Visible = False
        MnuPreGaraAssegnaPercorsi.Visible = False
        mnuPregaraGrigliaACaccia.Visible = False
        MnuPreGaraGrigliaGSS.Visible = False
        mnuPreGaraImportaGriglieExcel.Visible = False
        MnuGaraGestionePagamenti.Visible = False
        MnuGaraSportident.Visible = False
        MnuGaraBar1.Visible = False

        MnuStampeGrigliaCompleta.Visible = False
        MnuStampeGrigliaPerPartenza.Visible = False
        MnuStampeGrigliaTutteSenzaVacanti.Visible = False
        MnuStampaCategorieAccorpate.Visible = False
        MnuStampaAccorpateSenzaSpaziLiberi.Visible = False
        MnuStampaCategoriaAccorpata.Visible = False
        mnuStampaListaIscritti.Visible = False
        mnuStampaListaIscrittiCategoria.Visible = False
        MnuStampaGrigliaSpaziLiberi.Visible = False
        MnuStampaGrigliaSpaziLiberiX3.Visible = False
        MnuStampaGrigliaSpaziLiberiCat.Visible = False
        MnuStampeSocietaSenza.Visible = False
        MnuStampeRicevute.Visible = False
        mnuStampaSocietaPosizioniTutte.Visible = False
        mnuStampaSocietaPosizioniSel.Visible = False
        MnuStampeClassificheSoloModificate.Visible = False
        mnuStampaClassificaGruppo.Visible = False
        MnuStampaClassificheTutteAccorpate.Visible = False
        MnuStampaClassificheAccorpata.Visible = False
        MnuStampeClassificheGSSNaz.Visible = False
        MnuStampeClassificheGSSReg.Visible = False
        MnuStampeSottoClassifiche.Visible = False
        mnuClassificaArgeAlp.Visible = False
        MnuStampeSplint.Visible = False
        mnuStampeStaffette.Visible = False
        mnuStampaDescrizionePunti.Visible = False
        MnuStampeMTBO.Visible = False
        MnuStampeCalleRoDisponibili.Visible = False
        MnuStampeCalleRoNoleggiate.Visible = False
        mnuStampeCalleRoNoleggiateNomi.Visible = False
        MnuStampeBusteSocieta.Visible = False
        mnuStampeBusteSocietaLoghi.Visible = False
        MnuSegreteriaRicevute.Visible = False
        ' Several entries below are referenced only by generic designer names such as
        ' ToolStripMenuItem7. Check the designer before renaming or removing controls, because
        ' these lines must change with them.
        ToolStripMenuItem7.Visible = False
        MnuStampeAltre.Visible = False
        MnuImportaObterexCalleRo.Visible = False
        MnuImportaObterexCalleRoImposta.Visible = False
        MnuImportaFiso.Visible = False
        MnuImportaSymbols.Visible = False
        MnuImportaSymbolsPercorsi.Visible = False
        mnuImportaObterexIscrizioni.Visible = False
        MnuImportaIscrizioniGara.Visible = False
        mnuImportaIscrizioniDaExcel.Visible = False
        mnuImportaArgeAlp.Visible = False
        MnuImportaOcad.Visible = False
        MnuImportaOcad8Staffette.Visible = False
        MnuImportaOcadTxt.Visible = False
        MnuImportaOcad10.Visible = False
        MnuImportaOcadXml.Visible = False
        MnuImportaFisoIscrizioni.Visible = False
        MnuImportaFisoIscrizioniInternet.Visible = False
        MnuImportaFisoIscrizioniStaffette.Visible = False
        MnuImportaIof.Visible = False
        MnuImportaIofPercorsi.Visible = False
        MnuImportaIOF30Iscrizioni.Visible = False
        MnuImportaIOF30Staffette.Visible = False
        MnuImportaPursePen.Visible = False
        MnuImportaCondes.Visible = False
        mnuOrienteeringOnLine.Visible = False
        mnuImportaSportIdent.Visible = False
        mnuImportaCaen.Visible = False
        MnuImportaOrigare.Visible = False
        MnuImportaRadioSender.Visible = False
        MnuExpTxtFileFiso.Visible = False
        MnuEsportaFomatoHtml.Visible = False
        MnuEsportaFormatoExcelClassificaSocietaNaz.Visible = False
        MnuEsportaFormatoExcelClassificaSocietaReg.Visible = False
        MnuEsportaFormatoExcelClassificaStaffette.Visible = False
        mnuEsportaFormatoExcelClassificaGenerale.Visible = False
        mnuEsportaExcelSottoClassifiche.Visible = False
        MnuEsportaFormatoExcelFileFiso.Visible = False
        MnuEsportaFormatoExcelClassificaSocietaNaz.Visible = False
        MnuEsportaFormatoExcelClassificaSocietaReg.Visible = False
        MnuEsportaPdfGrigliaCategorieSenza.Visible = False
        MnuPDFGriglieAccorpate.Visible = False
        MnuPDFGriglieAccorpateSenza.Visible = False
        MnuEsportaPdfStaffetteSocieta.Visible = False
        MnuPDFClassificaAccorpate.Visible = False
        MnuEsportaPdfClassificaSocietaNaz.Visible = False
        MnuEsportaPdfClassificaSocietaReg.Visible = False
        MnuEsportaPdfClassificaSplint.Visible = False
        MnuEsportaPdfStaffetteSocieta.Visible = False
        MnuEsportaPdfGrigliaStaffette.Visible = False
        MnuEsportaPdfClassificaStaffette.Visible = False
        MnuEsportaFormatoOrigare.Visible = False
        MnuEsportaOrigareTesserati.Visible = False
        MnuEsportaFormatoIof.Visible = False
        MnuEsportaFormatoIofPercorsi.Visible = False
        MnuEsportaIOF30Griglia.Visible = False
        MnuEsportaIOF30Risultati.Visible = False
        MnuEsportaIOF30Staffette.Visible = False
        mnuEsportaIOF30GrigliaStaffette.Visible = False
        MnuEsportaIOF30Staffette.Visible = False
        mnuEsportaIofWRE.Visible = False
        MnuEsportaFormatoWinSplits.Visible = False
        MnuEsportaWinSplitXML.Visible = False
        MnuEsportaWinSplitXML.Visible = False
        MnuEsportaFormatoWinSplits.Visible = False
        mnuEsportaJson.Visible = False
        mnuEsportaJsonGriglia.Visible = False
        mnuEsportaJsonClassifiche.Visible = False
        mnuEsportaMobile.Visible = False
        mnuEsportaHtmlMobile.Visible = False
        MnuEsportaFiso.Visible = False
        mnuEsportaSplitsBrowser.Visible = False
        mnuEsportaSplitsBrowserCSV.Visible = False
        MnuOpzioniTempoPartenza.Visible = False
        mnuUtilitaModificaTempoPunto.Visible = False
        MnuAzzeraPettorali.Visible = False
        MnuUtilitaRiassegnaPettorali.Visible = False
        MnuUtilitaPettoraliND.Visible = False
        MnuUtilitaCardNoleggio.Visible = False
        MnuUtilitaRicalcola.Visible = False
        mnuUtilitaCopieFileGara.Visible = False
        mnuUtilitaOperazioniAuto.Visible = False
        mnuUtilitaSIBackup.Visible = False
        mnuUtilitaAttraversamenti.Visible = False
        mnuUtilitaPlugins.Visible = False
        cmdUtilitaPuntiRadio.Visible = False
        mnuUtilitaSIBackup.Visible = False
        mnuUtilitaRecuperoBackup.Visible = False
        mnuStatoWebServer.Visible = False
        MnuOpzioniBar3.Visible = False
        MnuOpzioniBar2.Visible = False
        MnuEsegui.Visible = False
        mnuEseguiRadioSender.Visible = False
        MnuEseguiCalleRo.Visible = False
        mnuEseguiObterexChat.Visible = False
        mnuEseguiSymbols.Visible = False
        mnuEseguiVisual.Visible = False
        mnuElencoWRE.Visible = False
        MnuUtilitaListeBase.Visible = False
        MnuElenchiSottoclassifiche.Visible = False
        MnuElenchiSeparator1.Visible = False
        MnuOpzioniBunner.Visible = False
        mnuOpzioniValuta.Visible = False
        MnuOpzionBar1.Visible = False
        MnuOpzionBar2.Visible = False
        mnuImpostazioniGara.Visible = False
        MnuVisualizzaPagamenti.Visible = False
        mnuVisualizzaClassificaPuntiRadio.Visible = False
        ToolStripMenuItem8.Visible = False
        MnuStampaAccorpateSeparatore.Visible = False
        ToolStripMenuItem19.Visible = False
        ToolStripMenuItem24.Visible = False
        ToolStripMenuItem2.Visible = False
        MnuStampeClassificheSeparator3.Visible = False
        ToolStripMenuItem10.Visible = False
        ToolStripMenuItem9.Visible = False
        MnuExpTxtBar2.Visible = False
        ToolStripMenuItem4.Visible = False
        ' These toolbar items are hidden by position, so the same ordering caveat applies as for
        ' the slave toolbar.
        tbToolBar.Items(13).Visible = False
        tbToolBar.Items(14).Visible = False
        tbToolBar.Items(21).Visible = False

    End Sub


    ''' <summary>
    ''' Gives every competitor of a category the same start time and marks them as started (PAR). A
    ''' Nothing category leaves everything unchanged. Tempo is passed ByRef but is only read.
    ''' </summary>
    Public Sub CreaGriglieScore(ByVal categoria As DatiCategoria, ByRef Tempo As TimeSpan)

        If categoria Is Nothing Then Exit Sub
        ' The launch time is stored on the category itself as well as on each athlete.
        categoria.TempoLancio = Tempo
        ' Relay example: with Tempo 10:30:00 and three legs, leg 1 gets 10:30:00, legs 2 and 3 get
        ' 00:00:00, and all three are set to PAR.
        If Gara.TipoGara = TypeGara.Staffetta Then
            For Each a As DatiAtleta In Gara.GetAtletiCategoria(categoria)
                If a.Frazione = 1 Then
                    a.TempoPartenza = Tempo
                Else
                    a.TempoPartenza = New TimeSpan(0, 0, 0)
                End If
                a.Situazione = TypeSituazione.PAR
            Next a
        Else
            ' Non-relay races scan every athlete and match by category name rather than using
            ' GetAtletiCategoria. String.Compare returns 0 only for equal names under its default
            ' case-sensitive comparison.
            For Each a As DatiAtleta In Gara.Atleti.Values
                If String.Compare(categoria.Nome, a.Categoria) = 0 Then
                    a.TempoPartenza = Tempo
                    a.Situazione = TypeSituazione.PAR
                End If
            Next a
        End If

    End Sub

    ''' <summary>
    ''' Maps a TipoStampaPDF value to one exporter call. The optional categoria or societa narrows
    ''' the printout to a single item, and when it is Nothing all items are printed. showWait
    ''' controls the wait form, and stampaPagato reaches only the single-club grid export.
    ''' </summary>
    Public Sub StampaPDF(ByRef tipo As TipoStampaPDF, Optional ByVal categoria As DatiCategoria = Nothing, Optional ByVal societa As DatiSocieta = Nothing, Optional ByRef showWait As Boolean = True, Optional ByVal stampaPagato As Boolean = False)

        Dim doc As Boolean
        Dim nomeFileFinale As String

        ' Any failure from here on, including inside the exporters, jumps to errGen. That path
        ' closes the wait form if it was shown and reports error 45.
        On Error GoTo errGen

        ' The file must synchronise first. If SincronizzaFile returns False the routine stops
        ' before any wait form or file is created.
        If Not SincronizzaFile() Then Exit Sub

        ' DoEvents lets the wait form paint before the export blocks the UI thread.
        If showWait Then My.Forms.FrmWait.Show()
        Application.DoEvents()
        nomeFileFinale = Exp.GetFreeFile("Stampa", "pdf")
        Select Case tipo
            Case TipoStampaPDF.Griglia
                doc = PdfExport.ExpPDF.Instance.EsportaGrigliaPDF(nomeFileFinale)
            Case TipoStampaPDF.Griglia2
                doc = PdfExport.ExpPDF.Instance.EsportaGrigliaPDF2(nomeFileFinale, MyEngine.Instance.Opzioni.StampaMinutiMancanti)
            Case TipoStampaPDF.GrigliaCategorie
                ' With no category, all categories are exported and the UnaCategoriaPerPagina
                ' option decides page breaks. With a category, only that one is exported. The grid
                ' variants below differ only in the trailing Boolean arguments passed to
                ' EsportaGrigliaCategorie.
                If categoria Is Nothing Then
                    doc = PdfExport.ExpPDF.Instance.EsportaGrigliaCategorie(nomeFileFinale, True, Nothing,
                                                                            MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
                Else
                    doc = PdfExport.ExpPDF.Instance.EsportaGrigliaCategorie(nomeFileFinale, False, categoria)
                End If
            Case TipoStampaPDF.ListaIscritti
                If categoria Is Nothing Then
                    doc = PdfExport.ExpPDF.Instance.EsportaGrigliaCategorie(nomeFileFinale, True, Nothing,
                                                                            MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False, False, True)
                Else
                    doc = PdfExport.ExpPDF.Instance.EsportaGrigliaCategorie(nomeFileFinale, False, categoria, False, False, False, True)
                End If
            Case TipoStampaPDF.GrigliaOriginale
                If categoria Is Nothing Then
                    doc = PdfExport.ExpPDF.Instance.EsportaGrigliaCategorie(nomeFileFinale, True, Nothing,
                                                                            MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False, True)
                Else
                    doc = PdfExport.ExpPDF.Instance.EsportaGrigliaCategorie(nomeFileFinale, False, categoria, False, False, True)
                End If
            Case TipoStampaPDF.GrigliaSocieta
                ' The club grid follows the same pattern. With no club, all clubs are exported.
                ' For a single club, stampaPagato is forwarded.
                If societa Is Nothing Then
                    doc = PdfExport.ExpPDF.Instance.ExpPDFGriglieSocieta(nomeFileFinale, True, Nothing,
                                                                         MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False, True)
                Else
                    doc = PdfExport.ExpPDF.Instance.ExpPDFGriglieSocieta(nomeFileFinale, False, societa, False, stampaPagato)
                End If
            Case TipoStampaPDF.ClassificaFinale

                ' The final ranking exporter is chosen by race type. Normale, SequenzaLibera and
                ' Staffetta share one exporter, score races use the score exporter, and any other
                ' type runs no export in this branch.
                Select Case Gara.TipoGara
                    Case TypeGara.Normale, TypeGara.SequenzaLibera, TypeGara.Staffetta
                        If categoria Is Nothing Then
                            doc = PdfExport.ExpPDF.Instance.ExpPDFClassifica(nomeFileFinale, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
                        Else
                            doc = PdfExport.ExpPDF.Instance.ExpPDFClassifica(nomeFileFinale, False, categoria)
                        End If
                    Case TypeGara.score
                        If categoria Is Nothing Then
                            doc = PdfExport.ExpPDF.Instance.ExpPDFClassificaScore(nomeFileFinale, True, Nothing,
                                                                                  MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
                        Else
                            doc = PdfExport.ExpPDF.Instance.ExpPDFClassificaScore(nomeFileFinale, False, categoria)
                        End If
                End Select
            Case TipoStampaPDF.ClassicaSplint
                ' Without a category the split ranking covers everything. With one, the two False
                ' flags precede the category, unlike the StampaSplit call, which passes True,
                ' True.
                If categoria Is Nothing Then
                    doc = PdfExport.ExpPDF.Instance.ExpPDFClassificaSplint(nomeFileFinale, True)
                Else
                    doc = PdfExport.ExpPDF.Instance.ExpPDFClassificaSplint(nomeFileFinale, False, False, categoria)
                End If
            Case TipoStampaPDF.ClassificaSocieta
                doc = PdfExport.ExpPDF.Instance.ExpPDFClassificaSocieta(nomeFileFinale)
            Case TipoStampaPDF.BusteSocieta
                doc = PdfExport.ExpPDF.Instance.ExpPDFBusteSocieta(nomeFileFinale)
            ' Envelopes with fee use the same exporter as plain club envelopes, with the extra
            ' True argument.
            Case TipoStampaPDF.BusteSocietaQuota
                doc = PdfExport.ExpPDF.Instance.ExpPDFBusteSocieta(nomeFileFinale, True)
        End Select

        ' The value in doc is not consulted. OpenLink runs for every tipo once the Select
        ' completes without error.
        If showWait Then ResetWaitForm()
        OpenLink(nomeFileFinale)
        Exit Sub

errGen:
        If showWait Then ResetWaitForm()
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))

    End Sub


    ''' <summary>
    ''' Prints one club receipt. The file is opened only when the exporter reports success.
    ''' ModificaFile runs after the export on both outcomes, but is skipped if an error jumps to
    ''' errGen.
    ''' </summary>
    Public Sub StampaRicevutaSocietaPDF(ByVal ricevuta As DatiRicevuta)

        Dim nomeFile As String

        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        If PdfExport.ExpPDF.Instance.RicevutaSocieta(nomeFile, ricevuta) Then
            OpenLink(nomeFile)
        End If
        ModificaFile()

        Exit Sub
errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))

    End Sub

    ''' <summary>
    ''' Prints every receipt in a single PDF. The loop stops at the first receipt of athlete type
    ''' and asks once whether existing receipts should be overwritten.
    ''' </summary>
    Public Sub StampaTutteRicevutePDF()

        Dim nomeFile As String
        Dim ricevuta As DatiRicevuta
        Dim sovrascrivi = False
        Dim rispostaSovr As DialogResult


        For Each ricevuta In Gara.Ricevute
            If ricevuta.Tipo = RicevutaType.Atleta Then
                ' In slave mode the answer is forced to Yes without prompting. Otherwise Cancel
                ' aborts the whole print, Yes sets overwrite, and No prints without overwriting.
                If Slave Then rispostaSovr = DialogResult.Yes _
                Else rispostaSovr = MessageBox.Show(LM.T("Sovrascrivere e stampare le ricevute già create?"), LM.T("Stampa ricevute"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If rispostaSovr = DialogResult.Cancel Then Exit Sub
                If rispostaSovr = DialogResult.Yes Then sovrascrivi = True
                Exit For
            End If
        Next ricevuta

        ' The error handler is installed only after the prompt, so failures while scanning
        ' Gara.Ricevute are not caught by errGen. If no athlete receipt exists, no prompt appears
        ' and sovrascrivi stays False.
        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        If PdfExport.ExpPDF.Instance.StampaTutteRicevute(nomeFile, sovrascrivi) Then
            OpenLink(nomeFile)
        End If
        ModificaFile()

        Exit Sub
errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))

    End Sub

    ''' <summary>
    ''' Resolves which receipt to print in order of preference: the one passed in, then the
    ''' athlete's existing receipt from Gara, and finally a new one from Gara.NuovaRicevuta. A first
    ''' print therefore always yields a receipt to export.
    ''' </summary>
    Public Sub StampaRicevutaAtletaPDF(ByVal atleta As DatiAtleta, Optional ricevuta As DatiRicevuta = Nothing)

        Dim nomeFile As String
        Dim rice As DatiRicevuta
        If ricevuta Is Nothing Then
            rice = Gara.GetRicevutaAtleta(atleta)
        Else
            rice = ricevuta
        End If
        If rice Is Nothing Then
            rice = Gara.NuovaRicevuta(atleta)
        End If

        ' The error handler starts after the receipt lookup, so errors in GetRicevutaAtleta or
        ' NuovaRicevuta are not routed to errGen.
        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        If PdfExport.ExpPDF.Instance.RicevutaAtleta(nomeFile, atleta, rice) Then
            OpenLink(nomeFile)
        End If
        ModificaFile()

        Exit Sub
errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))

        ' The cursor is reset only on the error path. A successful print leaves the cursor as it
        ' was.
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub StampaStatistiche()

        Dim nomeFile As String

        On Error GoTo errGen


        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        ' The exporter's return value is ignored here. The file is opened whenever no error was
        ' raised.
        PdfExport.ExpPDF.Instance.StampaStatistiche(nomeFile)
        OpenLink(nomeFile)
        Exit Sub

errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub StampaSplit(ByVal include As List(Of DatiAtleta))

        Dim nomeFile As String

        On Error GoTo errGen
        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        ' The selected athletes are passed as the include list, with no category, so the split
        ' ranking is limited to that list.
        PdfExport.ExpPDF.Instance.ExpPDFClassificaSplint(nomeFile, True, True, Nothing, include)
        OpenLink(nomeFile)
        Exit Sub

errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Stampa un elenco di atleti che vengono inseriti nella lista include
    ''' </summary>
    ''' <param name="include">Lista degli atleti da stampare</param>
    Public Sub StampaElenco(ByVal include As List(Of DatiAtleta), Optional ByVal stampaTempi As Boolean = True,
                            Optional ByVal titolo As String = "LISTA ATLETI")

        Dim nomeFile As String

        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        ' This list uses the StdPdf printer rather than ExpPDF. stampaTempi and titolo default to
        ' printing times under the heading "LISTA ATLETI".
        Prints.STD.StdPdf.Instance.StampaSelezionati(nomeFile, include, stampaTempi, titolo)
        OpenLink(nomeFile)
        Exit Sub

errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub StampaElencoRicevute()

        Dim nomeFile As String

        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        Prints.STD.StdPdf.Instance.StampaElencoRicevute(nomeFile)
        OpenLink(nomeFile)
        Exit Sub

errGen:
        ' Unlike the other routines, the error caption here is a plain "Errore" without the
        ' translated error number.
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, "Errore")
        Cursor.Current = Cursors.Default

    End Sub

    Public Sub StampaPodi()

        Dim nomeFile As String

        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        ' As with the statistics print, the file is opened whenever StampaPodi raises no error.
        PdfExport.ExpPDF.Instance.StampaPodi(nomeFile)
        OpenLink(nomeFile)
        Exit Sub

errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' soloNoleggiate selects whether the list is limited to rented chips, as decided by
    ''' StampaCalleRo.
    ''' </summary>
    Public Sub StampaCard(ByVal soloNoleggiate As Boolean)

        Dim nomeFile As String


        ' With no rental cards recorded, nothing is printed. The user may open the card management
        ' dialog, but the routine exits whatever the answer, so the print must be requested again
        ' afterwards.
        If Gara.CalleroNoleggio.Count <= 0 Then
            If System.Windows.Forms.MessageBox.Show(LM.T("Elenco Si-Card a noleggio vuoto.") & vbCrLf _
                                                & LM.T("Aprire la gestione Si-Card?"),
                                                LM.T("Si-Card a noleggio"), MessageBoxButtons.YesNo,
                                                MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                Dim f As New FrmGestioneCalleRo
                f.ShowDialog()
            End If
            Exit Sub
        End If

        On Error GoTo errGen

        nomeFile = Exp.GetFreeFile("Stampa", "pdf")
        ' soloNoleggiate is forwarded unchanged to StdPdf.StampaCalleRo.
        Prints.STD.StdPdf.Instance.StampaCalleRo(nomeFile, soloNoleggiate)
        OpenLink(nomeFile)
        Exit Sub

errGen:
        MsgBox(LM.T("Impossibile creare il file di stampa pdf."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 45))
        Cursor.Current = Cursors.Default

    End Sub

#End Region

End Class
