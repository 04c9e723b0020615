' Builds a customised spreadsheet export of race results: one row per athlete, one column per
' selected column code, written to a single sheet and saved to the given path. Before any rows are
' written, it may reload multi-race start times or recompute multi-race scores, depending on which
' columns are selected. It may also stamp merged-category data into each athlete's MyData
' dictionary. The main loop walks categories, orders their athletes, and fills cells by column
' code. For a main race, extra column ranges add one column per race of the project.
Imports Obterex.Engine
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Partial Public Class ExpXls


    ''' <summary>
    ''' Writes every category's athletes to the file at percorsofile, with an optional first row of
    ''' column names taken from colonne.
    ''' </summary>
    Public Function ExpXlsPersonalizzatoHelper(ByVal percorsofile As String, ByVal esportaHeader As Boolean, ByVal colonne As List(Of String)) As Boolean


        ' A single worksheet holds the whole export. Its title is passed through LM.T before use.
        Dim book As Workbook = New Workbook()
        Dim foglio As Worksheet = New Worksheet(LM.T("Classifica"))

        ' Multi-race start times are loaded only when the selected columns call for them. DoEvents
        ' keeps the UI responsive after the load.
        If EsportaTempiPartenzaMD(colonne) Then
            MyEngine.Instance.Progetto.CaricaTempiPartenzaMD()
            Application.DoEvents()
        End If

        ' Number of per-race classifications an athlete of a main race needs to count as
        ' classified. It stays 0 unless arrival-time columns are selected and the race is main.
        Dim garescarto As Integer = 0

        ' Races that count toward the main-race check: closed races flagged with ClassificaMD.
        Dim gareMain As New List(Of DatiGaraHeader)
        If EsportaTempiArrivoMD(colonne) Then
            MyEngine.Instance.Progetto.CalcolaPunteggiMD()
            Application.DoEvents()

            ' Example: with 6 closed races flagged ClassificaMD and GaraMain.GareScarto of 2,
            ' garescarto becomes 4. An athlete then needs CLA in at least 4 of those 6 races.
            If Gara.IsMain Then
                Dim contagare As Integer = 0
                For Each garaHeader As DatiGaraHeader In MyEngine.Instance.Progetto.Gare
                    If garaHeader.StatoGara >= TypeStatoGara.GaraChiusa AndAlso garaHeader.ClassificaMD Then
                        gareMain.Add(garaHeader)
                        contagare += 1
                    End If
                Next
                ' The difference can be zero or negative when few races are closed. In that case
                ' the check on garerun below passes for every athlete.
                garescarto = contagare - GaraMain.GareScarto
            End If
        End If


        ' The data rows iterate this list, while the header row iterates colonne. Each data cell
        ' is chosen by the code at the same position.
        Dim cols As List(Of Integer) = GetColonneSelezionate(colonne)

        ' Merged-category values are stored in atleta.MyData under the KEY_* keys. The
        ' merged-category column cases read them later and fall back to an empty cell when a key
        ' is absent.
        If EsportaAccorpate(colonne) Then
            For Each catAccorpata As DatiCategoriaAccorpata In Gara.Accorpate
                ' Ranked athletes of the merged category get its name, their position and points.
                ' Position-only and position-or-situation values are stored separately so both
                ' column variants can be served.
                For Each atleta As DatiAtleta In Gara.GetPosizioni(catAccorpata, Helpers.Instance.MostraPunti())
                    atleta.MyData(KEY_CAT_ACCORPATA) = catAccorpata.Nome
                    atleta.MyData(KEY_POS_ACCORPATA) = atleta.Posizione
                    atleta.MyData(KEY_PT_ACCORPATA) = atleta.Punti
                    ' Only a CLA athlete gets a numeric position in the classified-only value.
                    ' Anyone else gets an empty string there and the situation text in the
                    ' combined value.
                    If atleta.Situazione = TypeSituazione.CLA Then
                        atleta.MyData(KEY_POS_CL_ACCORPATA) = atleta.Posizione
                        atleta.MyData(KEY_POS_SIT_ACCORPATA) = atleta.Posizione
                    Else
                        atleta.MyData(KEY_POS_CL_ACCORPATA) = ""
                        atleta.MyData(KEY_POS_SIT_ACCORPATA) = Helpers.Instance.GetSituazioneOrigare(atleta.Situazione)

                    End If

                Next
                ' A second pass covers athletes with situation NPA. These get the category name
                ' and "NP", with every other merged value blank.
                For Each atleta In Gara.GetAtletiCategoria(catAccorpata)
                    If atleta.Situazione = TypeSituazione.NPA Then
                        atleta.MyData(KEY_CAT_ACCORPATA) = catAccorpata.Nome
                        atleta.MyData(KEY_POS_ACCORPATA) = ""
                        atleta.MyData(KEY_PT_ACCORPATA) = ""
                        atleta.MyData(KEY_POS_CL_ACCORPATA) = ""
                        atleta.MyData(KEY_POS_SIT_ACCORPATA) = "NP"

                    End If

                Next
            Next
        End If

        ' idx is the sheet row and jdx the sheet column, both zero-based. The header, if written,
        ' takes row 0, so data starts at row 1.
        Dim idx As Integer = 0
        Dim jdx As Integer = 0

        If esportaHeader Then
            For Each colonna As String In colonne
                foglio.Cells(idx, jdx) = New Cell(colonna)
                jdx += 1
            Next
            idx += 1
        End If

        For Each cat As DatiCategoria In Gara.Categorie.Values
            Dim perc As DatiPercorso = Gara.GetPercorso(cat)
            ' Taken once per category and used only for its year in the date and year columns.
            Dim adesso As Date = Date.Now

            ' The athlete list is reordered before export: trail races use the trail ranking,
            ' other races the ranking with points per MostraPunti.
            Dim listaAtleti As List(Of DatiAtleta) = Gara.GetAtletiCategoria(cat)

            If Gara.TipoGara = TypeGara.Trail Then
                listaAtleti = Gara.GetPosizioniTrail(listaAtleti, cat)
            Else
                listaAtleti = Gara.GetPosizioni(listaAtleti, cat, Helpers.Instance.MostraPunti())
            End If


            For Each atleta As DatiAtleta In listaAtleti
                Dim hasPassato As Boolean = False
                ' For a main race, hasPassato is set by counting the races in gareMain where this
                ' athlete's stored position has situation CLA. It stays False for other races,
                ' whose branches never read it.
                If Gara.IsMain Then
                    Dim garerun As Integer = 0
                    If atleta.Posizioni IsNot Nothing Then
                        For Each garaHeader As DatiGaraHeader In gareMain
                            Dim posa As DatiPosizione = Nothing
                            If atleta.Posizioni.TryGetValue(garaHeader.IdGara, posa) Then
                                If posa.Situazione = TypeSituazione.CLA Then garerun += 1
                            End If
                        Next
                    End If


                    ' Example: garescarto 4 and CLA in 4 races gives hasPassato True; CLA in 3
                    ' races leaves it False.
                    If garerun >= garescarto Then
                        hasPassato = True
                    End If
                End If

                ' The column counter resets for each athlete row, so cells line up under the
                ' header written above.
                jdx = 0
                For Each colonna As String In cols
                    Select Case colonna
                        Case COL_PETTORALE
                            foglio.Cells(idx, jdx) = New Cell(atleta.Pettorale)
                        Case COL_COGNOME
                            foglio.Cells(idx, jdx) = New Cell(atleta.Cognome)
                        Case COL_NOME
                            foglio.Cells(idx, jdx) = New Cell(atleta.Nome)
                        Case COL_NOME_COMPLETO
                            foglio.Cells(idx, jdx) = New Cell(atleta.GetNome)
                        ' When the birth date falls in the current year, the cell is left empty.
                        ' Otherwise the date is written with a day/month/year format. The year
                        ' column below follows the same rule.
                        Case COL_DATA
                            If atleta.Data.Year = adesso.Year Then
                                foglio.Cells(idx, jdx) = New Cell("")
                            Else
                                foglio.Cells(idx, jdx) = New Cell(atleta.Data, "DD\/MM\/YYYY")
                            End If
                        Case COL_ANNO
                            If atleta.Data.Year = adesso.Year Then
                                foglio.Cells(idx, jdx) = New Cell("")
                            Else
                                foglio.Cells(idx, jdx) = New Cell(atleta.Data.Year)
                            End If
                        Case COL_TESSERA
                            foglio.Cells(idx, jdx) = New Cell(atleta.Tessera)
                        Case COL_CALLERO
                            foglio.Cells(idx, jdx) = New Cell(atleta.CalleRo)
                        Case COL_NAZIONE
                            foglio.Cells(idx, jdx) = New Cell(atleta.Nazione)
                        Case COL_CODICESOCIETA
                            foglio.Cells(idx, jdx) = New Cell(atleta.CodiceSocieta)
                        Case COL_NAZIONESOCIETA
                            foglio.Cells(idx, jdx) = New Cell(atleta.NazioneSocieta)
                        Case COL_SOCIETA
                            foglio.Cells(idx, jdx) = New Cell(atleta.Societa)
                        Case COL_CATEGORIA
                            foglio.Cells(idx, jdx) = New Cell(atleta.Categoria)
                        Case COL_PERCORSO
                            ' An athlete without its own course name gets the name of the course
                            ' linked to its category, when there is one.
                            If System.String.IsNullOrEmpty(atleta.Percorso) AndAlso perc IsNot Nothing Then
                                foglio.Cells(idx, jdx) = New Cell(perc.Nome)
                            Else
                                foglio.Cells(idx, jdx) = New Cell(atleta.Percorso)
                            End If
                        Case COL_SITUAZIONE
                            ' For a main race the situation reflects the multi-race check, not the
                            ' athlete's own situation. Classified athletes get the CLA text, all
                            ' others "NC".
                            If Gara.IsMain Then
                                foglio.Cells(idx, jdx) = New Cell(IIf(hasPassato, Helpers.Instance.GetSituazioneOrigare(TypeSituazione.CLA), "NC"))
                            Else
                                foglio.Cells(idx, jdx) = New Cell(Helpers.Instance.GetSituazioneOrigare(atleta.Situazione))
                            End If


                        Case COL_TEMPOPARTENZA
                            foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoPartenza, MyEngine.Instance.Opzioni.StampaDecimi))
                        Case COL_TEMPOARRIVO
                            foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoArrivo, MyEngine.Instance.Opzioni.StampaDecimi))
                        Case COL_TEMPOTOTALE
                            foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                        ' The SOLO_CL variants leave the cell blank for anyone not classified. In
                        ' a main race this means hasPassato False; otherwise it means situation
                        ' not CLA.
                        Case COL_TEMPOTOTALE_SOLO_CL
                            If Gara.IsMain Then
                                If hasPassato Then
                                    foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                                Else
                                    foglio.Cells(idx, jdx) = New Cell("")
                                End If
                            Else
                                If atleta.Situazione = TypeSituazione.CLA Then
                                    foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                                Else
                                    foglio.Cells(idx, jdx) = New Cell("")
                                End If
                            End If

                        ' The CL_SIT variants put a marker in the cell instead of leaving it
                        ' blank: "NC" in a main race, or the athlete's situation text otherwise.
                        Case COL_TEMPOTOTALE_CL_SIT
                            If Gara.IsMain Then
                                If hasPassato Then
                                    foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                                Else
                                    foglio.Cells(idx, jdx) = New Cell("NC")
                                End If
                            Else
                                If atleta.Situazione = TypeSituazione.CLA Then
                                    foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                                Else
                                    foglio.Cells(idx, jdx) = New Cell(Helpers.Instance.GetSituazioneOrigare(atleta.Situazione))
                                End If
                            End If

                        Case COL_POSIZIONE
                            foglio.Cells(idx, jdx) = New Cell(atleta.Posizione)
                        Case COL_POSIZIONE_SOLO_CL
                            If Gara.IsMain Then
                                If hasPassato Then
                                    foglio.Cells(idx, jdx) = New Cell(atleta.Posizione)
                                Else
                                    foglio.Cells(idx, jdx) = New Cell("")
                                End If
                            Else
                                If atleta.Situazione = TypeSituazione.CLA Then
                                    foglio.Cells(idx, jdx) = New Cell(atleta.Posizione)
                                Else
                                    foglio.Cells(idx, jdx) = New Cell("")
                                End If
                            End If

                        Case COL_POSIZIONE_CL_SIT
                            If Gara.IsMain Then
                                If hasPassato Then
                                    foglio.Cells(idx, jdx) = New Cell(atleta.Posizione)
                                Else
                                    foglio.Cells(idx, jdx) = New Cell("NC")
                                End If
                            Else
                                If atleta.Situazione = TypeSituazione.CLA Then
                                    foglio.Cells(idx, jdx) = New Cell(atleta.Posizione)
                                Else
                                    foglio.Cells(idx, jdx) = New Cell(Helpers.Instance.GetSituazioneOrigare(atleta.Situazione))
                                End If
                            End If

                        Case COL_PUNTI
                            foglio.Cells(idx, jdx) = New Cell(atleta.Punti)
                        Case COL_SCORE
                            foglio.Cells(idx, jdx) = New Cell(atleta.PuntiTotali)
                        Case COL_FRAZIONE
                            foglio.Cells(idx, jdx) = New Cell(atleta.Frazione)
                        Case COL_WRE_ID
                            foglio.Cells(idx, jdx) = New Cell(atleta.WRE)
                        ' Sex is written as translated "M" or "F". Any other value produces an
                        ' empty cell.
                        Case COL_M_F
                            If atleta.Sesso = TypeSesso.M Then
                                foglio.Cells(idx, jdx) = New Cell(LM.T("M"))
                            ElseIf atleta.Sesso = TypeSesso.F Then
                                foglio.Cells(idx, jdx) = New Cell(LM.T("F"))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If
                        Case COL_AGO_NOAGO
                            ' IIf evaluates both translations and returns an Object, which the
                            ' Cell constructor receives.
                            foglio.Cells(idx, jdx) = New Cell(IIf(atleta.Agonista, LM.T("Ago"), LM.T("NoAgo")))
                        Case COL_TEMPO_CHECK
                            foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoCheck))
                        Case COL_TEMPO_CLEAR
                            foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoClear))
                        Case COL_P_T
                            If atleta.ModGriglia = TypeGriglia.Presto Then
                                foglio.Cells(idx, jdx) = New Cell("P")
                            ElseIf atleta.ModGriglia = TypeGriglia.Tardi Then
                                foglio.Cells(idx, jdx) = New Cell("T")
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If
                        Case COL_QUOTA
                            foglio.Cells(idx, jdx) = New Cell(atleta.Quota)
                        Case COL_INCASSATO
                            ' The amount collected is the fee when paid and 0 otherwise, so the
                            ' column can be summed.
                            foglio.Cells(idx, jdx) = New Cell(IIf(atleta.Pagato, atleta.Quota, 0))
                        Case COL_PAGATO
                            foglio.Cells(idx, jdx) = New Cell(IIf(atleta.Pagato, "X", ""))
                        Case COL_NOLEGGIOCARD
                            foglio.Cells(idx, jdx) = New Cell(atleta.Noleggio0)
                        Case COL_NOLEGGIO1
                            foglio.Cells(idx, jdx) = New Cell(atleta.Noleggio1)
                        Case COL_NOLEGGIO2
                            foglio.Cells(idx, jdx) = New Cell(atleta.Noleggio2)
                        Case COL_NOLEGGIO3
                            foglio.Cells(idx, jdx) = New Cell(atleta.Noleggio3)
                        Case COL_NUMERO_STAFFETTA
                            foglio.Cells(idx, jdx) = New Cell(GetIdStaffetta(atleta))
                        Case COL_RFID
                            foglio.Cells(idx, jdx) = New Cell(atleta.RFID)
                        Case COL_CATEGORIA_ACCORPATA
                            ' Athletes outside any merged category have none of the KEY_* entries,
                            ' so the merged-category columns come out empty for them.
                            If atleta.MyData.ContainsKey(KEY_CAT_ACCORPATA) Then
                                foglio.Cells(idx, jdx) = New Cell(atleta.MyData(KEY_CAT_ACCORPATA))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If

                        Case COL_POSIZIONE_ACCORPATA
                            If atleta.MyData.ContainsKey(KEY_POS_ACCORPATA) Then
                                foglio.Cells(idx, jdx) = New Cell(atleta.MyData(KEY_POS_ACCORPATA))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If
                        Case COL_POSIZIONE_ACCORPATA_SOLO_CL
                            If atleta.MyData.ContainsKey(KEY_POS_CL_ACCORPATA) Then
                                foglio.Cells(idx, jdx) = New Cell(atleta.MyData(KEY_POS_CL_ACCORPATA))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If
                        Case COL_POSIZIONE_ACCORPATA_SITUAZIONE
                            If atleta.MyData.ContainsKey(KEY_POS_SIT_ACCORPATA) Then
                                foglio.Cells(idx, jdx) = New Cell(atleta.MyData(KEY_POS_SIT_ACCORPATA))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If
                        Case COL_PUNTI_ACCORPATA
                            If atleta.MyData.ContainsKey(KEY_PT_ACCORPATA) Then
                                foglio.Cells(idx, jdx) = New Cell(atleta.MyData(KEY_PT_ACCORPATA))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If

                        Case COL_MAIL
                            foglio.Cells(idx, jdx) = New Cell(atleta.Mail)
                        Case COL_TELEFONO
                            foglio.Cells(idx, jdx) = New Cell(atleta.Telefono)
                        Case COL_ID
                            foglio.Cells(idx, jdx) = New Cell(atleta.MyId)
                        Case COL_QUALIFICAZIONE
                            foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(atleta.TempoQualificazione))
                        Case COL_GRUPPO_GRIGLIA
                            foglio.Cells(idx, jdx) = New Cell(atleta.GruppoGriglia)
                        Case COL_GPS
                            foglio.Cells(idx, jdx) = New Cell(atleta.GPS)
                        Case COL_CALLERO2
                            foglio.Cells(idx, jdx) = New Cell(atleta.CalleRo2)
                        Case COL_ORDINE_GRIGLIA
                            foglio.Cells(idx, jdx) = New Cell(atleta.OrdineInGriglia)

                        Case COL_TEMPO_TRAIL
                            foglio.Cells(idx, jdx) = New Cell(atleta.TempoTrail)
                        Case COL_ERRORI_TRAIL
                            foglio.Cells(idx, jdx) = New Cell(atleta.ErroriTrail)
                        Case COL_PUNTI_TRAIL
                            foglio.Cells(idx, jdx) = New Cell(atleta.PunteggioTrail)
                        Case COL_VARIANTE_TRAIL
                            foglio.Cells(idx, jdx) = New Cell(atleta.VarianteTrail)
                        Case COL_COLONNA_VUOTA
                            foglio.Cells(idx, jdx) = New Cell("")
                    End Select

                    ' Per-race columns use numeric codes above fixed bases and write into the same
                    ' cell jdx after the Select Case.
                    If Gara.IsMain Then
                        ' The race index is the code's remainder over the base, minus one.
                        ' Example: a code equal to COL_ISCRIZIONE_GARA plus 3, below twice the
                        ' base, gives remainder 3 and index 2, the third project race. The cell is
                        ' "X" when the athlete is registered for it.
                        If colonna > COL_ISCRIZIONE_GARA AndAlso colonna < COL_SITUAZIONE_GARA Then
                            Dim garaScarto As DatiGaraHeader = MyEngine.Instance.Progetto.Gare(colonna Mod COL_ISCRIZIONE_GARA - 1)
                            foglio.Cells(idx, jdx) = New Cell(IIf(atleta.Iscrizioni.Contains(garaScarto.IdGara), "X", ""))
                        End If


                        ' Same mapping on the COL_SITUAZIONE_GARA base. The cell gets the
                        ' athlete's situation in that race, or blank when no position is stored
                        ' for it.
                        If colonna > COL_SITUAZIONE_GARA AndAlso colonna < COL_TEMPOPARTENZA_GARA Then
                            Dim garaScarto As DatiGaraHeader = MyEngine.Instance.Progetto.Gare(colonna Mod COL_SITUAZIONE_GARA - 1)
                            Dim po As DatiPosizione = Nothing
                            If atleta.Posizioni.TryGetValue(garaScarto.IdGara, po) Then
                                foglio.Cells(idx, jdx) = New Cell(Helpers.Instance.GetSituazioneOrigare(po.Situazione))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If


                        End If

                        ' Same mapping on the COL_TEMPOPARTENZA_GARA base. The start time comes
                        ' from atleta.Partenze, which is checked for Nothing first.
                        If colonna > COL_TEMPOPARTENZA_GARA AndAlso colonna < COL_TEMPOTOTALE_GARA Then
                            Dim garaScarto As DatiGaraHeader = MyEngine.Instance.Progetto.Gare(colonna Mod COL_TEMPOPARTENZA_GARA - 1)

                            Dim po As TimeSpan = New TimeSpan(0, 0, 0)
                            If atleta.Partenze IsNot Nothing AndAlso atleta.Partenze.TryGetValue(garaScarto.IdGara, po) Then
                                ' A negative stored start is written as the translated "Libera"
                                ' text rather than a time.
                                If po.TotalMilliseconds < 0 Then
                                    foglio.Cells(idx, jdx) = New Cell(LMP.T("Libera"))
                                Else
                                    ' In absolute mode the race start is added to the stored
                                    ' offset. Example: offset 00:12:30 on a race starting at
                                    ' 10:00:00 prints 10:12:30. In any other mode the offset is
                                    ' printed as is.
                                    If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then
                                        foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(po + garaScarto.Partenza, MyEngine.Instance.Opzioni.StampaDecimi))
                                    Else
                                        foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(po, MyEngine.Instance.Opzioni.StampaDecimi))
                                    End If
                                End If
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If


                        End If

                        ' Codes above COL_TEMPOTOTALE_GARA and below 5000 map to races the same
                        ' way and export that race's time for the athlete.
                        If colonna > COL_TEMPOTOTALE_GARA AndAlso colonna < 5000 Then
                            Dim garaScarto As DatiGaraHeader = MyEngine.Instance.Progetto.Gare(colonna Mod COL_TEMPOTOTALE_GARA - 1)

                            Dim po As DatiPosizione = Nothing
                            If atleta.Posizioni.TryGetValue(garaScarto.IdGara, po) Then
                                foglio.Cells(idx, jdx) = New Cell(Utils.Instance.TsToString(po.Tempo))
                            Else
                                foglio.Cells(idx, jdx) = New Cell("")
                            End If


                        End If

                    End If
                    ' The column counter advances even when no case matched, which leaves an empty
                    ' gap for unknown codes.
                    jdx += 1
                Next


                idx += 1
                ' DoEvents runs each time the row counter reaches a multiple of 100. With a header
                ' row, the first call comes after 99 athletes.
                If idx Mod 100 = 0 Then Application.DoEvents()
            Next

        Next


        ' The filled sheet is added to the workbook before AddWorkbookEmpty is given the book.
        book.Worksheets.Add(foglio)
        AddWorkbookEmpty(book)

        ' The file at percorsofile is produced from the worksheet via NPOIUtils.ConvertXLS.
        NPOIUtils.ConvertXLS(foglio, percorsofile)

    End Function


End Class
