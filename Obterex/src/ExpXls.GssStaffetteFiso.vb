' Builds Excel exports of race results: club and group standings for the GSS scoring, relay
' standings with per-leg rows, a flat FISO results sheet, and a custom export run behind a wait
' form. Each builder fills one ExcelLibrary worksheet with title, race and creation-date rows,
' then one block per category in Gara.Categorie order, using a running row index i. Each block
' ends with a blank spacer row. The worksheet is added to a workbook, AddWorkbookEmpty is called
' on it, and NPOIUtils.ConvertXLS writes the file from the worksheet. Failures are shown in a
' message box and, for the functions, reported as False; the wait cursor is restored on both
' paths.
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Utils
Imports Evnovo.Windows

Partial Public Class ExpXls

    Public Function ExpXLSClassificaSocietaGSS(ByRef StrPercorsoFile As String) As Boolean
        ' The wait cursor set here is put back to Default on both the success path and the Catch
        ' path, so the user never keeps a busy cursor after an error.
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim wrkbook As New Workbook()
            Dim wrksheet As New Worksheet(LM.T("Classifica"))
            ' The format puts argument 1 (the translated title) before argument 0 (the version
            ' string), so the cell reads as the title, then "OBTEREX", then the version.
            wrksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA SOCIETA'")))
            wrksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            wrksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", System.DateTime.Now.ToString("G"), LM.T("Data creazione")))
            wrksheet.Cells(3, 0) = New Cell("")
            wrksheet.Cells.ColumnWidth(0) = 2700
            wrksheet.Cells.ColumnWidth(1) = 7000
            wrksheet.Cells.ColumnWidth(2) = 7000
            wrksheet.Cells.ColumnWidth(3) = 3500
            wrksheet.Cells.ColumnWidth(4) = 2700

            ' i is the running row index shared by every category block; each block writes its
            ' name at row i, headers at i+1, and one row per entry after that.
            Dim i As Integer = 3
            For Each cat As DatiCategoria In Gara.Categorie.Values
                wrksheet.Cells(i, 0) = New Cell(cat.Nome)
                i += 1
                wrksheet.Cells(i, 0) = New Cell(LM.T("Pos."))
                wrksheet.Cells(i, 1) = New Cell(LM.T("Società"))
                wrksheet.Cells(i, 2) = New Cell(LM.T("Gruppo"))
                wrksheet.Cells(i, 3) = New Cell(LM.T("Parziali"))
                wrksheet.Cells(i, 4) = New Cell(LM.T("Punti"))

                ' Each club row lists up to three athletes from the club's GSS group in column 2
                ' and their partial results in column 3, joined by " - ".
                For Each stf As DatiSocieta In Gara.ClassificaSocietaGSS(cat)
                    i += 1
                    wrksheet.Cells(i, 0) = New Cell(stf.Posizione)
                    wrksheet.Cells(i, 1) = New Cell(stf.Nome)
                    Dim NomiAtleti = ""
                    Dim StrPosizioni As String = ""
                    Dim atl As DatiAtleta

                    ' Slots 0 to 2 are read and empty slots (Nothing) are skipped. The separator
                    ' is added to both strings only when a name is already present, so names and
                    ' partials stay aligned. Example: slots 0 and 2 filled and slot 1 empty give
                    ' "A - C" and, with points shown, "12 - 7".
                    For j As Integer = 0 To 2
                        atl = stf.GSS.GetAtleta(j)
                        If Not atl Is Nothing Then
                            If Not String.IsNullOrEmpty(NomiAtleti) Then
                                NomiAtleti &= " - "
                                StrPosizioni &= " - "

                            End If
                            NomiAtleti &= atl.GetNome()

                            ' A global option chooses between the athlete's points and the
                            ' position or situation text returned by Helpers.
                            If MyEngine.Instance.Opzioni.StampaPuntiParzialiGSS Then
                                StrPosizioni &= atl.Punti.ToString()
                            Else
                                StrPosizioni &= Helpers.Instance.GetPosizioneOrSituazione(atl)
                            End If
                        End If
                    Next

                    wrksheet.Cells(i, 2) = New Cell(NomiAtleti)
                    wrksheet.Cells(i, 3) = New Cell(StrPosizioni)
                    ' Formatting with "{0}" stores the total points as a text cell.
                    wrksheet.Cells(i, 4) = New Cell(String.Format("{0}", stf.Punti))

                Next

                ' Advancing i past the last club and writing an empty cell leaves a blank row
                ' before the next category title.
                i += 1
                wrksheet.Cells(i, 0) = New Cell("")

            Next

            wrkbook.Worksheets.Add(wrksheet)

            AddWorkbookEmpty(wrkbook)

            NPOIUtils.ConvertXLS(wrksheet, StrPercorsoFile)

        Catch ex As Exception
            ' The cursor is reset before the modal message box, and False tells the caller that no
            ' file was produced.
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Information)
            Return False
        End Try

        Cursor.Current = Cursors.Default
        Return True
    End Function


    Public Function ExpXLSClassificaGruppiGSS(ByRef StrPercorsoFile As String) As Boolean

        Cursor.Current = Cursors.WaitCursor

        Try
            Dim wrkbook As New Workbook()
            Dim wrksheet As New Worksheet(LM.T("Classifica"))
            wrksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA SOCIETA'")))
            wrksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            wrksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", System.DateTime.Now.ToString("G"), LM.T("Data creazione")))
            wrksheet.Cells(3, 0) = New Cell("")
            wrksheet.Cells.ColumnWidth(0) = 2700
            wrksheet.Cells.ColumnWidth(1) = 7000
            wrksheet.Cells.ColumnWidth(2) = 7000
            wrksheet.Cells.ColumnWidth(3) = 3500
            wrksheet.Cells.ColumnWidth(4) = 2700

            Dim i As Integer = 3
            For Each cat As DatiCategoria In Gara.Categorie.Values
                wrksheet.Cells(i, 0) = New Cell(cat.Nome)
                i += 1
                wrksheet.Cells(i, 0) = New Cell(LM.T("Pos."))
                wrksheet.Cells(i, 1) = New Cell(LM.T("Società"))
                wrksheet.Cells(i, 2) = New Cell(LM.T("Gruppo"))
                wrksheet.Cells(i, 3) = New Cell(LM.T("Parziali"))
                wrksheet.Cells(i, 4) = New Cell(LM.T("Punti"))

                ' PosizioniValideGSS is read once per category and limits how many athletes the
                ' group's name, points and positions strings include.
                Dim NumAtleti As Integer = MyEngine.Instance.Opzioni.PosizioniValideGSS

                ' Unlike the club export, the group methods build the joined name and partials
                ' strings, so this loop writes them directly.
                For Each stf As DatiStaffetta In Gara.ClassificaGruppiGSS(cat)
                    i += 1
                    wrksheet.Cells(i, 0) = New Cell(stf.Posizione)
                    wrksheet.Cells(i, 1) = New Cell(stf.Nome)
                    wrksheet.Cells(i, 2) = New Cell(stf.GetNomiGSS(NumAtleti))

                    Dim StrPosizioni As String
                    ' The same StampaPuntiParzialiGSS option as in the club export chooses points
                    ' or positions for the partials column.
                    If MyEngine.Instance.Opzioni.StampaPuntiParzialiGSS Then
                        StrPosizioni = stf.GetPuntiStringaGSS(NumAtleti)
                    Else
                        StrPosizioni = stf.GetPosizioniGSS(NumAtleti)
                    End If

                    wrksheet.Cells(i, 3) = New Cell(StrPosizioni)
                    wrksheet.Cells(i, 4) = New Cell(String.Format("{0}", stf.PuntiGSS))

                Next

                i += 1
                wrksheet.Cells(i, 0) = New Cell("")

            Next

            wrkbook.Worksheets.Add(wrksheet)

            AddWorkbookEmpty(wrkbook)

            NPOIUtils.ConvertXLS(wrksheet, StrPercorsoFile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Information)
            Return False
        End Try

        Cursor.Current = Cursors.Default
        Return True

    End Function

    ''' <summary>
    ''' Unlike the other exports, this Sub has no Try block and does not change the cursor, so any
    ''' exception reaches the caller.
    ''' </summary>
    Public Sub ExpXlsClassificaStaffette(ByVal percorsofile As String)
        Dim wrkbook As New Workbook()
        Dim wrksheet As New Worksheet(LM.T("Classifica"))
        wrksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA STAFFETTE")))
        wrksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
        wrksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", System.DateTime.Now.ToString("G"), LM.T("Data creazione")))
        wrksheet.Cells(3, 0) = New Cell("")
        wrksheet.Cells.ColumnWidth(0) = 1500
        wrksheet.Cells.ColumnWidth(1) = 2200
        wrksheet.Cells.ColumnWidth(2) = 6000
        wrksheet.Cells.ColumnWidth(3) = 6000
        wrksheet.Cells.ColumnWidth(4) = 5000
        wrksheet.Cells.ColumnWidth(5) = 7000

        ' Each team takes one row, followed by one row per athlete, so i moves once for the team
        ' and once for each leg.
        Dim i As Integer = 3
        For Each cat As DatiCategoria In Gara.Categorie.Values
            wrksheet.Cells(i, 0) = New Cell(cat.Nome)
            i += 1
            wrksheet.Cells(i, 0) = New Cell(LM.T("Pos."))
            wrksheet.Cells(i, 1) = New Cell(LM.T("Pett."))
            wrksheet.Cells(i, 2) = New Cell(LM.T("Nome"))
            wrksheet.Cells(i, 3) = New Cell(LM.T("Società"))
            wrksheet.Cells(i, 4) = New Cell(LM.T("Prog."))
            wrksheet.Cells(i, 5) = New Cell(LM.T("Tempo"))

            For Each tf As DatiStaffetta In Gara.GetClassificaStaffette(cat)
                i += 1
                ' IIf evaluates both branches and returns Object. Only a team whose situation is
                ' CLA shows its position; any other team shows "-".
                wrksheet.Cells(i, 0) = New Cell(IIf(tf.Situazione = Enums.TypeSituazione.CLA, tf.Posizione.ToString, "-"))
                wrksheet.Cells(i, 1) = New Cell(tf.Pettorale)
                wrksheet.Cells(i, 2) = New Cell(tf.Nome)
                wrksheet.Cells(i, 3) = New Cell(tf.GetNomeSocieta)
                ' The team's total time in column 5 is formatted by TsToString when the team is
                ' CLA. Otherwise it is replaced by the state description.
                wrksheet.Cells(i, 5) = New Cell(IIf(tf.Situazione = Enums.TypeSituazione.CLA, Utils.Instance.TsToString(tf.TempoTotale), Helpers.Instance.GetDescrizioneStato(tf.Situazione)))
                Dim a = 0
                ' a counts the legs but is not written to any cell. ta accumulates leg times so
                ' column 4 shows the progressive time after each leg.
                Dim ta As New TimeSpan(0, 0, 0)

                For Each atl As DatiAtleta In tf.GetAtleti()
                    a += 1
                    i += 1
                    wrksheet.Cells(i, 1) = New Cell(atl.Pettorale)
                    wrksheet.Cells(i, 2) = New Cell(atl.GetNome())
                    wrksheet.Cells(i, 3) = New Cell(atl.CodiceSocieta)
                    ' Example: legs of 10:00 and 12:30 put 10:00 on the first athlete row and
                    ' 22:30 on the second.
                    ta += atl.TempoTotale
                    ' Progressive times are printed only when the whole team is CLA; otherwise the
                    ' placeholder " - - " is written, even for legs that finished.
                    If tf.Situazione = Enums.TypeSituazione.CLA Then
                        wrksheet.Cells(i, 4) = New Cell(Utils.Instance.TsToString(ta))
                    Else
                        wrksheet.Cells(i, 4) = New Cell(" - - ")
                    End If
                    ' The leg's own time in column 5 depends on the athlete's situation, not the
                    ' team's, so a single leg can show a state description inside a classified
                    ' team.
                    If atl.Situazione = Enums.TypeSituazione.CLA Then
                        wrksheet.Cells(i, 5) = New Cell(Utils.Instance.TsToString(atl.TempoTotale))
                    Else
                        wrksheet.Cells(i, 5) = New Cell(Helpers.Instance.GetDescrizioneStato(atl.Situazione))
                    End If


                Next
            Next

            i += 1
            wrksheet.Cells(i, 0) = New Cell("")
        Next

        wrkbook.Worksheets.Add(wrksheet)

        AddWorkbookEmpty(wrkbook)

        NPOIUtils.ConvertXLS(wrksheet, percorsofile)
    End Sub
    ''' <summary>
    ''' This is a flat sheet with one header row at row 0 and no title or per-category blocks. The
    ''' category short name is repeated on every data row instead.
    ''' </summary>
    Public Sub ExpXlsFileFiso(ByVal percorsofile As String)
        Dim wrkbook As Workbook
        Dim wrksheet As Worksheet
        Dim i As Integer
        Cursor.Current = Cursors.WaitCursor
        Try
            wrkbook = New Workbook()
            ' i starts at the header row and is incremented before each write, so the first
            ' athlete lands on row 1.
            i = 0
            wrksheet = New Worksheet("File Fiso")
            wrksheet.Cells(0, 0) = New Cell("categoria")
            wrksheet.Cells(0, 1) = New Cell("stato")
            wrksheet.Cells(0, 2) = New Cell("posizione")
            wrksheet.Cells(0, 3) = New Cell("tessera")
            wrksheet.Cells(0, 4) = New Cell("nome")
            wrksheet.Cells(0, 5) = New Cell("societa")
            wrksheet.Cells(0, 6) = New Cell("tempo")
            ' Column widths reuse the COL_TEMPOPARTENZA_GARA and COL_SITUAZIONE_GARA constants
            ' declared elsewhere in the class.
            wrksheet.Cells.ColumnWidth(0) = COL_TEMPOPARTENZA_GARA
            wrksheet.Cells.ColumnWidth(1) = COL_SITUAZIONE_GARA
            wrksheet.Cells.ColumnWidth(2) = COL_SITUAZIONE_GARA
            wrksheet.Cells.ColumnWidth(3) = 3500
            wrksheet.Cells.ColumnWidth(4) = 6000
            wrksheet.Cells.ColumnWidth(5) = 6000
            wrksheet.Cells.ColumnWidth(6) = COL_TEMPOPARTENZA_GARA
            For Each c As DatiCategoria In Gara.Categorie.Values
                Dim al As List(Of DatiAtleta) = Gara.GetAtletiCategoria(c, New Enums.TypeSituazione() {Enums.TypeSituazione.DIS, Enums.TypeSituazione.PAR, Enums.TypeSituazione.NPA})
                ' Athletes are visited in the order returned by GetPosizioni for the category
                ' list.
                For Each a As DatiAtleta In Gara.GetPosizioni(al, c, False)
                    ' Athletes in DIS, NPA or PAR are skipped here whatever the earlier call
                    ' returned, so only athletes in other situations get a row.
                    If a.Situazione = Enums.TypeSituazione.DIS OrElse a.Situazione = Enums.TypeSituazione.NPA Then Continue For
                    If a.Situazione = Enums.TypeSituazione.PAR Then Continue For

                    i += 1
                    wrksheet.Cells(i, 0) = New Cell(c.NomeBreve)
                    wrksheet.Cells(i, 1) = New Cell(Helpers.Instance.GetSituazione(a.Situazione))
                    wrksheet.Cells(i, 2) = New Cell(a.Posizione)
                    wrksheet.Cells(i, 3) = New Cell(a.Tessera)
                    wrksheet.Cells(i, 4) = New Cell(a.GetNome())
                    wrksheet.Cells(i, 5) = New Cell(a.Societa)
                    ' The time is written with TempoTotale's own ToString rather than TsToString,
                    ' so its format differs from the standings exports.
                    wrksheet.Cells(i, 6) = New Cell(a.TempoTotale.ToString)
                Next
            Next
            wrkbook.Worksheets.Add(wrksheet)

            AddWorkbookEmpty(wrkbook)

            NPOIUtils.ConvertXLS(wrksheet, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Information)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    Private Function ExpExcelClassificaScore(ByRef StrPercorsoFileTXT As String) As Boolean

        Return True
    End Function
    Public Function ExpXlsPersonalizzato(ByVal percorsofile As String, ByVal esportaHeader As Boolean, ByVal colonne As List(Of String)) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            ' DoEvents lets the wait form paint before the synchronous export helper blocks the UI
            ' thread.
            FrmWait.Show()
            Application.DoEvents()
            ExpXlsPersonalizzatoHelper(percorsofile, esportaHeader, colonne)
            ' ResetWaitForm runs on both the success path and the error path, so the wait form is
            ' always cleared before the cursor is restored or the error is shown.
            frmMain.ResetWaitForm()
        Catch ex As Exception
            frmMain.ResetWaitForm()
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Information)
            Return False
        End Try
        Cursor.Current = Cursors.Default
        Return True
    End Function
End Class
