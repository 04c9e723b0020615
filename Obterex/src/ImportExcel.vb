' Reads the first worksheet of binary Excel workbooks and merges its rows into the race held by
' MyEngine.Instance.Gara: start times, grid positions, relays, freely mapped athlete columns,
' courses, a trail race sheet and a SiDroid export. Each import opens the compound document, takes
' its "Workbook" stream, decodes it and walks the rows, matching athletes by trimmed name, id,
' bib, card or WRE through the two GetAtleta overloads. Cell values pass through GetTime and
' GetId, while ImportaDato and Importabile share the same Campo field list, so a mapping offered
' for a column lines up with what gets written. Imports that change start times end by calling
' RicalcolaPosizioniPosizioniGriglie on the categories they touched. Errors are caught per import
' and shown in a message box, and any changes made before the failure stay applied.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Compare
Imports System.IO
Imports Evnovo
Imports Evnovo.Windows
Imports ExcelLibrary.BinaryFileFormat
Imports ExcelLibrary.SpreadSheet
Imports ExcelLibrary.CompoundDocumentFormat

Public Class ImportExcel

    ''' <summary>
    ''' Shared single instance; the constructor is private, so callers always go through
    ''' ImportExcel.Instance.
    ''' </summary>
    Public Shared Instance As New ImportExcel
    ''' <summary>
    ''' Reads the race from the engine on every access, so each import targets the race loaded at
    ''' that moment rather than one captured when this instance was built.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Column 0 holds the athlete name and column 1 the start time, starting at row 0 with no
    ''' header row skipped. Every athlete whose trimmed name matches case-insensitively is updated,
    ''' so duplicate names each receive the time and each add to the count. An empty name cell
    ''' becomes "" and matches athletes whose name is missing or blank. The categories touched are
    ''' collected so that only their grids get renumbered.
    ''' </summary>
    Public Sub ImportaGriglie(ByVal file As String)
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim workSheet As Worksheet = workBook.Worksheets(0)
            Dim contaImportati As Integer = 0
            Dim categorie As New List(Of String)
            For i As Integer = 0 To workSheet.Cells.Rows.Count - 1
                ' Rows without a time are ignored even when they carry a name.
                If workSheet.Cells(i, 1).Value Is Nothing Then
                    Continue For
                End If
                Dim nome As String = ""
                If workSheet.Cells(i, 0).Value IsNot Nothing Then
                    nome = workSheet.Cells(i, 0).Value.ToString.Trim
                End If
                ' The time cell is read through GetTime, which falls back to zero when the text
                ' cannot be parsed; a zero time is still written to the matching athletes.
                Dim tempo As TimeSpan = GetTime(workSheet.Cells(i, 1))
                ' Scans all athletes instead of calling GetAtleta, which would stop at the first
                ' match and leave homonyms untouched.
                For Each atleta As DatiAtleta In Gara.Atleti.Values
                    Dim nomeAtleta As String = atleta.GetNome
                    If nomeAtleta Is Nothing Then
                        nomeAtleta = ""
                    Else
                        nomeAtleta = nomeAtleta.Trim
                    End If
                    If String.Compare(nome, nomeAtleta, True) = 0 Then
                        atleta.TempoPartenza = tempo
                        contaImportati += 1
                        ' Each category name is kept once: three matched athletes in M35 and one
                        ' in F20 give the list [M35, F20].
                        If Not categorie.Contains(atleta.Categoria) Then
                            categorie.Add(atleta.Categoria)
                        End If
                    End If
                Next
            Next
            ' The document is closed only after all rows are read. Grid positions of the collected
            ' categories are then recomputed from the new start times, which overwrites any
            ' positions those athletes had before.
            cdf.Close()
            cdf = Nothing

            'assegna posizioni griglia
            RicalcolaPosizioniPosizioniGriglie(categorie)

            ' The number shown counts athlete updates, not sheet rows.
            MessageBox.Show(LM.T("Importati '{0}' tempi di partenza", contaImportati), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as ImportaGriglie, but column 1 holds a grid position that is written as it is.
    ''' Unlike the start time import, no renumbering follows, so the sheet's values are kept even
    ''' when they have gaps or repeats.
    ''' </summary>
    Public Sub ImportaPosizioniGriglie(ByVal file As String)
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim workSheet As Worksheet = workBook.Worksheets(0)
            Dim contaImportati As Integer = 0
            For i As Integer = 0 To workSheet.Cells.Rows.Count - 1
                If workSheet.Cells(i, 1).Value Is Nothing Then
                    Continue For
                End If
                Dim nome As String = ""
                If workSheet.Cells(i, 0).Value IsNot Nothing Then
                    nome = workSheet.Cells(i, 0).Value.ToString.Trim
                End If
                ' The position comes from the cell's ToString text, converted with -1 passed as
                ' the fallback. Any result below zero skips the row, so 0 is the lowest position
                ' accepted.
                Dim posizione As Integer = Evnovo.Utils.Instance.ConvertTo(workSheet.Cells(i, 1).ToString, -1)
                If posizione < 0 Then
                    Continue For
                End If
                For Each atleta As DatiAtleta In Gara.Atleti.Values
                    Dim nomeAtleta As String = atleta.GetNome
                    If nomeAtleta Is Nothing Then
                        nomeAtleta = ""
                    Else
                        nomeAtleta = nomeAtleta.Trim
                    End If
                    If String.Compare(nome, nomeAtleta, True) = 0 Then
                        atleta.PosizioneGriglia = posizione
                        contaImportati += 1
                    End If
                Next
            Next
            cdf.Close()
            cdf = Nothing
            MessageBox.Show(LM.T("Importati '{0}' posizioni griglia", contaImportati), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers grid positions inside each named category. Its athletes are sorted with the
    ''' OrdinaTempiGriglia comparer and then get 0, 1, 2 and so on in that order. For a category of
    ''' three athletes, the first after sorting gets 0 and the last gets 2. Names with no matching
    ''' category are skipped. Positions are zero-based, which is the same range
    ''' ImportaPosizioniGriglie accepts.
    ''' </summary>
    Public Sub RicalcolaPosizioniPosizioniGriglie(ByVal categorie As List(Of String))
        For Each nome As String In categorie
            Dim categoria As DatiCategoria = Gara.GetCategoria(nome)
            If categoria Is Nothing Then
                Continue For
            End If
            Dim atleti As List(Of DatiAtleta) = Gara.GetAtletiCategoria(categoria)
            atleti.Sort(New OrdinaTempiGriglia)
            Dim posizione As Integer = 0
            For Each atleta As DatiAtleta In atleti
                atleta.PosizioneGriglia = posizione
                posizione += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds relays from rows of athlete name (column 0), relay number (column 1) and relay name
    ''' (column 2). Rows are dropped when the name matches no athlete or the number is not a
    ''' non-negative integer. Members are grouped by number in sheet order, and the relay name comes
    ''' from the last row seen for that number. Each call adds new relays to the race without
    ''' looking for existing ones with the same number.
    ''' </summary>
    Public Sub ImportaStaffette(ByVal file As String, ByVal assegnaPettoraliDaId As Boolean)
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim dNomiStaffette As New Dictionary(Of Integer, String)
            Dim dIdAtleti As New Dictionary(Of Integer, List(Of DatiAtleta))

            Dim workSheet As Worksheet = workBook.Worksheets(0)
            Dim contaImportati As Integer = 0
            For i As Integer = 0 To workSheet.Cells.Rows.Count - 1
                If workSheet.Cells(i, 1).Value Is Nothing Then
                    Continue For
                End If
                Dim nome As String = ""
                If workSheet.Cells(i, 0).Value IsNot Nothing Then
                    nome = workSheet.Cells(i, 0).Value.ToString.Trim
                End If
                ' Takes the first athlete whose trimmed name matches case-insensitively; later
                ' homonyms are never used.
                Dim atleta As DatiAtleta = GetAtleta(nome)
                If atleta Is Nothing Then
                    Continue For
                End If
                Dim id As Integer = GetId(workSheet.Cells(i, 1))
                If id < 0 Then
                    Continue For
                End If
                ' Formatting through String.Format avoids a null check, because a Nothing argument
                ' formats as an empty string.
                Dim nomeStaffetta As String = String.Format("{0}", workSheet.Cells(i, 2))
                dNomiStaffette(id) = nomeStaffetta
                Dim atleti As New List(Of DatiAtleta)
                ' TryGetValue replaces the list created just above; when the number is new, a
                ' fresh list is stored under it, so later rows with that number append to the same
                ' list.
                If Not dIdAtleti.TryGetValue(id, atleti) Then
                    atleti = New List(Of DatiAtleta)
                    dIdAtleti(id) = atleti
                End If
                atleti.Add(atleta)
            Next

            cdf.Close()
            cdf = Nothing

            ' Second phase: one DatiStaffetta is created per distinct number, and its bib equals
            ' that number.
            For Each idStaffetta As Integer In dIdAtleti.Keys
                Dim atleti As List(Of DatiAtleta) = dIdAtleti(idStaffetta)
                Dim staffetta As New DatiStaffetta(Gara)
                staffetta.Nome = dNomiStaffette(idStaffetta)
                staffetta.Pettorale = idStaffetta
                Gara.AddStaffetta(staffetta)
                For i As Integer = 0 To atleti.Count - 1
                    staffetta.Atleti.Add(atleti(i).MyId)
                    If assegnaPettoraliDaId Then
                        ' Member bibs encode the leg and the relay. The member at 1-based position
                        ' i gets i*1000 plus the relay number, so the third member of relay 7 in
                        ' sheet order gets 3*1000+7 = 3007. Bibs stay distinct only while relay
                        ' numbers are below 1000.
                        atleti(i).Pettorale = (i + 1) * 1000 + idStaffetta
                    End If
                Next
            Next

            ' Reports the number of distinct relay numbers, not the number of rows.
            MessageBox.Show(LM.T("Importate '{0}' staffette", dIdAtleti.Count), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns the texts of row 0 from column 0 rightward, stopping at the first empty cell, so a
    ''' gap hides every header after it. An early exit or an error returns the list gathered so far,
    ''' which may be empty. ImportaPersonalizzato reads data from row 1, so it pairs with this
    ''' header row.
    ''' </summary>
    Public Function ImportaHeaders(ByVal file As String) As List(Of String)
        Dim ret As New List(Of String)
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return ret
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return ret
            End If
            Dim workSheet As Worksheet = workBook.Worksheets(0)
            If workSheet.Cells.Rows.Count < 1 Then
                Return ret
            End If
            Dim i As Integer = 0
            Do
                If workSheet.Cells(0, i).Value Is Nothing Then
                    Exit Do
                End If
                ret.Add(workSheet.Cells(0, i).Value.ToString)
                i += 1
            Loop
            cdf.Close()
            cdf = Nothing
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Updates existing athletes from a freely mapped sheet. Row 0 is treated as headers,
    ''' colAssocia holds the key matched according to associa, and colonne maps each Campo value to
    ''' the column it is read from. Rows with an empty key or no matching athlete are skipped; for
    ''' each match, every mapped field is written through ImportaDato. New athletes are never
    ''' created here.
    ''' </summary>
    Public Sub ImportaPersonalizzato(ByVal file As String, ByVal associa As AssociaExcel, ByVal colAssocia As Integer, ByVal colonne As Dictionary(Of Integer, Integer))
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim workSheet As Worksheet = workBook.Worksheets(0)
            Dim contaImportati As Integer = 0
            Dim categorie As New List(Of String)

            For i As Integer = 1 To workSheet.Cells.Rows.Count - 1
                If workSheet.Cells(i, colAssocia).Value Is Nothing Then
                    Continue For
                End If
                ' The key cell's text is resolved by the GetAtleta overload that branches on
                ' associa.
                Dim atleta As DatiAtleta = GetAtleta(associa, workSheet.Cells(i, colAssocia).Value.ToString)
                If atleta Is Nothing Then
                    Continue For
                End If
                For Each dato As Integer In colonne.Keys
                    Dim col As Integer = colonne(dato)
                    ' Fields are written in the dictionary's key order. An exception that
                    ' ImportaDato does not catch ends the whole import, and rows processed earlier
                    ' stay changed.
                    Me.ImportaDato(atleta, workSheet.Cells(i, col), dato, associa)
                Next
                ' Only categories whose athletes received a start time from this sheet are
                ' collected for renumbering.
                If colonne.ContainsKey(Campo.TempoPartenza) Then
                    If Not categorie.Contains(atleta.Categoria) Then
                        categorie.Add(atleta.Categoria)
                    End If
                End If
                ' Counts matched athletes, whether or not any value actually changed.
                contaImportati += 1

            Next
            cdf.Close()
            cdf = Nothing
            If categorie.Count > 0 Then
                RicalcolaPosizioniPosizioniGriglie(categorie)
            End If
            MessageBox.Show(LM.T("Modificati '{0}' atleti", contaImportati), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Imports a whole trail race from a fixed sheet layout. Row 4 holds a point type letter per
    ''' column and row 9 a point code. Athletes start at row 10, with surname in column 1, club in
    ''' column 4 and category in column 6. Columns 7 to 32 carry answers, and the columns from 33
    ''' onward carry the times of the timed points. A course named "Trail" is built from the header
    ''' scan when requested or when the race has no course; otherwise the first existing course is
    ''' used. Every athlete read is added as a new, classified athlete.
    ''' </summary>
    Public Sub ImportaGaraTrailGSS(ByVal file As String, ByVal importaPercorso As Boolean)
        Dim al As New List(Of String) 'tutti gli atleti
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim sheet As Worksheet = workBook.Worksheets(0)
            If sheet.Cells.Rows.Count < 1 Then
                Return
            End If

            Dim iColIdAtleta As Integer = 0
            Dim iColCognome As Integer = 1
            Dim iColNome As Integer = 2
            Dim iColNazione As Integer = 3
            Dim iColSocieta As Integer = 4
            Dim iColCalleRo As Integer = 5
            Dim iColCategoria As Integer = 6
            Dim iColSiAC As Integer = 7
            Dim iColSiACFine As Integer = 33
            Dim iRowPunti As Integer = 4
            Dim iRowCodicePunto As Integer = 9
            Dim iRowPrimoAtleta As Integer = 10

            Dim sPunti As New List(Of String)
            Dim bPunti As New List(Of Boolean)
            Dim iRow As Integer = 0

            Dim puntiTrail As Integer = 0

            Dim iColPointType As Integer = iColSiAC
            ' Header scan over columns 7 to 32 inclusive; only the letters A-F and Z mark a
            ' control point, and other columns are ignored. A code starting with T in any case
            ' marks a timed point and is counted in puntiTrail, which later sets how many time
            ' columns are read.
            While iColPointType <= iColSiACFine - 1


                Dim pointcode As String = sheet.Cells(iRowCodicePunto, iColPointType).StringValue


                Dim pointtype As String = sheet.Cells(iRowPunti, iColPointType).StringValue
                pointtype = pointtype.ToUpperInvariant()

                Select Case pointtype

                    Case "A", "B", "C", "D", "E", "F", "Z"
                        sPunti.Add(pointtype)
                        If pointcode.StartsWith("T", StringComparison.InvariantCultureIgnoreCase) Then
                            bPunti.Add(True)
                            puntiTrail += 1
                        Else
                            bPunti.Add(False)
                        End If
                End Select


                iColPointType = iColPointType + 1

            End While

            Dim percorso As DatiPercorso
            ' Or evaluates both sides; either an explicit request or an empty course list causes a
            ' new course to be created.
            If importaPercorso Or (Gara.Percorsi.Count <= 0) Then

                percorso = New DatiPercorso()
                percorso.Nome = "Trail"

                'ci generamo noi i punti della trail e i percorsi
                Dim puntiTrailImported As Integer = 1
                ' Timed points are named T1, T2 and so on in order, and other points by their
                ' 1-based index among the recognised points. Types [A, C, B] with only the second
                ' one timed give the names 1, T1, 3.
                For pt As Integer = 0 To sPunti.Count - 1
                    Dim punto As New DatiPuntoPercorsoTrail()
                    punto.ATempo = bPunti(pt)
                    punto.Corretto = sPunti(pt)
                    If bPunti(pt) Then
                        punto.Nome = String.Format("T{0}", puntiTrailImported)
                        puntiTrailImported += 1
                    Else
                        punto.Nome = (pt + 1).ToString
                    End If
                    percorso.PuntiTrail.Add(punto)
                Next

                Gara.AddPercorso(percorso)

            Else
                ' Values(0) takes the first course in the collection's order; its points are not
                ' checked against this sheet's columns.
                percorso = Gara.Percorsi.Values(0)
            End If
            iRow = iRowPrimoAtleta


            Dim societaDic As New Dictionary(Of String, Integer)
            ' Club codes are assigned per distinct club text within this import, starting from
            ' 1002 because the counter is increased before use. The first club gets 1002, the next
            ' 1003, and a repeated club name reuses its code.
            Dim codIniziale As Integer = 1001

            ' Stops at the first row whose surname cell is empty, so a blank row ends the athlete
            ' list.
            While True
                Dim cognome As String = sheet.Cells(iRow, iColCognome).StringValue
                If String.IsNullOrEmpty(cognome) Then
                    Exit While
                End If
                Dim atleta As New DatiAtleta()
                atleta.Cognome = cognome
                ' The whole name goes into Cognome, and Nome is set to a single space.
                atleta.Nome = " "
                atleta.Situazione = Enums.TypeSituazione.CLA

                Dim societa As String = sheet.Cells(iRow, iColSocieta).StringValue
                Dim codiceSocieta As Integer = 0
                If Not societaDic.TryGetValue(societa, codiceSocieta) Then
                    codIniziale += 1
                    societaDic(societa) = codIniziale
                    codiceSocieta = codIniziale
                End If
                atleta.CodiceSocieta = codiceSocieta
                atleta.Societa = societa

                Dim categoria As String = sheet.Cells(iRow, iColCategoria).StringValue
                atleta.Categoria = categoria

                ' Missing categories are created and bound by name to the course chosen above.
                Dim cat As DatiCategoria = Gara.GetCategoria(categoria)
                If cat Is Nothing Then
                    cat = New DatiCategoria()
                    cat.Nome = categoria
                    cat.Percorso = percorso.Nome
                    Gara.AddCategoria(cat)

                End If

                'dobbiamo riempire il PuntoTrail di Atleta, i Punti sono già stati aggiunti
                Dim i As Integer = 0
                ' Uses the same columns and letter filter as the header scan, so the athlete's
                ' answers line up index by index with the course points.
                Dim colType As Integer = iColSiAC
                While colType <= iColSiACFine - 1
                    Dim pointType As String = sheet.Cells(iRowPunti, colType).StringValue
                    pointType = pointType.ToUpperInvariant()

                    Select Case pointType
                        Case "A", "B", "C", "D", "E", "F", "Z"
                            Dim punto As String = sheet.Cells(iRow, colType).StringValue

                            Dim puntoTrail As New DatiPuntoTrail()
                            puntoTrail.Risposta = punto
                            atleta.PuntiTrail.Add(puntoTrail)

                        Case Else

                    End Select
                    colType = colType + 1
                End While

                ' Times fill the last puntiTrail entries of the athlete's points, reading from
                ' column 33 onward, whatever the header order. With 5 recognised points of which 2
                ' are timed, indexPrimoTempo is 3, so columns 33 and 34 set points 3 and 4.
                Dim indexPrimoTempo As Integer = atleta.PuntiTrail.Count - puntiTrail
                Dim colTempo As Integer = iColSiACFine
                Dim colFineTempi As Integer = colTempo + puntiTrail
                While colTempo < colFineTempi
                    Try
                        ' The cell value times 10 is rounded by CInt, so 12.34 becomes 123. An
                        ' empty or non-numeric cell throws, and that point keeps its default time.
                        Dim val As Double = CDbl(sheet.Cells(iRow, colTempo).Value * 10)
                        atleta.PuntiTrail(indexPrimoTempo).Tempo = CInt(val)
                    Catch ex As Exception

                    End Try
                    colTempo = colTempo + 1
                    indexPrimoTempo = indexPrimoTempo + 1
                End While

                Gara.AddAtleta(atleta)
                iRow += 1

            End While
            ' The race state is only raised to AtletiInseriti and never lowered from a later
            ' state.
            If Gara.StatoGara < Enums.TypeStatoGara.AtletiInseriti Then
                Gara.StatoGara = Enums.TypeStatoGara.AtletiInseriti
            End If

            cdf.Close()
            cdf = Nothing

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Imports courses from rows of name (column 0), length (column 1), climb (column 2) and point
    ''' codes from column 3 onward. With Sovrascrivi and a mode that imports courses, existing
    ''' courses are cleared first; with CreaNuovo, CreaPercorso reuses a course of the same name. An
    ''' importazione of -1 returns after that optional clearing, before any file is opened.
    ''' </summary>
    Public Sub ImportaPercorsi(ByVal StrPercorsoFile As String, ByVal importazione As Enums.TypeImportaPercorsi, ByVal creazione As Enums.TypeCreazionePercorsi)
        If creazione = Enums.TypeCreazionePercorsi.Sovrascrivi Then
            If Me.ImportaPercorso(importazione) Then
                Gara.Percorsi.Clear()
            End If
        End If
        If importazione = CType(-1, Enums.TypeImportaPercorsi) Then
            Return
        End If
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(StrPercorsoFile)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim workSheet As Worksheet = workBook.Worksheets(0)
            Dim contaImportati As Integer = 0

            For i As Integer = 0 To workSheet.Cells.Rows.Count - 1
                If workSheet.Cells(i, 1).Value Is Nothing Then
                    Continue For
                End If
                Dim nome As String = ""
                If workSheet.Cells(i, 0).Value IsNot Nothing Then
                    nome = workSheet.Cells(i, 0).Value.ToString.Trim
                End If
                If String.IsNullOrEmpty(nome) Then 'a volte ci sono righe senza nome, strano, ma è così
                    Continue For
                End If
                Dim percorso As DatiPercorso = Me.CreaPercorso(nome, creazione, importazione)
                ' The counter restarts at 0, so a reused course has its point sequence rewritten
                ' from the first slot.
                percorso.NumeroPunti = 0
                If workSheet.Cells(i, 1).Value IsNot Nothing Then
                    ' Length and climb are converted with 0 passed as the fallback and are stored
                    ' as strings.
                    percorso.Lunghezza = CStr(Evnovo.Utils.Instance.ConvertTo(workSheet.Cells(i, 1).Value.ToString, 0))
                End If
                If workSheet.Cells(i, 2).Value IsNot Nothing Then
                    percorso.Dislivello = CStr(Evnovo.Utils.Instance.ConvertTo(workSheet.Cells(i, 2).Value.ToString, 0))
                End If
                ' Reads point codes rightward until an empty or non-integer cell. Cells 31, 45, x
                ' after the climb give NumeroPunti 2, with codes 31 and 45.
                Do
                    Dim obj As Object = workSheet.Cells(i, percorso.NumeroPunti + 3).Value
                    If obj Is Nothing Then
                        Exit Do
                    End If
                    Dim codicePunto As Integer = 0
                    If Not Integer.TryParse(obj.ToString.Trim, codicePunto) Then
                        Exit Do
                    End If
                    percorso.SequenzaPunti(percorso.NumeroPunti) = codicePunto
                    percorso.NumeroPunti += 1
                Loop
                ' Stores the course by MyId, which replaces a reused course in place or adds a new
                ' one.
                Gara.Percorsi(percorso.MyId) = percorso
                contaImportati += 1
            Next
            cdf.Close()
            cdf = Nothing
            MessageBox.Show(LM.T("Importati '{0}' percorsi", contaImportati), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Imports a SiDroid export with one row per punch and headers in row 0. Columns 4-8 give
    ''' category and course data, 9-13 athlete and club, 14-16 times, 19 the status, 21-22 the punch
    ''' code and split, and 23 a chip number. The first row for an unknown athlete creates that
    ''' athlete and, when the category is new, a category and a course with the same name. Every row
    ''' with a punch code appends it to the athlete's punches. Afterwards the race state is set to
    ''' Partenza, whatever it was before.
    ''' </summary>
    Public Sub ImportaSiDroid(ByVal file As String)
        Try
            Dim cdf As CompoundDocument = CompoundDocument.Open(file)
            Dim bytes As Byte() = cdf.GetStreamData("Workbook")
            If bytes Is Nothing Then
                Return
            End If
            Dim workBook As Workbook = WorkbookDecoder.Decode(New MemoryStream(bytes))
            If workBook Is Nothing OrElse workBook.Worksheets.Count <= 0 Then
                Return
            End If
            Dim workSheet As Worksheet = workBook.Worksheets(0)

            Dim percorso As DatiPercorso = Nothing
            For row As Integer = 1 To workSheet.Cells.Rows.Count - 1
                If workSheet.Cells(row, 0).Value Is Nothing Then
                    Continue For
                End If
                Dim nomeCat As String = workSheet.Cells(row, 4).StringValue
                ' CInt turns an empty cell into 0 but throws on non-numeric text, which ends the
                ' import at this row and keeps the rows done before it.
                Dim lunghezza As Integer = CInt(workSheet.Cells(row, 6).Value)
                Dim dislivello As Integer = CInt(workSheet.Cells(row, 7).Value)
                Dim difficolta As Integer = CInt(workSheet.Cells(row, 8).Value)

                Dim tessera As String = workSheet.Cells(row, 9).StringValue
                Dim nomeAtleta As String = workSheet.Cells(row, 10).StringValue
                Dim cognome As String = workSheet.Cells(row, 11).StringValue
                Dim codiceSocieta As Integer = CInt(workSheet.Cells(row, 12).Value)
                Dim nomeSocieta As String = CStr(workSheet.Cells(row, 13).Value)

                Dim tStart As TimeSpan = GetTime(workSheet.Cells(row, 14))
                Dim tArrivo As TimeSpan = GetTime(workSheet.Cells(row, 15))
                Dim tTotale As Integer = CInt(workSheet.Cells(row, 16).Value)

                Dim stato As String = workSheet.Cells(row, 19).StringValue
                Dim idPunto As String = workSheet.Cells(row, 21).StringValue
                Dim tSplit As String = workSheet.Cells(row, 22).StringValue
                Dim siAC As String = workSheet.Cells(row, 23).StringValue

                ' Athletes are matched by the text "cognome nome" against GetNome, through the
                ' name lookup.
                Dim atleta As DatiAtleta = Me.GetAtleta(String.Format("{0} {1}", cognome, nomeAtleta))
                If atleta Is Nothing Then
                    atleta = New DatiAtleta()
                    atleta.Cognome = cognome
                    atleta.Nome = nomeAtleta
                    atleta.Tessera = tessera
                    atleta.CodiceSocieta = codiceSocieta
                    atleta.Societa = nomeSocieta
                    atleta.Categoria = nomeCat
                    Me.Gara.AddAtleta(atleta)
                    Dim categoria As DatiCategoria = Gara.GetCategoria(nomeCat)
                    If categoria Is Nothing Then
                        ' percorso keeps its value across rows, so punches on the rows that follow
                        ' keep extending this course until another new athlete is created.
                        percorso = New DatiPercorso
                        percorso.Nome = nomeCat
                        percorso.Lunghezza = CStr(lunghezza)
                        percorso.Dislivello = CStr(dislivello)
                        categoria = New DatiCategoria
                        categoria.Nome = nomeCat
                        categoria.Percorso = nomeCat
                        Gara.AddCategoria(categoria)
                        Gara.AddPercorso(percorso)
                    Else
                        ' A new athlete in an existing category clears percorso, so that
                        ' category's course is not extended. Rows of an athlete already found
                        ' leave percorso unchanged.
                        percorso = Nothing
                    End If
                End If
                ' Zero times are treated as missing and do not overwrite existing values.
                If tStart.TotalSeconds > 0 Then
                    atleta.TempoPartenza = tStart
                End If
                If tArrivo.TotalSeconds > 0 Then
                    atleta.TempoArrivo = tArrivo
                    ' The total is recalculated whenever an arrival time is present.
                    atleta.CalcolaTempoTotale(Me.Gara, True)
                End If
                ' Any other status text leaves the situation as it was.
                Select Case stato
                    Case "OK"
                        atleta.Situazione = Enums.TypeSituazione.CLA
                    Case "MissingPunch"
                        atleta.Situazione = Enums.TypeSituazione.MAN
                    Case "DidNotFinish"
                        atleta.Situazione = Enums.TypeSituazione.RIT
                End Select
                If Not String.IsNullOrEmpty(idPunto) Then
                    'ecco l'accrocchio
                    If atleta.Situazione = Enums.TypeSituazione.CLA Then
                        ' Only punches of classified athletes build the course sequence, so the
                        ' course ends up as the punch order of those athletes.
                        If percorso IsNot Nothing Then
                            percorso.SequenzaPunti(percorso.NumeroPunti) = CInt(idPunto)
                            percorso.NumeroPunti += 1
                        End If
                    End If
                    ' Each punch goes into the athlete's next free slot, and the split from column
                    ' 22 is read as whole seconds.
                    atleta.CodicePunto(atleta.NumeroPunti) = CInt(idPunto)
                    If Not String.IsNullOrEmpty(tSplit) Then
                        atleta.TempoSplit(atleta.NumeroPunti) = New TimeSpan(0, 0, CInt(tSplit))
                    End If
                    atleta.NumeroPunti += 1
                End If
                If Not String.IsNullOrEmpty(siAC) Then
                    atleta.CalleRo = CInt(siAC)
                End If
            Next
            cdf.Close()
            cdf = Nothing
            Gara.StatoGara = Enums.TypeStatoGara.Partenza
            MessageBox.Show(LM.T("Gara importata"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Text containing ':' or '.' is parsed by StringToTs. Anything else, or a failed parse, is
    ''' read as a date/time cell, and only its hour, minute and second are kept, dropping the date.
    ''' A numeric cell whose text has a decimal point therefore takes the string route. A missing
    ''' cell, a Nothing value or two failed attempts give zero.
    ''' </summary>
    Private Function GetTime(ByVal cell As Cell) As TimeSpan
        If cell Is Nothing OrElse cell.Value Is Nothing Then
            Return New TimeSpan(0, 0, 0)
        End If
        Try
            Dim s As String = cell.Value.ToString
            If s.Contains(":") OrElse s.Contains(".") Then
                Return Engine.Utils.Instance.StringToTs(cell.Value.ToString)
            End If
        Catch

        End Try
        Try
            Dim dt As DateTime = cell.DateTimeValue
            Return New TimeSpan(dt.Hour, dt.Minute, dt.Second)
        Catch ex As Exception
        End Try
        Return New TimeSpan(0, 0, 0)
    End Function

    ''' <summary>
    ''' Returns -1 for a missing cell or on error. Otherwise it returns the result of ConvertTo on
    ''' the cell's text with -1 as the fallback, so callers treat negative values as no id.
    ''' </summary>
    Private Function GetId(ByVal cell As Cell) As Integer
        If cell Is Nothing OrElse cell.Value Is Nothing Then
            Return -1
        End If
        Try
            Dim s As String = String.Format("{0}", cell.Value)
            Return Evnovo.Utils.Instance.ConvertTo(s, -1)
        Catch ex As Exception
        End Try
        Return -1
    End Function

    ''' <summary>
    ''' Returns the first athlete whose trimmed GetNome equals nome case-insensitively. A Nothing
    ''' name counts as "", so an empty nome matches such athletes. The search is linear over all
    ''' athletes, and Nothing is returned when none match.
    ''' </summary>
    Private Function GetAtleta(ByVal nome As String) As DatiAtleta
        For Each atleta As DatiAtleta In Gara.Atleti.Values
            Dim nomeAtleta As String = atleta.GetNome
            If nomeAtleta Is Nothing Then
                nomeAtleta = ""
            Else
                nomeAtleta = nomeAtleta.Trim
            End If
            If String.Compare(nome, nomeAtleta, True) = 0 Then
                Return atleta
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Resolves a key cell's text by the chosen association. Id converts the text to an integer
    ''' with 0 as the fallback and looks it up as an Atleti key. Pettorale compares the bib's
    ''' ToString text exactly, so "007" never matches 7. Tessera and WRE compare text with =, and
    ''' NomeCompleto reuses the name lookup. Each scan returns the first match, and any other
    ''' association returns Nothing.
    ''' </summary>
    Private Function GetAtleta(ByVal associa As AssociaExcel, ByVal value As String) As DatiAtleta
        Select Case associa
            Case AssociaExcel.Id
                Dim id As Integer = Evnovo.Utils.Instance.ConvertTo(value, 0)
                If Gara.Atleti.ContainsKey(id) Then
                    Return Gara.Atleti(id)
                End If

            Case AssociaExcel.Pettorale
                For Each atleta As DatiAtleta In Gara.Atleti.Values
                    If atleta.Pettorale.ToString = value Then
                        Return atleta
                    End If
                Next

            Case AssociaExcel.NomeCompleto
                Return Me.GetAtleta(value)

            Case AssociaExcel.Tessera
                For Each atleta As DatiAtleta In Gara.Atleti.Values
                    If atleta.Tessera = value Then
                        Return atleta
                    End If
                Next

            Case AssociaExcel.WRE
                For Each atleta As DatiAtleta In Gara.Atleti.Values
                    If atleta.WRE = value Then
                        Return atleta
                    End If
                Next
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes one mapped cell into the athlete field selected by dato, a Campo value. The field
    ''' that serves as the row key is never overwritten by its own column. Conversions wrapped in
    ''' Try keep the old value when the cell is unreadable. Campo values with empty branches, or not
    ''' listed at all, are ignored.
    ''' </summary>
    Friend Sub ImportaDato(ByVal at As DatiAtleta, ByVal cell As Cell, ByVal dato As Integer, ByVal associa As AssociaExcel)
        Select Case dato
            Case Campo.Pettorale 'pettorale
                If associa <> AssociaExcel.Pettorale Then
                    ' Not wrapped in Try: a non-numeric cell throws out to ImportaPersonalizzato,
                    ' which stops the import.
                    at.Pettorale = CInt(cell.Value)
                End If
            Case Campo.Cognome
                If associa <> AssociaExcel.NomeCompleto Then
                    at.Cognome = cell.StringValue
                    at.VerificaVacante()
                End If
            Case Campo.Nome
                If associa <> AssociaExcel.NomeCompleto Then
                    at.Nome = cell.StringValue
                End If
            Case Campo.Id
            Case Campo.DataNAscita
                Try
                    ' Tries the native date cell first, then parses the text; if both fail, the
                    ' date is kept.
                    at.Data = cell.DateTimeValue
                Catch ex As Exception
                    Try
                        at.Data = DateTime.Parse(cell.StringValue)
                    Catch
                    End Try
                End Try

            Case Campo.AnnoNascita
                Try
                    ' Only the year is known, so the date is set to 1 January of that year.
                    at.Data = New DateTime(CInt(cell.Value), 1, 1)
                Catch ex As Exception
                End Try
            Case Campo.Tessera
                If associa <> AssociaExcel.Tessera Then
                    at.Tessera = cell.StringValue
                End If
            Case Campo.CalleRo
                Try
                    at.CalleRo = CInt(cell.Value)
                Catch ex As Exception
                End Try
            Case Campo.Nazione
                at.Nazione = cell.StringValue
            Case Campo.CodiceSocieta
                Try
                    at.CodiceSocieta = CInt(cell.Value)
                Catch ex As Exception
                End Try
            Case Campo.NazioneSocieta
                at.NazioneSocieta = cell.StringValue
            Case Campo.Societa
                at.Societa = cell.StringValue
            Case Campo.Categoria
                at.Categoria = cell.StringValue
            Case Campo.Percorso
                at.Percorso = cell.StringValue
            Case Campo.Situazione
                ' Situazione is imported only when the race is not the main one.
                If Gara.IsMain Then
                Else
                    at.Situazione = Helpers.Instance.ImportSituazione(cell.StringValue)
                End If
            Case Campo.TempoPartenza
                at.TempoPartenza = Me.GetTime(cell)
            Case Campo.TempoArrivo
                at.TempoArrivo = Me.GetTime(cell)
            Case Campo.TempoTotale
                at.TempoTotale = Me.GetTime(cell)
            Case Campo.PosizioneAssoluta
                If Gara.IsMain Then
                Else
                End If
            Case Campo.PosizioneCategoria
                If Gara.IsMain Then
                Else
                End If
            Case Campo.SocietativaFinale
            Case Campo.Classifica
            Case Campo.DistacoSuPrimo
            Case Campo.DistacoSuPrecedente
            Case Campo.OreMinutiSecondi
            Case Campo.CodiceGriglia
            Case Campo.WRE
                If associa <> AssociaExcel.WRE Then
                    at.WRE = cell.StringValue
                End If
            Case Campo.Sesso
                Select Case cell.StringValue
                    ' Only the texts M and F are recognised; any other text gives U.
                    Case "M"
                        at.Sesso = Enums.TypeSesso.M
                    Case "F"
                        at.Sesso = Enums.TypeSesso.F
                    Case Else
                        at.Sesso = Enums.TypeSesso.U
                End Select
            Case Campo.Passo
                ' True only for the exact text "Ago"; anything else, an empty cell included, sets
                ' false.
                at.Agonista = cell.StringValue = "Ago"
            Case Campo.TempoCheck
                at.TempoCheck = Me.GetTime(cell)
            Case Campo.TempoClear
                at.TempoClear = Me.GetTime(cell)
            Case Campo.ModGriglia
                Select Case cell.StringValue
                    Case "P"
                        at.ModGriglia = Enums.TypeGriglia.Presto
                    Case "T"
                        at.ModGriglia = Enums.TypeGriglia.Tardi
                    Case Else
                        at.ModGriglia = Enums.TypeGriglia.No
                End Select
            Case Campo.Quota
                Try
                    at.Quota = CDbl(cell.Value)
                    ' Flags the quota as manual in the same step; both assignments are skipped
                    ' when the conversion fails.
                    at.QuotaManuale = True
                Catch
                End Try
            Case Campo.Punti
            Case Campo.Pagato
                ' Only an exact "X" marks payment; any other value clears it.
                If cell.StringValue = "X" Then
                    at.Pagato = True
                Else
                    at.Pagato = False
                End If
            Case Campo.Nol0
                Try
                    at.Noleggio0 = CBool(cell.Value)
                Catch
                End Try
            Case Campo.Nol1
                Try
                    at.Noleggio1 = CBool(cell.Value)
                Catch
                End Try
            Case Campo.Nol2
                Try
                    at.Noleggio2 = CBool(cell.Value)
                Catch
                End Try
            Case Campo.Nol3
                Try
                    at.Noleggio3 = CBool(cell.Value)
                Catch
                End Try

            Case Campo.Nol4
            Case Campo.IdCardNumber
                ' CStr of a Nothing value gives an empty string, so an empty cell clears the card
                ' number.
                at.RFID = CStr(cell.Value)

            Case Campo.ProvenienzaSocieta
            Case Campo.AtletaNelGruppo
            Case Campo.VoceTrackerIntermedio
            Case Campo.VoceTrackerFinale
            Case Campo.TempoTrackerIntermedio
            Case Campo.Mail
                at.Mail = cell.StringValue
            Case Campo.Telefono
                at.Telefono = cell.StringValue
            Case Campo.Ritardo
            Case Campo.TempoQualificazione
                at.TempoQualificazione = Me.GetTime(cell)

            Case Campo.GruppoGriglia
                Try
                    at.GruppoGriglia = CInt(cell.Value)
                Catch
                End Try

            Case Campo.GPS
                at.GPS = cell.StringValue
            Case Campo.CalleRo2
                Try
                    at.CalleRo2 = CInt(cell.Value)
                Catch
                End Try

            Case Campo.OrdineInGriglia
                Try
                    at.OrdineInGriglia = CInt(cell.Value)
                Catch
                End Try

            Case Campo.SireaRadioSX, Campo.SireaRadioDX, Campo.SireaRadioSS

            Case Campo.VarianteTrail
                at.VarianteTrail = cell.StringValue

            Case Campo.TempoControllo
        End Select
    End Sub

    ''' <summary>
    ''' Tells whether a column title may be offered for mapping. The title is turned into a Campo by
    ''' ExpXls.GetidColonna, and the answer follows ImportaDato: it returns False for the field used
    ''' as the key and for result fields such as positions, gaps and points. Titles that resolve to
    ''' a value not listed here return False.
    ''' </summary>
    Public Function Importabile(ByVal nome As String, ByVal associa As AssociaExcel) As Boolean
        Select Case ExpXls.Instance.GetidColonna(nome)
            Case Campo.Pettorale
                If associa = AssociaExcel.Pettorale Then
                    Return False
                End If
                Return True
            Case Campo.Cognome
                If associa = AssociaExcel.NomeCompleto Then
                    Return False
                End If
                Return True
            Case Campo.Nome
                If associa = AssociaExcel.NomeCompleto Then
                    Return False
                End If
                Return True
            Case Campo.Id
                Return False
            Case Campo.DataNAscita
                Return True
            Case Campo.AnnoNascita
                Return True
            Case Campo.Tessera
                If associa = AssociaExcel.Tessera Then
                    Return False
                End If
                Return True
            Case Campo.CalleRo
                Return True
            Case Campo.Nazione
                Return True
            Case Campo.CodiceSocieta
                Return True
            Case Campo.NazioneSocieta
                Return True
            Case Campo.Societa
                Return True
            Case Campo.Categoria
                Return True
            Case Campo.Percorso
                Return True
            Case Campo.Situazione
                Return True
            Case Campo.TempoPartenza
                Return True
            Case Campo.TempoArrivo
                Return True
            Case Campo.TempoTotale
                Return True
            Case Campo.PosizioneAssoluta
                Return False
            Case Campo.PosizioneCategoria
                Return False
            Case Campo.SocietativaFinale
                Return False
            Case Campo.Classifica
                Return False
            Case Campo.DistacoSuPrimo
                Return False
            Case Campo.DistacoSuPrecedente
                Return False
            Case Campo.OreMinutiSecondi
                Return False
            Case Campo.CodiceGriglia
                Return False
            Case Campo.WRE
                If associa = AssociaExcel.WRE Then
                    Return False
                End If
                Return True
            Case Campo.Sesso
                Return True
            Case Campo.Passo
                Return True
            Case Campo.TempoCheck
                Return True
            Case Campo.TempoClear
                Return True
            Case Campo.ModGriglia
                Return True
            Case Campo.Quota
                Return True
            Case Campo.Punti
                Return False
            Case Campo.Pagato
                Return True
            Case Campo.Nol0
                Return True
            Case Campo.Nol1
                Return True
            Case Campo.Nol2
                Return True
            Case Campo.Nol3
                Return True

            Case Campo.Nol4
                Return False
            Case Campo.IdCardNumber
                Return True
            Case Campo.ProvenienzaSocieta
                Return False
            Case Campo.AtletaNelGruppo
                Return False
            Case Campo.VoceTrackerIntermedio
                Return False
            Case Campo.VoceTrackerFinale
                Return False
            Case Campo.TempoTrackerIntermedio
                Return False
            Case Campo.Mail
                Return True
            Case Campo.Telefono
                Return True
            Case Campo.Ritardo
                Return False
            Case Campo.TempoQualificazione
                Return True
            Case Campo.TempoControllo
                Return False
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' True for the two modes that import courses, Tutto and SoloPercorsi.
    ''' </summary>
    Private Function ImportaPercorso(ByVal importazione As Enums.TypeImportaPercorsi) As Boolean
        Return importazione = Enums.TypeImportaPercorsi.Tutto Or importazione = Enums.TypeImportaPercorsi.SoloPercorsi
    End Function

    ''' <summary>
    ''' Returns the existing course with that name only in CreaNuovo mode with a course import mode.
    ''' Otherwise it returns a new course with just the name set, which ImportaPercorsi then stores
    ''' under its own MyId.
    ''' </summary>
    Private Function CreaPercorso(ByVal nome As String, ByVal creazione As Enums.TypeCreazionePercorsi, ByVal importazione As Enums.TypeImportaPercorsi) As DatiPercorso
        If creazione = Enums.TypeCreazionePercorsi.CreaNuovo Then
            If Me.ImportaPercorso(importazione) Then
                Dim ret As DatiPercorso = Gara.GetPercorso(nome)
                If ret IsNot Nothing Then
                    Return ret
                End If
            End If
        End If
        Dim percorso As New DatiPercorso()
        percorso.Nome = nome
        Return percorso
    End Function

End Class
