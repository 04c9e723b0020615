' Builds ranking spreadsheets for the current race. Each export fills one ExcelLibrary worksheet
' cell by cell and hands that sheet to NPOIUtils.ConvertXLS to write the target file. Rows 0 to 2
' are the same header in all four exports, and a row cursor, byRow, moves down as each block is
' laid out. The two team-trophy exports take their relay, individual and final rows from a
' manager's GetPosizioni. The two merged-category exports walk Gara.Accorpate and list athletes
' from Gara.GetPosizioni. Any exception is reported in a message box, and the function then
' returns False.
Option Explicit On

Imports System.IO
Imports Evnovo.Windows
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Comparer
Imports Obterex.Engine.Enums
Imports Obterex.Prints

Partial Public Class ExpXls

    ''' <summary>
    ''' Lays out three blocks from top to bottom: relay, individual with elite pairs, and final.
    ''' Header and data rows both index columns through the manager's category lists, so the two
    ''' always line up. intestazione is appended only to the final block's title.
    ''' </summary>
    Public Function ExpXLSClassificaArgeAlp(manager As Managers.ArgeAlp, ByVal percorsoFile As String, intestazione As String) As Boolean

        Try

            Dim w As Workbook = New Workbook
            Dim ws As New Worksheet(LM.T("Classifica"))

            ' The title includes StrVersione, row 1 shows the race date in long format "D", and
            ' row 2 stamps the export time in general format "G".
            ws.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            ws.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            ws.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            ws.Cells(3, 0) = New Cell("")

            ' Column 0 holds team names, so it is the widest. Columns 1 through
            ' COL_NUMERO_STAFFETTA share a narrow width, and any further columns keep the default
            ' width.
            ws.Cells.ColumnWidth(0) = 9000
            For col = 1 To COL_NUMERO_STAFFETTA
                ws.Cells.ColumnWidth(col) = 1800
            Next

            ' byRow starts at 3, so the first block title replaces the blank cell just written to
            ' row 3. Each later block advances byRow before it writes.
            Dim byRow As Integer = 3

            ws.Cells(byRow, 0) = New Cell(LMP.T("Staffetta"))
            byRow += 1
            ws.Cells(byRow, 0) = New Cell(LMP.T("Team"))
            ' Category columns start at 1 because column 0 is the team. Tot goes in the first
            ' column after the last category: with 4 relay categories, they fill columns 1 to 4
            ' and Tot lands in column 5.
            For ncol As Integer = 0 To manager.CategorieStaffetta.Count - 1
                ws.Cells(byRow, ncol + 1) = New Cell(manager.CategorieStaffetta(ncol))
            Next
            ws.Cells(byRow, manager.CategorieStaffetta.Count + 1) = New Cell(LMP.T("Tot"))

            byRow += 1

            ' Teams are written one per row, in the order GetPosizioni returns them for the relay
            ' ranking.
            For Each dta As Obterex.Engine.Dati.DatiPuntiArgeAlp In manager.GetPosizioni(TypeClassificaArgeAlp.Staffetta)

                ws.Cells(byRow, 0) = New Cell(dta.Team.Nome)
                For ncol As Integer = 0 To manager.CategorieStaffetta.Count - 1
                    Dim Punti As Double = 0
                    ' When a team has no entry for a category, TryGetValue fails and the cell
                    ' stays empty instead of showing 0.
                    If dta.PuntiCategoriaS.TryGetValue(manager.CategorieStaffetta(ncol), Punti) Then
                        ws.Cells(byRow, ncol + 1) = New Cell(Punti)
                    End If
                Next
                ws.Cells(byRow, manager.CategorieStaffetta.Count + 1) = New Cell(dta.PuntiS)

                byRow += 1

            Next

            ' One blank row separates the relay block from the individual block.
            byRow += 1
            ws.Cells(byRow, 0) = New Cell("")

            byRow += 1
            ws.Cells(byRow, 0) = New Cell("Individuale")

            byRow += 1
            ws.Cells(byRow, 0) = New Cell("Team")
            ' Elite categories start right after the individual categories, and each one takes two
            ' adjacent columns.
            Dim ColStartElite As Integer = manager.CategorieIndividuale.Count + 1
            For ncol As Integer = 0 To manager.CategorieIndividuale.Count - 1
                ws.Cells(byRow, ncol + 1) = New Cell(manager.CategorieIndividuale(ncol))
            Next
            ' The elite name sits in the first column of its pair, and the second header cell is
            ' blank. Example: 3 individual and 2 elite categories give ColStartElite = 4, pairs at
            ' columns 4-5 and 6-7, and Tot at 3 + 2*2 + 1 = 8. That is the same column as
            ' ColStartElite + 2*2, which the data rows use for the total.
            For ncol As Integer = 0 To manager.CategorieElite.Count - 1
                Dim cat As String = manager.CategorieElite(ncol)
                ws.Cells(byRow, ColStartElite + ncol * 2) = New Cell(cat)
                ws.Cells(byRow, ColStartElite + (ncol * 2) + 1) = New Cell("")
            Next
            ws.Cells(byRow, manager.CategorieIndividuale.Count + manager.CategorieElite.Count * 2 + 1) = New Cell("Tot")

            byRow += 1

            For Each dta As Obterex.Engine.Dati.DatiPuntiArgeAlp In manager.GetPosizioni(TypeClassificaArgeAlp.Individuale)

                ws.Cells(byRow, 0) = New Cell(dta.Team.Nome)
                For ncol As Integer = 0 To manager.CategorieIndividuale.Count - 1
                    Dim Punti As Double = 0
                    If dta.PuntiCategoriaI.TryGetValue(manager.CategorieIndividuale(ncol), Punti) Then
                        ws.Cells(byRow, ncol + 1) = New Cell(Punti)
                    End If
                Next
                For ncol As Integer = 0 To manager.CategorieElite.Count - 1
                    Dim Punti As Double = 0
                    Dim cat As String = manager.CategorieElite(ncol)
                    ' The first column of a pair reads points stored under the plain elite
                    ' category name.
                    If dta.PuntiCategoriaI.TryGetValue(cat, Punti) Then
                        ws.Cells(byRow, ColStartElite + (ncol * 2)) = New Cell(Punti)
                    End If
                    ' The second column reads points stored under the category name followed by
                    ' "##2". Either key can be missing, which leaves its cell blank.
                    Dim catAlp As String = String.Format("{0}##2", cat)
                    If dta.PuntiCategoriaI.TryGetValue(catAlp, Punti) Then
                        ws.Cells(byRow, ColStartElite + (ncol * 2) + 1) = New Cell(Punti)
                    End If
                Next
                ' The total goes in the column that received the Tot header.
                ws.Cells(byRow, ColStartElite + (manager.CategorieElite.Count * 2)) = New Cell(dta.PuntiI)

                byRow += 1

            Next

            byRow += 1
            ws.Cells(byRow, 0) = New Cell("")

            byRow += 1
            ' The final block's title is the translated word joined to intestazione by a single
            ' space.
            ws.Cells(byRow, 0) = New Cell(LMP.T("Classifica") & " " & intestazione)

            byRow += 1
            ws.Cells(byRow, 0) = New Cell(LMP.T("Team"))
            ' These column codes are fixed and not translated. They match the values written
            ' below: PuntiS, PuntiI and PuntiTotali.
            ws.Cells(byRow, 1) = New Cell("STA")
            ws.Cells(byRow, 2) = New Cell("IND")
            ws.Cells(byRow, 3) = New Cell("TOT")

            byRow += 1

            For Each dta As Obterex.Engine.Dati.DatiPuntiArgeAlp In manager.GetPosizioni(TypeClassificaArgeAlp.Finale)
                ws.Cells(byRow, 0) = New Cell(dta.Team.Nome)
                ws.Cells(byRow, 1) = New Cell(dta.PuntiS)
                ws.Cells(byRow, 2) = New Cell(dta.PuntiI)
                ws.Cells(byRow, 3) = New Cell(dta.PuntiTotali)
                byRow += 1
            Next


            ' ConvertXLS receives only ws and the path, so the file's content is the sheet built
            ' above.
            w.Worksheets.Add(ws)

            AddWorkbookEmpty(w)


            NPOIUtils.ConvertXLS(ws, percorsoFile)

        Catch ex As Exception
            ' An error from any earlier step, including writing the file, is caught here. It is
            ' shown with a translated title and is not rethrown.
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."),
                                   ex, Windows.Forms.MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            Return False
        End Try


        ' Reached only when the file was written; a caught error returns False above.
        Return True


    End Function


    ''' <summary>
    ''' Follows the same pattern as the ArgeAlp export, but in the order individual, relay, final.
    ''' The individual block has no elite column pairs, and the final block uses a fixed title with
    ''' no caller-supplied heading.
    ''' </summary>
    Public Function ExpXLSClassificaTrofeoRegioni(manager As Managers.TrofeoRegioni, ByVal percorsoFile As String) As Boolean

        Try

            Dim w As Workbook = New Workbook
            Dim ws As New Worksheet(LM.T("Classifica"))

            ws.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            ws.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            ws.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            ws.Cells(3, 0) = New Cell("")

            ws.Cells.ColumnWidth(0) = 9000
            For col = 1 To COL_NUMERO_STAFFETTA
                ws.Cells.ColumnWidth(col) = 1800
            Next

            Dim byRow As Integer = 3

            ws.Cells(byRow, 0) = New Cell("Individuale")

            byRow += 1
            ws.Cells(byRow, 0) = New Cell("Team")
            ' Here ColStartElite is simply the column after the individual categories, where the
            ' total is written. With 5 categories, they fill columns 1 to 5 and the total goes in
            ' column 6, matching the Tot header.
            Dim ColStartElite As Integer = manager.CategorieIndividuale.Count + 1
            For ncol As Integer = 0 To manager.CategorieIndividuale.Count - 1
                ws.Cells(byRow, ncol + 1) = New Cell(manager.CategorieIndividuale(ncol))
            Next
            ws.Cells(byRow, manager.CategorieIndividuale.Count + 1) = New Cell("Tot")

            byRow += 1

            For Each dta As Obterex.Engine.Dati.DatiPuntiTrofeoRegioni In manager.GetPosizioni(TypeClassificaTrofeoRegioni.Individuale)

                ws.Cells(byRow, 0) = New Cell(dta.Team.Nome)
                For ncol As Integer = 0 To manager.CategorieIndividuale.Count - 1
                    Dim Punti As Double = 0
                    ' A category with no points for the team leaves its cell empty.
                    If dta.PuntiCategoriaI.TryGetValue(manager.CategorieIndividuale(ncol), Punti) Then
                        ws.Cells(byRow, ncol + 1) = New Cell(Punti)
                    End If
                Next
                ws.Cells(byRow, ColStartElite) = New Cell(dta.PuntiI)

                byRow += 1

            Next

            byRow += 1
            ws.Cells(byRow, 0) = New Cell("")

            byRow += 1
            ' The relay block uses the same layout as in the ArgeAlp export, placed after the
            ' individual block.
            ws.Cells(byRow, 0) = New Cell(LMP.T("Staffetta"))
            byRow += 1
            ws.Cells(byRow, 0) = New Cell(LMP.T("Team"))
            For ncol As Integer = 0 To manager.CategorieStaffetta.Count - 1
                ws.Cells(byRow, ncol + 1) = New Cell(manager.CategorieStaffetta(ncol))
            Next
            ws.Cells(byRow, manager.CategorieStaffetta.Count + 1) = New Cell(LMP.T("Tot"))

            byRow += 1

            For Each dta As Obterex.Engine.Dati.DatiPuntiTrofeoRegioni In manager.GetPosizioni(TypeClassificaTrofeoRegioni.Staffetta)

                ws.Cells(byRow, 0) = New Cell(dta.Team.Nome)
                For ncol As Integer = 0 To manager.CategorieStaffetta.Count - 1
                    Dim Punti As Double = 0
                    If dta.PuntiCategoriaS.TryGetValue(manager.CategorieStaffetta(ncol), Punti) Then
                        ws.Cells(byRow, ncol + 1) = New Cell(Punti)
                    End If
                Next
                ws.Cells(byRow, manager.CategorieStaffetta.Count + 1) = New Cell(dta.PuntiS)

                byRow += 1

            Next

            byRow += 1
            ws.Cells(byRow, 0) = New Cell("")

            byRow += 1
            ' The final block lists sprint, individual and total points per team, in the order
            ' returned for the final ranking.
            ws.Cells(byRow, 0) = New Cell(LMP.T("Classifica Finale"))

            byRow += 1
            ws.Cells(byRow, 0) = New Cell(LMP.T("Team"))
            ws.Cells(byRow, 1) = New Cell("STA")
            ws.Cells(byRow, 2) = New Cell("IND")
            ws.Cells(byRow, 3) = New Cell("TOT")

            byRow += 1

            For Each dta As Obterex.Engine.Dati.DatiPuntiTrofeoRegioni In manager.GetPosizioni(TypeClassificaTrofeoRegioni.Finale)
                ws.Cells(byRow, 0) = New Cell(dta.Team.Nome)
                ws.Cells(byRow, 1) = New Cell(dta.PuntiS)
                ws.Cells(byRow, 2) = New Cell(dta.PuntiI)
                ws.Cells(byRow, 3) = New Cell(dta.PuntiTotali)
                byRow += 1
            Next


            w.Worksheets.Add(ws)

            AddWorkbookEmpty(w)


            ' The file is written from the worksheet alone. Reaching the Return True below means
            ' no exception occurred.
            NPOIUtils.ConvertXLS(ws, percorsoFile)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."),
                                   ex, Windows.Forms.MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            Return False
        End Try


        ' As in the ArgeAlp export, a caught error returns False above.
        Return True


    End Function

    ''' <summary>
    ''' Writes one block per merged category in Gara.Accorpate. Each block has a name row, a header
    ''' row and one row per athlete. Returns True right after the file is written, or False after
    ''' showing the error.
    ''' </summary>
    Public Function ExpXlsClassificaAccorpate(percorsofile As String) As Boolean

        Try
            Dim wb As Workbook = New Workbook
            Dim ws As New Worksheet(LM.T("Classifica"))
            ws.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA (CATEGORIE ACCORPATE)")))
            ws.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            ws.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            ws.Cells(3, 0) = New Cell("")

            ' These widths are for the five columns: position, name, club, time and points.
            ws.Cells.ColumnWidth(0) = 2700
            ws.Cells.ColumnWidth(1) = 2200
            ws.Cells.ColumnWidth(2) = 6000
            ws.Cells.ColumnWidth(3) = 7000
            ws.Cells.ColumnWidth(4) = COL_TEMPOPARTENZA_GARA

            Dim byRow As Integer = 3
            ' Trace with 2 athletes starting at row 3: name at row 3, header at row 4, athletes at
            ' rows 5 and 6. byRow then moves to 7, where the blank is written and where the next
            ' category's name is then placed.
            For Each acc As DatiCategoriaAccorpata In Gara.Accorpate

                ws.Cells(byRow, 0) = New Cell(acc.Nome)
                byRow += 1
                ws.Cells(byRow, 0) = New Cell(LM.T("Pos."))
                ws.Cells(byRow, 1) = New Cell(LM.T("Nome"))
                ws.Cells(byRow, 2) = New Cell(LM.T("Società"))
                ws.Cells(byRow, 3) = New Cell(LM.T("Tempo"))
                ws.Cells(byRow, 4) = New Cell(LM.T("Punti"))

                ' The MostraPunti flag is passed to GetPosizioni, and athletes are written in the
                ' order returned.
                For Each w As DatiAtleta In Gara.GetPosizioni(acc, Helpers.Instance.MostraPunti)

                    byRow += 1
                    ' Only classified athletes (CLA) show a position; all others show "-". IIf
                    ' evaluates both arguments, so Posizione.ToString runs for every athlete.
                    ws.Cells(byRow, 0) = New Cell(IIf(w.Situazione = TypeSituazione.CLA, w.Posizione.ToString, "-"))
                    ws.Cells(byRow, 1) = New Cell(w.GetNome)
                    ws.Cells(byRow, 2) = New Cell(w.Societa)
                    If w.Situazione = TypeSituazione.CLA Then
                        ' Classified athletes show their total time, with tenths controlled by the
                        ' engine's StampaDecimi option. Others show a status description in the
                        ' time column instead.
                        ws.Cells(byRow, 3) = New Cell(Utils.Instance.TsToString(w.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        ws.Cells(byRow, 3) = New Cell(Helpers.Instance.GetDescrizioneStato(w.Situazione))
                    End If

                    ' When points are hidden, every row gets "-". When they are shown, GSS scoring
                    ' combined with GSSIndividuale prints "Indiv." instead of a number. The And
                    ' operator evaluates both operands.
                    If Helpers.Instance.MostraPunti Then
                        If Gara.TipoPunteggio = PunteggiType.GSS And w.GSSIndividuale Then
                            ws.Cells(byRow, 4) = New Cell(LM.T("Indiv."))
                        Else
                            ws.Cells(byRow, 4) = New Cell(Helpers.Instance.FormatPunteggio(w.Punti))
                        End If

                    Else
                        ws.Cells(byRow, 4) = New Cell("-")
                    End If
                Next

                byRow += 1
                ws.Cells(byRow, 0) = New Cell("")

            Next


            wb.Worksheets.Add(ws)

            AddWorkbookEmpty(wb)


            NPOIUtils.ConvertXLS(ws, percorsofile)

            Return True

        Catch ex As Exception
            ' The cursor is reset to the default before the error box opens.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, Windows.Forms.MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same layout as the merged-category export, plus a Score column holding PuntiTotali between
    ''' club and time. This shifts time to column 4 and points to column 5.
    ''' </summary>
    Public Function ExpXlsClassificaScoreAccorpate(percorsofile As String) As Boolean

        Try
            Dim wb As Workbook = New Workbook
            Dim ws As New Worksheet(LM.T("Classifica"))
            ws.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA (CATEGORIE ACCORPATE)")))
            ws.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            ws.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            ws.Cells(3, 0) = New Cell("")

            ' These widths follow the six columns: position, name, club, score, time and points.
            ws.Cells.ColumnWidth(0) = 2200
            ws.Cells.ColumnWidth(1) = 6000
            ws.Cells.ColumnWidth(2) = 7000
            ws.Cells.ColumnWidth(3) = 2200
            ws.Cells.ColumnWidth(4) = 2700
            ws.Cells.ColumnWidth(5) = 2200

            Dim byRow As Integer = 3
            For Each acc As DatiCategoriaAccorpata In Gara.Accorpate

                ws.Cells(byRow, 0) = New Cell(acc.Nome)
                byRow += 1
                ws.Cells(byRow, 0) = New Cell(LM.T("Pos."))
                ws.Cells(byRow, 1) = New Cell(LM.T("Nome"))
                ws.Cells(byRow, 2) = New Cell(LM.T("Società"))
                ws.Cells(byRow, 3) = New Cell(LM.T("Score"))
                ws.Cells(byRow, 4) = New Cell(LM.T("Tempo"))
                ws.Cells(byRow, 5) = New Cell(LM.T("Punti"))

                For Each w As DatiAtleta In Gara.GetPosizioni(acc, Helpers.Instance.MostraPunti)

                    byRow += 1
                    ws.Cells(byRow, 0) = New Cell(IIf(w.Situazione = TypeSituazione.CLA, w.Posizione.ToString, "-"))
                    ws.Cells(byRow, 1) = New Cell(w.GetNome)
                    ws.Cells(byRow, 2) = New Cell(w.Societa)
                    If w.Situazione = TypeSituazione.CLA Then
                        ' Classified athletes get their score and time. TsToString is called here
                        ' with only the time, without the StampaDecimi option used in the other
                        ' export.
                        ws.Cells(byRow, 3) = New Cell(w.PuntiTotali)
                        ws.Cells(byRow, 4) = New Cell(Utils.Instance.TsToString(w.TempoTotale))
                    Else
                        ' Athletes who are not classified get an empty score cell and their status
                        ' in the time column.
                        ws.Cells(byRow, 3) = New Cell("")
                        ws.Cells(byRow, 4) = New Cell(Helpers.Instance.GetDescrizioneStato(w.Situazione))
                    End If

                    ' The points rules match the other merged export, with one column shift.
                    If Helpers.Instance.MostraPunti Then
                        If Gara.TipoPunteggio = PunteggiType.GSS And w.GSSIndividuale Then
                            ws.Cells(byRow, 5) = New Cell(LM.T("Indiv."))
                        Else
                            ws.Cells(byRow, 5) = New Cell(Helpers.Instance.FormatPunteggio(w.Punti))
                        End If

                    Else
                        ws.Cells(byRow, 5) = New Cell("-")
                    End If
                Next

                byRow += 1
                ws.Cells(byRow, 0) = New Cell("")

            Next


            wb.Worksheets.Add(ws)

            AddWorkbookEmpty(wb)


            ' Returning True follows directly after the file is written.
            NPOIUtils.ConvertXLS(ws, percorsofile)

            Return True

        Catch ex As Exception
            ' On error, the cursor is reset, the message is shown, and the function returns False.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, Windows.Forms.MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            Return False
        End Try

    End Function

End Class
