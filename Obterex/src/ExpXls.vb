' Exports the current race's start lists and results as single-sheet spreadsheets written to a
' given file path. Each export method builds an ExcelLibrary Worksheet in memory and writes a
' three-row header: title with StrVersione, race description with date, and creation time. It then
' fills rows from the race data reached through the Gara property and hands the sheet to
' NPOIUtils.ConvertXLS. Errors are caught inside each method and shown in a message box rather
' than thrown. The wait cursor set at the start is put back to the default on both paths.
Imports ExcelLibrary
Imports ExcelLibrary.SpreadSheet

Imports System.IO

Imports Microsoft.VisualBasic.Compatibility

Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Imports Evnovo.Windows.Office.ExcelEx

Partial Public Class ExpXls
    ''' <summary>
    ''' String keys holding fixed Italian labels; being Public Const, their text is compiled into
    ''' any caller that uses them, so changing a label changes every place that compares against it.
    ''' </summary>
    Public Const KEY_CAT_ACCORPATA As String = "Categoria Accorpata"
    Public Const KEY_POS_ACCORPATA As String = "Posizione Accorpata"
    Public Const KEY_POS_CL_ACCORPATA As String = "Posizione Accorpata (Solo CL)"
    Public Const KEY_POS_SIT_ACCORPATA As String = "Posizione Accorpata o Situazione"
    Public Const KEY_PT_ACCORPATA As String = "Punti Accorpata"

    ''' <summary>
    ''' Column identifiers numbered 1 to 59 without gaps; no two values in this list are equal, and
    ''' a new one must stay distinct or code comparing a column against these constants could not
    ''' tell the two apart.
    ''' </summary>
    Public Const COL_PETTORALE As Integer = 1
    Public Const COL_COGNOME As Integer = 2
    Public Const COL_NOME As Integer = 3
    Public Const COL_NOME_COMPLETO As Integer = 4
    Public Const COL_DATA As Integer = 5
    Public Const COL_ANNO As Integer = 6
    Public Const COL_TESSERA As Integer = 7
    Public Const COL_CALLERO As Integer = 8
    Public Const COL_NAZIONE As Integer = 9
    Public Const COL_CODICESOCIETA As Integer = 10
    Public Const COL_NAZIONESOCIETA As Integer = 11
    Public Const COL_SOCIETA As Integer = 12
    Public Const COL_CATEGORIA As Integer = 13
    Public Const COL_PERCORSO As Integer = 14
    Public Const COL_SITUAZIONE As Integer = 15
    Public Const COL_TEMPOPARTENZA As Integer = 16
    Public Const COL_TEMPOARRIVO As Integer = 17
    Public Const COL_TEMPOTOTALE As Integer = 18
    Public Const COL_TEMPOTOTALE_SOLO_CL As Integer = 19
    Public Const COL_TEMPOTOTALE_CL_SIT As Integer = 20
    Public Const COL_POSIZIONE As Integer = 21
    Public Const COL_POSIZIONE_SOLO_CL As Integer = 22
    Public Const COL_POSIZIONE_CL_SIT As Integer = 23
    Public Const COL_PUNTI As Integer = 24
    Public Const COL_SCORE As Integer = 25
    Public Const COL_FRAZIONE As Integer = 26
    Public Const COL_WRE_ID As Integer = 27
    Public Const COL_M_F As Integer = 28
    Public Const COL_AGO_NOAGO As Integer = 29
    Public Const COL_TEMPO_CHECK As Integer = 30
    Public Const COL_TEMPO_CLEAR As Integer = 31
    Public Const COL_P_T As Integer = 32
    Public Const COL_QUOTA As Integer = 33
    Public Const COL_INCASSATO As Integer = 34
    Public Const COL_PAGATO As Integer = 35
    Public Const COL_NOLEGGIOCARD As Integer = 36
    Public Const COL_NOLEGGIO1 As Integer = 37
    Public Const COL_NOLEGGIO2 As Integer = 38
    Public Const COL_NOLEGGIO3 As Integer = 39
    Public Const COL_NUMERO_STAFFETTA As Integer = 40
    Public Const COL_RFID As Integer = 41
    Public Const COL_CATEGORIA_ACCORPATA As Integer = 42
    Public Const COL_POSIZIONE_ACCORPATA As Integer = 43
    Public Const COL_POSIZIONE_ACCORPATA_SOLO_CL As Integer = 44
    Public Const COL_POSIZIONE_ACCORPATA_SITUAZIONE As Integer = 45
    Public Const COL_PUNTI_ACCORPATA As Integer = 46
    Public Const COL_MAIL As Integer = 47
    Public Const COL_TELEFONO As Integer = 48
    Public Const COL_COLONNA_VUOTA As Integer = 49
    Public Const COL_ID As Integer = 50
    Public Const COL_QUALIFICAZIONE As Integer = 51
    Public Const COL_GRUPPO_GRIGLIA As Integer = 52
    Public Const COL_GPS As Integer = 53
    Public Const COL_CALLERO2 As Integer = 54
    Public Const COL_ORDINE_GRIGLIA As Integer = 55
    Public Const COL_TEMPO_TRAIL As Integer = 56
    Public Const COL_PUNTI_TRAIL As Integer = 57
    Public Const COL_ERRORI_TRAIL As Integer = 58
    Public Const COL_VARIANTE_TRAIL As Integer = 59
    ''' <summary>
    ''' From here the values jump to multiples of 1000, well outside the 1–59 range above, so they
    ''' stay clear of it even if that range grows.
    ''' </summary>
    Public Const COL_ISCRIZIONE_GARA As Integer = 1000
    Public Const COL_SITUAZIONE_GARA As Integer = 2000
    Public Const COL_TEMPOPARTENZA_GARA As Integer = 3000
    Public Const COL_TEMPOTOTALE_GARA As Integer = 4000

    ''' <summary>
    ''' Shared default instance; this part of the class keeps no per-instance state, since Gara and
    ''' GaraMain read from the engine each time.
    ''' </summary>
    Public Shared Instance As New ExpXls
    ''' <summary>
    ''' Reads the race from the engine on each access rather than caching it, so every export works
    ''' on whatever race MyEngine.Instance holds at the moment of the call.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    ''' <summary>
    ''' Same pattern for the project's main multi-race record; nothing in this part of the class
    ''' reads it.
    ''' </summary>
    Private ReadOnly Property GaraMain() As DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property

    '******************STAMPA GRIGLIA DI PARTENZA COMPLETA*********************
    Public Sub ExpXlsGrigliaTempi(ByVal percorsofile As String)
        ' Builds the full start grid: one row per athlete in the order returned by
        ' Gara.OrdinaTempiGriglia, with start time, bib, name, club and category. The wait cursor
        ' is set before any work and reset after the Try, so it returns to default whether the
        ' export succeeds or fails.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim worksheet As New Workbook
            Dim oWs As New Worksheet(LM.T("Griglia"))
            ' Placeholder {1} is the translated title and {0} the program version, so the text
            ' reads title first, then the version.
            oWs.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("GRIGLIA DI PARTENZA COMPLETA")))
            ' Format "D" gives the current culture's long date pattern and "G" below gives its
            ' general date and time, so the header follows the user's regional settings.
            oWs.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            oWs.Cells(2, 0) = New Cell(String.Format("{1}: {0}", DateTime.Now.ToString("G"), LM.T("Data creazione")))
            ' Row 3 holds an empty cell; the column headings follow on row 4.
            oWs.Cells(3, 0) = New Cell("")

            oWs.Cells(4, 0) = New Cell(LM.T("Tempo"))
            oWs.Cells(4, 1) = New Cell(LM.T("Pett."))
            oWs.Cells(4, 2) = New Cell(LM.T("Nome"))
            oWs.Cells(4, 3) = New Cell(LM.T("Società"))
            oWs.Cells(4, 4) = New Cell(LM.T("Categoria"))


            ' Widths are set for column indexes 0 to 4, one per headed column; an index left unset
            ' keeps the library's default width.
            oWs.Cells.ColumnWidth(0) = 2700
            oWs.Cells.ColumnWidth(1) = 2000
            oWs.Cells.ColumnWidth(2) = 6000
            oWs.Cells.ColumnWidth(3) = 7000
            oWs.Cells.ColumnWidth(4) = 3000

            ' lig starts at 5 and is incremented before each write, so the first athlete lands on
            ' row 6 and row 5 stays empty between headings and data; with no athletes only the
            ' header rows are written.
            Dim lig As Integer = 5
            For Each atleta As DatiAtleta In Gara.OrdinaTempiGriglia
                lig += 1
                ' TsToString turns the start time span into text, so the cell holds a string
                ' rather than a numeric time.
                oWs.Cells(lig, 0) = New Cell(Utils.Instance.TsToString(atleta.TempoPartenza))
                oWs.Cells(lig, 1) = New Cell(atleta.Pettorale)
                oWs.Cells(lig, 2) = New Cell(atleta.GetNome)
                oWs.Cells(lig, 3) = New Cell(atleta.Societa)
                oWs.Cells(lig, 4) = New Cell(atleta.Categoria)
            Next

            ' The sheet is added to the workbook, but ConvertXLS below receives only the sheet and
            ' the target path.
            worksheet.Worksheets.Add(oWs)

            AddWorkbookEmpty(worksheet)
            NPOIUtils.ConvertXLS(oWs, percorsofile)

        Catch ex As Exception
            ' On failure the cursor is reset before the message box, and the exception is not
            ' rethrown, so the caller of this Sub gets no signal that the file was not written.
            Cursor.Current = Cursors.Default

            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '******************STAMPA GRIGLIA DI PARTENZA PER CATEGORIE****************
    Public Sub ExpXlsGrigliaCategorie(ByVal percorsofile As String)
        ' Start grid grouped by category: for each entry of Gara.Categorie a title row, a heading
        ' row, then that category's athletes in OrdinaTempiGriglia(categoria) order with bib,
        ' name, club and start time.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim worksheet As New Workbook
            Dim oWs As New Worksheet(LM.T("Griglia"))
            oWs.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("GRIGLIA DI PARTENZA")))
            oWs.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            oWs.Cells(2, 0) = New Cell(String.Format("{1}: {0}", DateTime.Now.ToString("G"), LM.T("Data creazione")))
            oWs.Cells(3, 0) = New Cell("")

            oWs.Cells.ColumnWidth(0) = 2700
            oWs.Cells.ColumnWidth(1) = 6000
            oWs.Cells.ColumnWidth(2) = 7000
            oWs.Cells.ColumnWidth(3) = 3000

            Dim lig As Integer = 3
            For Each categoria As DatiCategoria In Gara.Categorie.Values
                oWs.Cells(lig, 0) = New Cell(categoria.Nome)
                ' lig is the running row for the whole sheet: each write happens at lig and the
                ' next step advances it, so a category with no athletes still produces its title
                ' and heading rows.
                lig += 1

                oWs.Cells(lig, 0) = New Cell(LM.T("Pett."))
                oWs.Cells(lig, 1) = New Cell(LM.T("Nome"))
                oWs.Cells(lig, 2) = New Cell(LM.T("Società"))
                oWs.Cells(lig, 3) = New Cell(LM.T("Partenza"))

                For Each atleta As DatiAtleta In Gara.OrdinaTempiGriglia(categoria)
                    lig += 1
                    oWs.Cells(lig, 0) = New Cell(atleta.Pettorale)
                    oWs.Cells(lig, 1) = New Cell(atleta.GetNome)
                    oWs.Cells(lig, 2) = New Cell(atleta.Societa)
                    oWs.Cells(lig, 3) = New Cell(Utils.Instance.TsToString(atleta.TempoPartenza))
                Next

                lig += 1
                oWs.Cells(lig, 0) = New Cell("")
            Next

            worksheet.Worksheets.Add(oWs)

            AddWorkbookEmpty(worksheet)
            NPOIUtils.ConvertXLS(oWs, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default

            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '******************STAMPA CLASSIFICA TEMPO E PUNTI*********************
    Public Sub ExpXlsClassifica(ByVal percorsofile As String)
        ' Results per category from Gara.GetPosizioni(categoria, MostraPunti): position, name,
        ' club, time or status, and points. Only athletes whose Situazione is CLA get a position
        ' number and a time; the others show "-" and a status description.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim worksheet As New Workbook
            Dim oWs As New Worksheet(LM.T("Classifica"))
            oWs.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            oWs.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            oWs.Cells(2, 0) = New Cell(String.Format("{1}: {0}", DateTime.Now.ToString("G"), LM.T("Data creazione")))
            oWs.Cells(3, 0) = New Cell("")

            oWs.Cells.ColumnWidth(0) = 2700
            oWs.Cells.ColumnWidth(1) = 2200
            oWs.Cells.ColumnWidth(2) = 6000
            oWs.Cells.ColumnWidth(3) = 7000
            oWs.Cells.ColumnWidth(4) = 3000

            Dim lig As Integer = 3
            For Each categoria As DatiCategoria In Gara.Categorie.Values
                oWs.Cells(lig, 0) = New Cell(categoria.Nome)
                lig += 1

                oWs.Cells(lig, 0) = New Cell(LM.T("Pos."))
                oWs.Cells(lig, 1) = New Cell(LM.T("Nome"))
                oWs.Cells(lig, 2) = New Cell(LM.T("Società"))
                oWs.Cells(lig, 3) = New Cell(LM.T("Tempo"))
                oWs.Cells(lig, 4) = New Cell(LM.T("Punti"))

                For Each atleta As DatiAtleta In Gara.GetPosizioni(categoria, Helpers.Instance.MostraPunti)
                    lig += 1
                    ' IIf evaluates both arguments, so Posizione.ToString runs for every athlete
                    ' even when "-" is chosen; the choice rests on Situazione alone. Example: CLA
                    ' with Posizione 3 gives "3", any other Situazione gives "-".
                    oWs.Cells(lig, 0) = New Cell(IIf(atleta.Situazione = Obterex.Engine.Enums.TypeSituazione.CLA, atleta.Posizione.ToString, "-"))
                    oWs.Cells(lig, 1) = New Cell(atleta.GetNome)
                    oWs.Cells(lig, 2) = New Cell(atleta.Societa)
                    If atleta.Situazione = TypeSituazione.CLA Then
                        ' The StampaDecimi option is passed so the time text follows the user's
                        ' setting for showing tenths.
                        oWs.Cells(lig, 3) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        oWs.Cells(lig, 3) = New Cell(Helpers.Instance.GetDescrizioneStato(atleta.Situazione))
                    End If
                    ' Column 4 shows points only when MostraPunti is on; the same flag also goes
                    ' to GetPosizioni above, so the list and this column are produced under one
                    ' setting.
                    If Helpers.Instance.MostraPunti Then
                        ' With GSS scoring an athlete flagged GSSIndividuale gets "Indiv." instead
                        ' of a number; And, unlike AndAlso, evaluates both sides, which here only
                        ' reads two properties.
                        If Gara.TipoPunteggio = PunteggiType.GSS And atleta.GSSIndividuale = True Then
                            oWs.Cells(lig, 4) = New Cell(LM.T("Indiv."))
                        Else
                            oWs.Cells(lig, 4) = New Cell(Helpers.Instance.FormatPunteggio(atleta.Punti))
                        End If
                    Else
                        oWs.Cells(lig, 4) = New Cell("-")
                    End If
                Next

                lig += 1
                oWs.Cells(lig, 0) = New Cell("")

            Next

            worksheet.Worksheets.Add(oWs)

            AddWorkbookEmpty(worksheet)
            NPOIUtils.ConvertXLS(oWs, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default

            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '******************STAMPA CLASSIFICA SCORE*********************
    Public Sub ExpXlsClassificaScore(ByVal percorsofile As String)
        ' Same layout as the time-and-points results with an extra Score column at index 3,
        ' holding PuntiTotali for classified athletes, which moves the time to index 4 and points
        ' to index 5.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim worksheet As New Workbook
            Dim oWs As New Worksheet(LM.T("Classifica"))
            oWs.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            oWs.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            oWs.Cells(2, 0) = New Cell(String.Format("{1}: {0}", DateTime.Now.ToString("G"), LM.T("Data creazione")))
            oWs.Cells(3, 0) = New Cell("")

            oWs.Cells.ColumnWidth(0) = 2200
            oWs.Cells.ColumnWidth(1) = 6000
            oWs.Cells.ColumnWidth(2) = 7000
            oWs.Cells.ColumnWidth(3) = 2200
            oWs.Cells.ColumnWidth(4) = 2700
            oWs.Cells.ColumnWidth(5) = 2200

            Dim lig As Integer = 3
            For Each categoria As DatiCategoria In Gara.Categorie.Values
                oWs.Cells(lig, 0) = New Cell(categoria.Nome)
                lig += 1

                oWs.Cells(lig, 0) = New Cell(LM.T("Pos."))
                oWs.Cells(lig, 1) = New Cell(LM.T("Nome"))
                oWs.Cells(lig, 2) = New Cell(LM.T("Società"))
                oWs.Cells(lig, 3) = New Cell(LM.T("Score"))
                oWs.Cells(lig, 4) = New Cell(LM.T("Tempo"))
                oWs.Cells(lig, 5) = New Cell(LM.T("Punti"))

                For Each atleta As DatiAtleta In Gara.GetPosizioni(categoria, Helpers.Instance.MostraPunti)
                    lig += 1
                    oWs.Cells(lig, 0) = New Cell(IIf(atleta.Situazione = Obterex.Engine.Enums.TypeSituazione.CLA, atleta.Posizione.ToString, "-"))
                    oWs.Cells(lig, 1) = New Cell(atleta.GetNome)
                    oWs.Cells(lig, 2) = New Cell(atleta.Societa)
                    If atleta.Situazione = TypeSituazione.CLA Then
                        oWs.Cells(lig, 3) = New Cell(atleta.PuntiTotali)
                        ' Unlike the time-and-points export, TsToString is called here without the
                        ' StampaDecimi option, so the time uses whatever format that call gives
                        ' without it.
                        oWs.Cells(lig, 4) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale))
                    Else
                        ' Non-classified athletes get an explicit empty score cell, while the
                        ' status text goes in the time column.
                        oWs.Cells(lig, 3) = New Cell("")
                        oWs.Cells(lig, 4) = New Cell(Helpers.Instance.GetDescrizioneStato(atleta.Situazione))
                    End If
                    ' Same points rules as the time-and-points results, applied to column 5.
                    If Helpers.Instance.MostraPunti Then
                        If Gara.TipoPunteggio = PunteggiType.GSS And atleta.GSSIndividuale = True Then
                            oWs.Cells(lig, 5) = New Cell(LM.T("Indiv."))
                        Else
                            oWs.Cells(lig, 5) = New Cell(Helpers.Instance.FormatPunteggio(atleta.Punti))
                        End If
                    Else
                        oWs.Cells(lig, 5) = New Cell("-")
                    End If
                Next

                lig += 1
                oWs.Cells(lig, 0) = New Cell("")
            Next

            worksheet.Worksheets.Add(oWs)

            AddWorkbookEmpty(worksheet)
            NPOIUtils.ConvertXLS(oWs, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default

            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
    '******************STAMPA CLASSIFICA SOCIETA*********************
    Public Function ExpXLSClassificaSocieta(ByRef StrPercorsoFile As String) As Boolean
        ' Club ranking: one heading row, then one row per club in the order
        ' Gara.GetPosizioniSocieta returns. Unlike the Subs above, it reports the outcome: False
        ' when an exception was caught and shown, True otherwise; StrPercorsoFile is passed ByRef
        ' but only read here.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Try
            Dim worksheet As New Workbook
            Dim oWs As New Worksheet(LM.T("Classifica"))
            oWs.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA SOCIETA'")))
            oWs.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            oWs.Cells(2, 0) = New Cell(String.Format("{1}: {0}", DateTime.Now.ToString("G"), LM.T("Data creazione")))
            oWs.Cells(3, 0) = New Cell("")

            oWs.Cells.ColumnWidth(0) = 2700
            oWs.Cells.ColumnWidth(1) = 2700
            oWs.Cells.ColumnWidth(2) = 7000
            oWs.Cells.ColumnWidth(3) = 3000

            Dim lig As Integer = 3
            ' Headings go on row 4, after the empty row 3; each club then advances lig before
            ' writing, so the first club is on row 5.
            lig += 1
            oWs.Cells(lig, 0) = New Cell(LM.T("Pos."))
            oWs.Cells(lig, 1) = New Cell(LM.T("Codice"))
            oWs.Cells(lig, 2) = New Cell(LM.T("Nome"))
            oWs.Cells(lig, 3) = New Cell(LM.T("Punti"))

            For Each soc As DatiSocieta In Gara.GetPosizioniSocieta
                lig += 1
                ' Posizione is passed to the cell as it is, not turned into text as the athletes'
                ' positions are.
                oWs.Cells(lig, 0) = New Cell(soc.Posizione)
                ' VB6.Format pads the club code to at least four digits: 42 becomes "0042", while
                ' 12345 keeps all five digits.
                oWs.Cells(lig, 1) = New Cell(VB6.Format(soc.Codice, "0000"))
                oWs.Cells(lig, 2) = New Cell(soc.Nome)
                oWs.Cells(lig, 3) = New Cell(Helpers.Instance.FormatPunteggio(soc.Punti))
            Next

            worksheet.Worksheets.Add(oWs)

            AddWorkbookEmpty(worksheet)
            NPOIUtils.ConvertXLS(oWs, StrPercorsoFile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default

            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            ' Returning here skips the cursor reset below, so the Catch restores the default
            ' cursor itself.
            Return False
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        ' Reached only when every step in the Try has finished without an exception.
        Return True
    End Function
End Class
