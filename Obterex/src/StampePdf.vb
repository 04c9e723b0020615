' Builds printable PDF reports for the current race, with one public method per report. Nearly
' every method follows the same path: get a target file name from GetFreeFile or GetFreeFileOris,
' hand it to an exporter singleton (Prints.STD.StdPdf, ExpPDF, ExpPDF2 or Prints.IOC), then open
' the result with OpenLink. Any exception inside the Try is shown through MsgBoxEx.ShowException,
' and OpenLink is skipped. The race data always comes from MyEngine.Instance through the Gara
' property. Several methods also round-trip the shared UnaCategoriaPerPagina option through a
' local variable around the export call.
Imports Evnovo.Windows
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class StampePdf
    ''' <summary>
    ''' The only instance. The constructor is private, so callers reach every report through
    ''' StampePdf.Instance.
    ''' </summary>
    Public Shared Instance As New StampePdf

    ''' <summary>
    ''' Reads MyEngine.Instance.Gara on every access instead of caching it, so each report uses
    ''' whichever race the engine holds at the moment of the call.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Asks the user for one category in FrmSelCategorie and prints the relay start grid for that
    ''' category alone. It passes False for tutte so the exporter does not print every category.
    ''' </summary>
    Public Sub StampaGrigliaStaffetteCategoria()
        Using frm As New FrmSelCategorie

        ' Cancelling the dialog, or confirming with no category selected, ends the method with no
        ' file created. Exit Sub inside Using still disposes the form.
        If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        If frm.Categoria Is Nothing Then Exit Sub

        ' The page-break choice comes from the global option, not from the dialog. A literal False
        ' is passed to the ByRef tutte parameter, so VB supplies a temporary and nothing is
        ' written back here.
        StampaGrigliaStaffette(False, frm.Categoria, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
        End Using

    End Sub

    ''' <summary>
    ''' Prints the relay start grid through StdPdf.EsportaStaffetteCategorie. Called with no
    ''' arguments, it prints every category (tutte defaults to True, categoria to Nothing) without
    ''' forcing one category per page.
    ''' </summary>
    Public Sub StampaGrigliaStaffette(Optional ByRef tutte As Boolean = True,
                                      Optional categoria As DatiCategoria = Nothing,
                                      Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            ' The file name is obtained inside the Try, so a failure to get one is reported the
            ' same way as an export failure.
            fileName = GetFreeFile("Stampa", "pdf")

            ' StampaGrigliaGruppi calls the same exporter with the label "GRUPPI" and True as the
            ' last flag. The label and that flag are the only differences between the two reports.
            Prints.STD.StdPdf.Instance.EsportaStaffetteCategorie(fileName, tutte, categoria, unaCategoriaPerPagina, True, "STAFFETTE", False)

            ' Reached only when the export returned normally. A thrown exception jumps straight to
            ' the Catch, so a partly written or missing file is never opened.
            OpenLink(fileName)
        Catch ex As Exception
            ' The user sees ex.Message plus a fixed caption passed through LM.T. The exception
            ' object is handed over as well, so no error escapes to the caller of any report
            ' method.
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Relay grid grouped by club. A Nothing societa together with tutte=True lets the exporter
    ''' cover all clubs, while a given societa with tutte=False limits it to that one.
    ''' </summary>
    Public Sub StampaStaffetteSocieta(Optional ByRef tutte As Boolean = True,
                                      Optional societa As DatiSocieta = Nothing,
                                      Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Prints.STD.StdPdf.Instance.EsportaStaffetteSocieta(fileName, tutte, societa, unaCategoriaPerPagina, True)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the leg-runner grid. Gara.MultiPercorso is read at call time and passed on, and
    ''' frazione defaults to 0 when no leg is given. aggiungiCheck is forwarded unchanged to
    ''' EsportaFrazionisti.
    ''' </summary>
    Public Sub StampaGrigliaFrazionisti(aggiungiCheck As Boolean, Optional categoria As DatiCategoria = Nothing, Optional frazione As Integer = 0)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Prints.STD.StdPdf.Instance.EsportaFrazionisti(fileName, Gara.MultiPercorso, aggiungiCheck, categoria, frazione)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The export runs with the fixed arguments (False, True, 0) on ExpPDF.EsportaGrigliaPDF2. None
    ''' of the optional parameters affect the output.
    ''' </summary>
    Public Sub StampaGrigliaMinutiStaffette(Optional ByRef tutte As Boolean = True,
                                      Optional categoria As DatiCategoria = Nothing,
                                      Optional unaCategoriaPerPagina As Boolean = False,
                                      Optional x3 As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.EsportaGrigliaPDF2(fileName, False, True, 0)
            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Club start grids via ExpPDF.ExpPDFGriglieSocieta. The page-break value actually sent comes
    ''' from MyEngine.Instance.Opzioni. The flags stampaPagato, stampaVacanti, stampaQuote and
    ''' listaIscritti pass straight through to the exporter.
    ''' </summary>
    Public Sub StampaGriglieSocieta(Optional ByRef tutte As Boolean = True,
                                   Optional ByRef datiSocieta As DatiSocieta = Nothing,
                                   Optional ByRef unaCategoriaPerPagina As Boolean = False,
                                   Optional ByVal stampaPagato As Boolean = False,
                                   Optional ByVal stampaVacanti As Boolean = True,
                                   Optional ByVal stampaQuote As Boolean = True,
                                   Optional ByVal listaIscritti As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                ' The option is copied into a local so it can be handed to the exporter as a plain
                ' variable. Whatever the local holds after the call is stored back into the
                ' options on the next step.
                Dim uuu = .UnaCategoriaPerPagina

                ExpPDF.Instance.ExpPDFGriglieSocieta(fileName, tutte, datiSocieta, uuu, stampaPagato, stampaVacanti, stampaQuote, listaIscritti)

                ' Writes the local back into the shared options. If the exporter takes the value
                ' ByRef and changes it, the change persists for later reports. If the export
                ' throws, this line is skipped and the option keeps its earlier value.
                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Grid for free-start races. ordine picks the sort order, and ragruppaPerCategoria controls
    ''' whether runners are grouped by category. Both go unchanged to
    ''' ExpPDF.EsportaGrigliaPartenzaLibera.
    ''' </summary>
    Public Sub StampaGrigliePartenzeLibere(ordine As TipoOrdine, ragruppaPerCategoria As Boolean)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.EsportaGrigliaPartenzaLibera(fileName, ordine, ragruppaPerCategoria)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Group start grid, produced by the same StdPdf exporter as the relay grid but with the
    ''' "GRUPPI" label and the final flag set to True.
    ''' </summary>
    Public Sub StampaGrigliaGruppi(Optional ByRef tutte As Boolean = True,
                                      Optional categoria As DatiCategoria = Nothing,
                                      Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Prints.STD.StdPdf.Instance.EsportaStaffetteCategorie(fileName, tutte, categoria, unaCategoriaPerPagina, True, "GRUPPI", True)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Entry list built on the category grid exporter. The three fixed booleans (False, False,
    ''' True) select the list layout, stampaGareMd is forwarded, and the page-break setting
    ''' round-trips through the shared option.
    ''' </summary>
    Public Sub StampaListaIscritti(Optional tutte As Boolean = True,
                                   Optional datiCategoria As DatiCategoria = Nothing,
                                   Optional stampaGareMd As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                Dim uuu = .UnaCategoriaPerPagina

                ExpPDF.Instance.EsportaGrigliaCategorie(fileName, tutte, datiCategoria, uuu, False, False, True, stampaGareMd)

                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Start grid for merged categories (DatiCategoriaAccorpata). stampaVacanti defaults to True,
    ''' so vacant slots are included unless the caller turns them off.
    ''' </summary>
    Public Sub StampaGrigliaAccorpate(Optional ByRef tutte As Boolean = True,
                                      Optional categoria As DatiCategoriaAccorpata = Nothing,
                                      Optional unaCategoriaPerPagina As Boolean = False,
                                      Optional stampaVacanti As Boolean = True)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.EsportaGrigliaCategorieAccorpate(fileName, tutte, categoria, unaCategoriaPerPagina, stampaVacanti)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Results report whose exporter depends on the race type. soloModificate is forwarded so the
    ''' exporter can restrict the output, and unaCategoriaPerPagina comes from the caller rather
    ''' than from the shared option.
    ''' </summary>
    Public Sub StampaClassifica(Optional ByRef tutte As Boolean = True,
                                        Optional categoria As DatiCategoria = Nothing,
                                        Optional unaCategoriaPerPagina As Boolean = False,
                                Optional soloModificate As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ' Normale, SequenzaLibera and Staffetta share ExpPDFClassifica, and Score uses
            ' ExpPDFClassificaScore. Any other TipoGara matches no Case, so no exporter is called
            ' before OpenLink.
            Select Case Gara.TipoGara
                Case TypeGara.Normale, TypeGara.SequenzaLibera, TypeGara.Staffetta
                    ExpPDF.Instance.ExpPDFClassifica(fileName, tutte, categoria, unaCategoriaPerPagina, soloModificate)
                Case TypeGara.Score
                    ExpPDF.Instance.ExpPDFClassificaScore(fileName, tutte, categoria, unaCategoriaPerPagina, soloModificate)
            End Select
            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Split times by club. This export shows a wait form while it runs, unlike the quicker reports
    ''' that call the exporter directly.
    ''' </summary>
    Public Sub StampaSplitSocieta(Optional ByRef tutte As Boolean = True,
                                        Optional societa As DatiSocieta = Nothing)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            FrmWait.Show()
            ' Lets the message loop paint the wait form before the export blocks the UI thread.
            ' Without it, the form could stay blank until the export ends.
            Application.DoEvents()
            ExpPDF.Instance.ExpPDFSplitSocieta(fileName, tutte, societa)
            ' The wait form is reset before the PDF viewer opens, so it does not stay on screen
            ' behind the document.
            frmMain.Instance.ResetWaitForm()

            OpenLink(fileName)

        Catch ex As Exception
            ' Also reset on failure, so an exception in the export cannot leave the wait form
            ' showing under the error box.
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Club standings from StdPdf.ExpPDFPosizioniSocieta. tutte and societa work together as in the
    ''' other club reports: Nothing with tutte=True covers every club.
    ''' </summary>
    Public Sub StampaPosizioniSocieta(Optional ByRef tutte As Boolean = True, Optional societa As DatiSocieta = Nothing)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Prints.STD.StdPdf.Instance.ExpPDFPosizioniSocieta(fileName, tutte, societa)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Error-estimate report from StdPdf.ExpPDFStimaErrori, using the same category and page-break
    ''' arguments as the results reports.
    ''' </summary>
    Public Sub StampaStimaErrori(Optional ByRef tutte As Boolean = True,
                                        Optional categoria As DatiCategoria = Nothing,
                                        Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Prints.STD.StdPdf.Instance.ExpPDFStimaErrori(fileName, tutte, categoria, unaCategoriaPerPagina)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Signature sheet, wrapped in the wait-form sequence: show, DoEvents, export, reset on success
    ''' and in the Catch.
    ''' </summary>
    Public Sub StampaFoglioFirma(Optional ByRef tutte As Boolean = True,
                                        Optional categoria As DatiCategoria = Nothing)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            FrmWait.Show()
            Application.DoEvents()

            Prints.STD.StdPdf.Instance.ExpPDFFoglioFirma(fileName, tutte, categoria)
            frmMain.Instance.ResetWaitForm()

            OpenLink(fileName)

        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Lantern report with no parameters. Everything it needs is read by ExpPDF.StampaLanterne from
    ''' the current race.
    ''' </summary>
    Public Sub StampaLanterne()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            FrmWait.Show()
            Application.DoEvents()

            ExpPDF.Instance.StampaLanterne(fileName)
            frmMain.Instance.ResetWaitForm()

            OpenLink(fileName)

        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lantern passage report, using the same wait-form handling as StampaLanterne but a different
    ''' ExpPDF method.
    ''' </summary>
    Public Sub StampaPassaggiLanterne()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            FrmWait.Show()
            Application.DoEvents()

            ExpPDF.Instance.StampaLanternePassaggi(fileName)
            frmMain.Instance.ResetWaitForm()

            OpenLink(fileName)

        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' First-point statistics. There are no parameters, and the wait form is shown for the duration
    ''' of the export.
    ''' </summary>
    Public Sub StampaStatistichePrimoPunto()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            FrmWait.Show()
            Application.DoEvents()

            ExpPDF.Instance.StampaStatistichePrimoPunto(fileName)
            frmMain.Instance.ResetWaitForm()

            OpenLink(fileName)

        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Thermal receipt for a single runner. The DatiAtleta is passed straight to
    ''' ExpPDFRicevutaTermica, and the wait form brackets the call.
    ''' </summary>
    Public Sub StampaRicevutaTermica(ByVal atleta As DatiAtleta)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            FrmWait.Show()
            Application.DoEvents()

            ExpPDF.Instance.ExpPDFRicevutaTermica(fileName, atleta)
            frmMain.Instance.ResetWaitForm()

            OpenLink(fileName)

        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' GSS club standings through ExpPDF.ExpPDFClassificaSocietaGSS. Its companion
    ''' StampaClassificheGSSRegionale differs only in calling the group-standings method.
    ''' </summary>
    Public Sub StampaClassificheGSSNazionale()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFClassificaSocietaGSS(fileName)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' GSS group standings through ExpPDF.ExpPDFClassificaGruppiGSS, with no parameters besides the
    ''' file name.
    ''' </summary>
    Public Sub StampaClassificheGSSRegionale()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFClassificaGruppiGSS(fileName)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' GSS trail standings. grado1, grado2 and classificaPunti select what StdPdf includes, and the
    ''' page-break setting round-trips through the shared option.
    ''' </summary>
    Public Sub StampaClassificheTrailGSS(grado1 As Boolean, grado2 As Boolean, classificaPunti As Boolean)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                Dim uuu = .UnaCategoriaPerPagina

                Prints.STD.StdPdf.Instance.EsportaClassificaGSSTrail(fileName, grado1, grado2, classificaPunti, uuu)

                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Relay results via StdPdf.EsportaClassificaStaffette. frazione defaults to 0 and is forwarded
    ''' unchanged, so the exporter decides what leg 0 means.
    ''' </summary>
    Public Sub StampaClassificheStaffette(Optional ByRef tutte As Boolean = True,
                                                Optional categoria As DatiCategoria = Nothing,
                                                Optional unaCategoriaPerPagina As Boolean = False,
                                                Optional frazione As Integer = 0)

        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")
            Prints.STD.StdPdf.Instance.EsportaClassificaStaffette(fileName, tutte, categoria, unaCategoriaPerPagina, frazione)


            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Results for merged categories. A Nothing categoria with tutte=True lets
    ''' ExpPDFClassificaAccorpate cover all of them.
    ''' </summary>
    Public Sub StampaClassificheAccorpate(Optional ByRef tutte As Boolean = True,
                                                Optional categoria As DatiCategoriaAccorpata = Nothing,
                                                Optional unaCategoriaPerPagina As Boolean = False)

        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")
            ExpPDF.Instance.ExpPDFClassificaAccorpate(fileName, tutte, categoria, unaCategoriaPerPagina)


            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Course results. Leaving percorso as Nothing makes the tutte argument True, so every course
    ''' is printed. Passing a course gives tutte=False and only that course.
    ''' </summary>
    Public Sub StampaClassifichePercorsi(Optional percorso As DatiPercorso = Nothing)

        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                Dim uuu = .UnaCategoriaPerPagina

                ExpPDF.Instance.ExpPDFClassificaPercorsi(fileName, percorso Is Nothing, percorso, uuu)

                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Podium report per course, from ExpPDF.StampaPodiPercorsi. It has no parameters.
    ''' </summary>
    Public Sub StampaPodioPercorsi()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaPodiPercorsi(fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Results at one radio control. Both the point and the category are required arguments, and
    ''' the page-break setting comes from the shared option.
    ''' </summary>
    Public Sub StampaClassifichePuntoRadio(punto As PuntoRadioTemp, categoria As DatiCategoria)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                Dim uuu = .UnaCategoriaPerPagina

                ExpPDF.Instance.ExpPDFClassificaPuntoRadio(fileName, punto, categoria, uuu)

                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Convenience overload that prints the score team ranking for all categories by passing
    ''' Nothing to the main overload.
    ''' </summary>
    Public Sub StampaClassificaScoreTeam()
        StampaClassificaScoreTeam(Nothing)
    End Sub

    Public Sub StampaClassificaScoreTeam(categoria As DatiCategoria)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                Dim uuu = .UnaCategoriaPerPagina

                ' The tutte flag is derived rather than passed in: categoria Nothing gives True
                ' (all categories), and any category gives False (that one only).
                ExpPDF.Instance.EsportaClassificaScoreTeam(fileName, categoria Is Nothing, categoria, uuu)

                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Overload without a category. It forwards Nothing, which the main overload turns into
    ''' tutte=True.
    ''' </summary>
    Public Sub StampaClassificaISF(isf As Engine.Helpers.TeamISF, tipo As Enums.ClassificaISF, completa As Boolean)
        StampaClassificaISF(isf, tipo, completa, Nothing)
    End Sub

    Public Sub StampaClassificaISF(isf As Engine.Helpers.TeamISF, tipo As Enums.ClassificaISF, completa As Boolean, categoria As DatiCategoria)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            With MyEngine.Instance.Opzioni
                Dim uuu = .UnaCategoriaPerPagina

                ' As with the score team ranking, tutte is computed from categoria Is Nothing,
                ' while isf, tipo and completa pass through to EsportaClassificaISF unchanged.
                ExpPDF.Instance.EsportaClassificaISF(fileName, isf, tipo, completa, categoria Is Nothing, categoria, uuu)

                .UnaCategoriaPerPagina = uuu
            End With

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Club envelopes. stampaQuote, stampaNazione and ordineTaglierina go unchanged to
    ''' ExpPDF.ExpPDFBusteSocieta, and no race lookup happens here.
    ''' </summary>
    Public Sub StampaBusteSocieta(stampaQuote As Boolean, stampaNazione As Boolean, ordineTaglierina As Boolean)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFBusteSocieta(fileName, stampaQuote, stampaNazione, ordineTaglierina)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Single-page QR sheet built by ExpPDF2. The header and the two link strings are passed
    ''' through as given.
    ''' </summary>
    Public Sub StampaQR(intestazione As String, linkQR As String, link As String)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF2.Instance.ExpPDFQR(fileName, intestazione, linkQR, link)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' GPS list from ExpPDF.StampaElencoGPS, with no parameters.
    ''' </summary>
    Public Sub StampaElencoGPS()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaElencoGPS(fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Course list for the given runners, with the page header fixed to "LISTA PERCORSI". The list
    ''' is handed to the exporter as is, so the order comes from the caller.
    ''' </summary>
    Public Sub StampaElencoPercorsiAtleta(atleti As List(Of DatiAtleta))
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaPercorsiAtleta(fileName, atleti, "LISTA PERCORSI")

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Controls where runners can retire, built by ExpPDF2. controllaPassaggiRadio is forwarded to
    ''' decide whether radio passages are checked.
    ''' </summary>
    Public Sub StampaPuntiRitirabili(controllaPassaggiRadio As Boolean)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF2.Instance.ExpPDFPuntiRitirabili(fileName, controllaPassaggiRadio)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Multi-day start grids. The category list is built here instead of by the exporter, and the
    ''' tutte parameter plays no part in choosing it.
    ''' </summary>
    Public Sub StampaGriglieMD(Optional tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional unaCategoriaPerPagina As Boolean = False, Optional stampaVacanti As Boolean = True)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Dim listaCategorie As New List(Of DatiCategoria)

            ' A given category produces a one-element list.
            If Not categoria Is Nothing Then
                listaCategorie.Add(categoria)
            Else
                ' Otherwise every category from Gara.Categorie.Values is added, in that
                ' collection's enumeration order.
                listaCategorie.AddRange(Gara.Categorie.Values)
            End If

            ' stampaVacanti defaults to True and reaches the exporter together with the list built
            ' above.
            Prints.STD.StdPdf.Instance.ExpPDFGriglieMD(fileName, unaCategoriaPerPagina, listaCategorie, stampaVacanti)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Multi-day club grids. A given club gives a one-element list, otherwise all clubs from
    ''' Gara.GetSocietaIscritte are used. tutte is not consulted.
    ''' </summary>
    Public Sub StampaGriglieSocietaMD(Optional tutte As Boolean = True, Optional societa As DatiSocieta = Nothing, Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Dim listaSocieta As New List(Of DatiSocieta)

            If Not societa Is Nothing Then
                listaSocieta.Add(societa)
            Else
                listaSocieta.AddRange(Gara.GetSocietaIscritte)
            End If

            Prints.STD.StdPdf.Instance.ExpPDFGriglieSocietaMD(fileName, unaCategoriaPerPagina, listaSocieta)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Multi-day results. The category list is typed as ICategoria so that the same
    ''' StdPdf.ExpPDFClassificaMD method can also receive merged categories from
    ''' StampaClassificaAccorpateMD.
    ''' </summary>
    Public Sub StampaClassificaMD(classificaPunti As Boolean, Optional tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional unaCategoriaPerPagina As Boolean = False, Optional circuito As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Dim listaCategorie As New List(Of ICategoria)

            If Not categoria Is Nothing Then
                listaCategorie.Add(categoria)
            Else
                ' Each DatiCategoria is added one at a time into the ICategoria list, in
                ' Gara.Categorie.Values order.
                For Each cat As DatiCategoria In Gara.Categorie.Values
                    listaCategorie.Add(cat)
                Next
            End If

            ' classificaPunti and circuito go unchanged to ExpPDFClassificaMD, along with the
            ' page-break choice supplied by the caller.
            Prints.STD.StdPdf.Instance.ExpPDFClassificaMD(fileName, classificaPunti, unaCategoriaPerPagina, listaCategorie, circuito)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Multi-day results for merged categories. Before exporting, it stores each runner's position
    ''' inside its own base category.
    ''' </summary>
    Public Sub StampaClassificaAccorpateMD(classificaPunti As Boolean, Optional tutte As Boolean = True, Optional categoria As DatiCategoriaAccorpata = Nothing, Optional unaCategoriaPerPagina As Boolean = False, Optional circuito As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Dim listaCategorie As New List(Of ICategoria)

            If Not categoria Is Nothing Then
                listaCategorie.Add(categoria)
            Else
                ' With no merged category given, every entry in Gara.Accorpate goes into the list.
                For Each cat As DatiCategoriaAccorpata In Gara.Accorpate
                    listaCategorie.Add(cat)
                Next
            End If

            'devo ricalcolare le posizioni come se fosse un percorso
            For Each cat As DatiCategoria In Gara.Categorie.Values
                ' Recomputes multi-day positions one base category at a time, using the same
                ' classificaPunti and circuito flags as the export. The next loop reads
                ' atleta.Posizione, so this call must run first.
                MyEngine.Instance.Progetto.GaraMain.GetPosizioniMD(cat, classificaPunti, circuito)
                For Each atleta In Gara.GetAtletiCategoria(cat)
                    ' Saves the just-computed position as a string under "Posizione.NonAccorpata"
                    ' in the runner's MyData. The key is written for every category's runners even
                    ' when only one merged category is printed, and it stays on the runner after
                    ' the report.
                    atleta.MyData("Posizione.NonAccorpata") = atleta.Posizione.ToString
                Next
            Next

            ' Uses the same exporter as StampaClassificaMD, but the list now holds merged
            ' categories.
            Prints.STD.StdPdf.Instance.ExpPDFClassificaMD(fileName, classificaPunti, unaCategoriaPerPagina, listaCategorie, circuito)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Multi-day trail results. The category list is built the same way as in StampaClassificaMD,
    ''' and tutte is not consulted.
    ''' </summary>
    Public Sub StampaClassificaTrailMD(Optional tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Dim listaCategorie As New List(Of ICategoria)

            If Not categoria Is Nothing Then
                listaCategorie.Add(categoria)
            Else
                For Each cat As DatiCategoria In Gara.Categorie.Values
                    listaCategorie.Add(cat)
                Next
            End If

            Prints.STD.StdPdf.Instance.ExpPDFClassificaTrailMD(fileName, unaCategoriaPerPagina, listaCategorie)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Multi-day GSS trail standings, with both grade flags fixed to True. Only the page-break
    ''' choice is taken from the caller.
    ''' </summary>
    Public Sub StampaClassificaTrailGssMD(Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Prints.STD.StdPdf.Instance.EsportaClassificaGSSTrailMD(fileName, True, True, unaCategoriaPerPagina)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the given sub-rankings (DatiSottoclassifica) through ExpPDF.ExpPDFSottoClassifiche,
    ''' in list order.
    ''' </summary>
    Public Sub StampaSottoClassifiche(scs As List(Of DatiSottoclassifica), Optional unaCategoriaPerPagina As Boolean = False)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFSottoClassifiche(fileName, scs, unaCategoriaPerPagina)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Relay statistics from ExpPDF.StampaStatisticheStaffette, with no parameters.
    ''' </summary>
    Public Sub StampaStatisticheStaffette()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaStatisticheStaffette(fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Multi-day category statistics from ExpPDF, with no parameters.
    ''' </summary>
    Public Sub StampaStatisticheCategorieMD()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaStatisticheCategorieMD(fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Statistics by nation from ExpPDF, with no parameters.
    ''' </summary>
    Public Sub StampaStatisticheNazioni()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaStatisticheNazioni(fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Multi-day podiums. classificaPunti is forwarded so the podium follows the same ranking mode
    ''' as the results.
    ''' </summary>
    Public Sub StampaPodioMD(classificaPunti As Boolean)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaPodiMD(fileName, classificaPunti)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Multi-day club standings from ExpPDF.ExpPDFClassificaSocietaMD.
    ''' </summary>
    Public Sub StampaClassificaSocietaMD()
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFClassificaSocietaMD(fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Standings held by an ArgeAlp manager. The manager is passed before the file name, unlike
    ''' most exporter calls here, and header is used as given.
    ''' </summary>
    Public Sub StampaClassificaArgeAlp(manager As Obterex.Engine.Managers.ArgeAlp, header As String)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFClassificaArgeAlp(manager, fileName, header)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Standings held by a TrofeoRegioni manager, which is passed before the file name.
    ''' </summary>
    Public Sub StampaClassificaTrofeoRegioni(manager As Obterex.Engine.Managers.TrofeoRegioni)
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.ExpPDFClassificaTrofeoRegioni(manager, fileName)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Cards for the given runners. The final False is a fixed flag on ExpPDF.StampaCartellino.
    ''' </summary>
    Public Sub StampaCartellino(atleti As List(Of DatiAtleta))
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF.Instance.StampaCartellino(fileName, atleti, False)

            OpenLink(fileName)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Trail results, with four exporter paths chosen by classificaEstesa and by whether the race
    ''' is a relay trail and staffetta is set.
    ''' </summary>
    Public Sub StampaClassificaTrail(tutte As Boolean, categoria As DatiCategoria, podio As Boolean, classificaEstesa As Boolean, Optional staffetta As Boolean = False, Optional accorpate As Boolean = False)
        ' Checked before a file name is taken: if VerificaAtletiClassificati is False, a warning
        ' is shown and nothing is created or opened.
        If Not Gara.VerificaAtletiClassificati Then
            MessageBox.Show(LM.T("Nessun atleta da stampare"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            Dim listaCategorie As New List(Of ICategoria)
            ' With tutte set, accorpate decides whether the list holds merged categories
            ' (Gara.Accorpate) or base categories (Gara.Categorie.Values).
            If tutte Then
                If accorpate Then
                    For Each cat As DatiCategoriaAccorpata In Gara.Accorpate
                        listaCategorie.Add(cat)
                    Next
                Else
                    For Each cat As DatiCategoria In Gara.Categorie.Values
                        listaCategorie.Add(cat)
                    Next
                End If
            Else
                ' With tutte False, only the given category is listed. A Nothing categoria is
                ' added as a Nothing entry.
                listaCategorie.Add(categoria)
            End If

            ' Starts True so that any path which does not set it still opens the file. Each
            ' exporter below returns a Boolean that is stored here.
            Dim res As Boolean = True
            If classificaEstesa Then
                ' The extended layout uses ExpPDF2. The relay variant applies only when
                ' Gara.TrailMode is Relay and the caller asked for staffetta. Example: TrailMode
                ' Relay with staffetta False still takes ExpPDFClassificaTrailEstesa.
                If Gara.TrailMode = Obterex.Engine.Enums.TrailMode.Relay AndAlso staffetta Then
                    res = ExpPDF2.Instance.ExpPDFClassificaTrailEstesaRelay(fileName, listaCategorie)
                Else
                    res = ExpPDF2.Instance.ExpPDFClassificaTrailEstesa(fileName, listaCategorie)
                End If
            Else
                ' Same relay test for the compact layout. Both compact paths round-trip the
                ' page-break option through a local.
                If Gara.TrailMode = Obterex.Engine.Enums.TrailMode.Relay AndAlso staffetta Then
                    With MyEngine.Instance.Opzioni
                        Dim uuu = .UnaCategoriaPerPagina

                        ' The relay trail exporter receives tutte and categoria directly, not the
                        ' list built above, so the accorpate choice does not reach it.
                        res = Prints.STD.StdPdf.Instance.EsportaClassificaStaffetteTrail(fileName, tutte, categoria, uuu)

                        .UnaCategoriaPerPagina = uuu
                    End With

                Else
                    With MyEngine.Instance.Opzioni
                        Dim uuu = .UnaCategoriaPerPagina

                        ' Non-relay compact results get the prepared list and podio. Example:
                        ' tutte=True, accorpate=False on a non-relay trail passes every base
                        ' category.
                        res = ExpPDF.Instance.ExpPDFClassificaTrail(fileName, listaCategorie, uuu, podio)

                        .UnaCategoriaPerPagina = uuu
                    End With
                End If
            End If
            ' The file is opened only when the chosen exporter returned True. A False result ends
            ' the method quietly, with no message.
            If res Then
                OpenLink(fileName)
            End If
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Pursuit results. Like the trail results, it refuses to run when VerificaAtletiClassificati
    ''' reports no classified runners.
    ''' </summary>
    Public Sub StampaClassificaPursuit(tutte As Boolean, Optional categoria As DatiCategoria = Nothing, Optional podio As Boolean = False)
        If Not Gara.VerificaAtletiClassificati Then
            MessageBox.Show(LM.T("Nessun atleta da stampare"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")
            ' Podium output never breaks pages per category: podio=True sends False whatever the
            ' option says, and podio=False sends the stored UnaCategoriaPerPagina. IIf evaluates
            ' both branches and returns Object, hence the CBool.
            ExpPDF.Instance.ExpPDFClassificaPursuit(fileName, tutte, categoria, CBool(IIf(podio, False, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)), podio)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Jury sheet from ExpPDF2.ExpPDFGiuria, taking a plain list of strings.
    ''' </summary>
    Public Sub StampaGiuria(lista As List(Of String))
        Try
            Dim fileName As String
            fileName = GetFreeFile("Stampa", "pdf")

            ExpPDF2.Instance.ExpPDFGiuria(fileName, lista)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC start grid by club. The file name comes from GetFreeFileOris with the argument "C32A",
    ''' and the categories are reduced to their names before the call.
    ''' </summary>
    Public Sub StampaOrisGrigliaSocieta(entryList As Boolean, categorie As List(Of DatiCategoria), Optional multidays As Boolean = False)
        Try
            Dim fileName = GetFreeFileOris("C32A")

            ' The current Gara is passed explicitly to the IOC printer, together with entryList,
            ' multidays and the category names.
            Prints.IOC.Instance.StampaGriglia(fileName, Gara, entryList, multidays, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC start grid by category. The file name uses the "C51" argument, and the categories are
    ''' passed by name.
    ''' </summary>
    Public Sub StampaOrisGrigliaCategoria(entryList As Boolean, categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C51")

            Prints.IOC.Instance.StampaGrigliaCategorie(fileName, Gara, entryList, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC grid with runner photos. The user may first download photos, and the race type then
    ''' decides which of three IOC printers runs.
    ''' </summary>
    Public Sub StampaOrisGrigliaCategoriaFoto(entryList As Boolean, categorie As List(Of DatiCategoria), Optional frazione As Integer = 0)
        ' Asked before the Try. Answering No skips the download and prints with whatever photos
        ' are already available.
        If MessageBox.Show(LM.T("Scaricare le foto degli atleti?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If Gara IsNot Nothing Then
                FrmWait.Show()
                Application.DoEvents()
                ' Photos are downloaded only when a race is loaded, with the wait form shown
                ' around the call and reset afterwards.
                Managers.FisoWeb.Instance.ScaricaFoto(Gara)
                frmMain.Instance.ResetWaitForm()
            End If
        End If
        Try
            Dim fileName = GetFreeFileOris()
            ' Relay races use the relay photo list for entries and the extended layout with the
            ' chosen frazione otherwise.
            If Gara.TipoGara = TypeGara.Staffetta Then
                If entryList Then
                    Prints.IOC.Instance.StampaGrigliaRelayFoto(fileName, Gara, GetListCategorie(categorie))
                Else
                    ' Only this relay branch uses frazione. The non-relay extended branch below
                    ' always passes 0.
                    Prints.IOC.Instance.StampaGrigliaCategorieFotoEstesa(fileName, Gara, False, frazione, GetListCategorie(categorie))
                End If
            Else
                If entryList Then
                    ' Non-relay entry lists use the plain photo grid, passing entryList (always
                    ' True here).
                    Prints.IOC.Instance.StampaGrigliaCategorieFoto(fileName, Gara, entryList, GetListCategorie(categorie))
                Else
                    Prints.IOC.Instance.StampaGrigliaCategorieFotoEstesa(fileName, Gara, False, 0, GetListCategorie(categorie))
                End If
            End If

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC signature sheet. The user is asked whether to list runners by nation, and the answer
    ''' becomes the perNazioni flag.
    ''' </summary>
    Public Sub StampaOrisGrigliaFoglioFirma(entryList As Boolean, categorie As List(Of DatiCategoria), Optional frazione As Integer = 0)
        Try
            Dim fileName = GetFreeFileOris()
            ' Asked inside the Try after the file name is obtained. Yes gives True, and any other
            ' answer gives False.
            Dim perNazioni As Boolean = MessageBox.Show(LM.T("Stampare elenco per nazione?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes

            Prints.IOC.Instance.StampaGrigliaCategorieFoglioFirma(fileName, Gara, entryList, frazione, perNazioni, GetListCategorie(categorie))
            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC category grid using the "C51" file argument. Only the race and the category names reach
    ''' StampaGrigliaCategorieUniversiadi.
    ''' </summary>
    Public Sub StampaOrisGrigliaCategoriaUniversiadi(entryList As Boolean, categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C51")

            Prints.IOC.Instance.StampaGrigliaCategorieUniversiadi(fileName, Gara, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC results with the "C73" argument. split is forwarded so the IOC printer decides whether
    ''' split times are included.
    ''' </summary>
    Public Sub StampaOrisResult(split As Boolean, categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C73")

            Prints.IOC.Instance.StampaClassifica(fileName, Gara, split, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' IOC relay leg splits, with the "C77" argument passed to GetFreeFileOris.
    ''' </summary>
    Public Sub StampaOrisSplitRelay(categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C77")

            Prints.IOC.Instance.StampaClassificaRelayFrazioniSplit(fileName, Gara, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' IOC pursuit results, using the "C51" file argument and the category names.
    ''' </summary>
    Public Sub StampaOrisResultPuirsuit(categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C51")

            Prints.IOC.Instance.StampaClassificaPursuit(fileName, Gara, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' IOC relay start list, with the "C51" file argument.
    ''' </summary>
    Public Sub StampaOrisStartListRelay(categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C51")

            Prints.IOC.Instance.StampaGrigliaRelay(fileName, Gara, GetListCategorie(categorie))

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' IOC start list in a chosen order. categoria is a single DatiCategoria, so the
    ''' single-category GetListCategorie overload is used, and Nothing prints every category.
    ''' </summary>
    Public Sub StampaOrisStartListOrder(ordine As Prints.StartListOrder, formula1 As Boolean, Optional atletiPerRiga As Integer = 3, Optional ordineInverso As Boolean = False, Optional sinistra As Boolean = True, Optional [all] As Boolean = False, Optional [time] As Boolean = False, Optional [course] As Boolean = False, Optional categoria As DatiCategoria = Nothing)

        Try
            Dim fileName = GetFreeFileOris("C51")

            ' The formula1 layout also receives atletiPerRiga, sinistra, time and course. The
            ' plain layout takes only ordine, ordineInverso and all, so those extra arguments have
            ' no effect there.
            If formula1 Then
                Prints.IOC.Instance.StampaOrdineGrigliaCategorieF1(fileName, Gara, GetListCategorie(categoria), ordine, atletiPerRiga, ordineInverso, sinistra, [all], [time], [course])
            Else
                Prints.IOC.Instance.StampaOrdineGrigliaCategorie(fileName, Gara, GetListCategorie(categoria), ordine, ordineInverso, [all])
            End If


            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' IOC relay results. full selects the detailed printer, which receives frazione, and otherwise
    ''' the simple printer is used with its last flag set to False.
    ''' </summary>
    Public Sub StampaOrisResultRelay(full As Boolean, frazione As Integer, categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C73")

            If full Then
                Prints.IOC.Instance.StampaClassificaRelay(fileName, frazione, Gara, GetListCategorie(categorie))
            Else
                Prints.IOC.Instance.StampaClassificaRelaySimple(fileName, Gara, GetListCategorie(categorie), False)
            End If

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same choice as StampaOrisResultRelay, but the detailed path uses
    ''' StampaClassificaRelayOnlyFirst and the simple path passes True as its last flag.
    ''' </summary>
    Public Sub StampaOrisResultRelayOnlyFirst(full As Boolean, categorie As List(Of DatiCategoria))
        Try
            Dim fileName = GetFreeFileOris("C73")

            If full Then
                Prints.IOC.Instance.StampaClassificaRelayOnlyFirst(fileName, Gara, GetListCategorie(categorie))
            Else
                Prints.IOC.Instance.StampaClassificaRelaySimple(fileName, Gara, GetListCategorie(categorie), True)
            End If

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' IOC knockout results. The DatiKhockoutStampa object is passed with the race, and the file
    ''' name comes from GetFreeFileOris with no argument.
    ''' </summary>
    Public Sub StampaOrisResultKnockout(stampa As DatiKhockoutStampa)
        Try
            Dim fileName = GetFreeFileOris()

            Prints.IOC.Instance.StampaClassificaKnockout(fileName, Gara, stampa)

            OpenLink(fileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Private so that no code outside this class can construct it, leaving Instance as the only
    ''' object.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Turns an optional single category into the list of names the IOC printers expect. Example:
    ''' with categories A and B in the race and categoria Nothing, the result is {"A","B"}, and with
    ''' categoria B it is {"B"}.
    ''' </summary>
    Private Function GetListCategorie(categoria As DatiCategoria) As List(Of String)
        Dim l As New List(Of String)
        If Not categoria Is Nothing Then
            l.Add(categoria.Nome)
            Return l
        Else
            ' Name order follows the enumeration order of Gara.Categorie.Values.
            For Each c In Gara.Categorie.Values
                l.Add(c.Nome)
            Next
            Return l
        End If
    End Function

    ''' <summary>
    ''' Maps each category to its Nome, keeping list order. An empty list gives an empty result. A
    ''' Nothing list fails in the For Each, and the calling method's Catch reports that as an export
    ''' error.
    ''' </summary>
    Private Function GetListCategorie(categorie As List(Of DatiCategoria)) As List(Of String)
        Dim l As New List(Of String)
        For Each c In categorie
            l.Add(c.Nome)
        Next
        Return l
    End Function
End Class
