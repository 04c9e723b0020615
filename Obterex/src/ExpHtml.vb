' Writes HTML reports for the current race: rankings and start grids, either for one category or
' for all of them, plus a full start grid across categories. Each public method first calls
' NuovoFileHtml, which opens a new output file, writes the doctype, head, banner and headers, and
' returns a legacy file number. The method then writes category headings and calls the private
' table writers, passing them that same number. Last, it writes the closing body and html tags and
' closes the file. All race data is read through the Gara property, and the file number is the
' only state shared between the calls.
Imports SourceGrid
Imports Microsoft.VisualBasic.Compatibility
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati

Public Class ExpHtml

    ''' <summary>
    ''' This is the single shared instance, since the constructor is private; callers reach every
    ''' export through it.
    ''' </summary>
    Public Shared Instance As New ExpHtml

    ''' <summary>
    ''' Reads the race from the engine on each access, so each export uses whatever race is current
    ''' when the line runs.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Esporta la classifica di UNA specifica categoria
    ''' </summary>
    Public Sub ExpHtmlClassifica(ByVal StrPercorsoFileHTML As String, ByVal categoria As DatiCategoria)
        Dim fileNum As Integer

        ' Set before any file work so the busy cursor shows while the HTML is written.
        Cursor.Current = Cursors.WaitCursor

        ' The returned number must be passed to every following PrintLine and to FileClose; all
        ' output goes to this one file.
        fileNum = NuovoFileHtml(StrPercorsoFileHTML, LM.T("CLASSIFICA"))
        PrintLine(fileNum, "<center><b><font size=+1><p>Categoria: " & categoria.Nome & "</font></b></center>")

        ' The race type picks the table layout. Normale, SequenzaLibera and Staffetta get the
        ' four-column time table, and Score gets the five-column table with points. Any other type
        ' leaves only the heading for the category.
        Select Case Gara.TipoGara
            Case TypeGara.Normale, TypeGara.SequenzaLibera, TypeGara.Staffetta
                ' Because the arguments are (DatiCategoria, file number), this binds to the
                ' private table-writing overload, not back to this public method.
                ExpHtmlClassifiche(categoria, fileNum)
            Case TypeGara.Score
                ExpHTMLClassificheScore(categoria, fileNum)
        End Select

        ' Closes the body and html elements opened by NuovoFileHtml; every public export ends this
        ' way.
        PrintLine(fileNum, "</body>")
        PrintLine(fileNum, "</html>")

        ' Releases the number obtained from FreeFile.
        FileClose(fileNum)
    End Sub


    ''' <summary>
    ''' Esporta le classifiche di TUTTE le categorie
    ''' </summary>
    Public Sub ExpHtmlClassifiche(ByVal StrPercorsoFileHTML As String)
        Dim fileNum As Integer
        Dim categoria As DatiCategoria

        Cursor.Current = Cursors.WaitCursor

        fileNum = NuovoFileHtml(StrPercorsoFileHTML, LM.T("CLASSIFICA"))

        ' Writes one heading and one table per category, in the order Categorie.Values yields
        ' them. With no categories, the file holds only the header block and the closing tags.
        For Each categoria In Gara.Categorie.Values
            PrintLine(fileNum, "<center><b><font size=+1><p>" & LM.T("Categoria:") & " " & categoria.Nome & "</font></b></center>")

            Select Case Gara.TipoGara
                Case TypeGara.Normale, TypeGara.SequenzaLibera, TypeGara.Staffetta
                    ExpHtmlClassifiche(categoria, fileNum)
                Case TypeGara.Score
                    ExpHTMLClassificheScore(categoria, fileNum)
            End Select
        Next

        PrintLine(fileNum, "</body>")
        PrintLine(fileNum, "</html>")

        FileClose(fileNum)
    End Sub

    ''' <summary>
    ''' Esporta la griglia di partenza di TUTTE le categorie
    ''' </summary>
    Public Sub ExpHtmlGrigliaCategorie(ByVal strPercorsoFileHTML As String)
        Dim fileNum As Integer
        Dim tmpCategory As DatiCategoria

        Cursor.Current = Cursors.WaitCursor

        fileNum = NuovoFileHtml(strPercorsoFileHTML, LM.T("GRIGLIA DI PARTENZA"))

        'griglia di partenza delle singole categorie

        For Each tmpCategory In Gara.Categorie.Values
            PrintLine(fileNum, "<center><b><font size=+1><p>" & LM.T("Categoria:") & " " & tmpCategory.Nome & "</font></b></center>")
            ' Binds to the private overload that takes (DatiCategoria, file number) and writes the
            ' table into the already open file.
            ExpHTMLGrigliaCategoria(tmpCategory, fileNum)
        Next

        PrintLine(fileNum, "</body>")
        PrintLine(fileNum, "</html>")

        FileClose(fileNum)
    End Sub

    ''' <summary>
    ''' Esporta la griglia di partenza di una SPECIFICA categoria
    ''' </summary>
    Public Sub ExpHTMLGrigliaCategoria(ByVal percorsofile As String, ByVal categoria As DatiCategoria)
        Dim fileNum As Integer

        Cursor.Current = Cursors.WaitCursor

        fileNum = NuovoFileHtml(percorsofile, LM.T("GRIGLIA DI PARTENZA"))

        PrintLine(fileNum, "<center><b><font size=+1><p>" & LM.T("Categoria:") & " " & categoria.Nome & "</font></b></center>")
        ' The same private grid writer as the all-categories export, so single and full grids
        ' share one table layout.
        ExpHTMLGrigliaCategoria(categoria, fileNum)

        PrintLine(fileNum, "</body>")
        PrintLine(fileNum, "</html>")

        FileClose(fileNum)
    End Sub

    ''' <summary>
    ''' Esporta la griglia di partenza completa, di tutti gli atleti, ordinata in base all'orario di partenza
    ''' </summary>
    Public Sub ExpHtmlGrigliaTempi(ByVal percorsofile As String)
        Dim fileNum As Integer

        Cursor.Current = Cursors.WaitCursor

        fileNum = NuovoFileHtml(percorsofile, LM.T("GRIGLIA DI PARTENZA COMPLETA"))

        PrintLine(fileNum, " ")
        PrintLine(fileNum, "<br>")

        ' Five-column header: start time, bib, name, club and category. The widths add up to 100%.
        PrintLine(fileNum, "<center><table BORDER COLS=5 WIDTH=""100%"" >")
        PrintLine(fileNum, "<tr>")
        PrintLine(fileNum, "<td WIDTH=""10%"" >")
        PrintLine(fileNum, String.Format("<center>{0}</center>", LM.T("PAR.")))
        PrintLine(fileNum, "</td>")
        PrintLine(fileNum, "")
        PrintLine(fileNum, "<td  WIDTH=""5%"" >")
        PrintLine(fileNum, String.Format("<center>{0}</center>", LM.T("PET.")))
        PrintLine(fileNum, "</td>")
        PrintLine(fileNum, "")
        PrintLine(fileNum, "<td  WIDTH=""40%"" >")
        PrintLine(fileNum, String.Format("<center>{0}</center>", LM.T("NOME")))
        PrintLine(fileNum, "</td>")
        PrintLine(fileNum, "")
        PrintLine(fileNum, "<td  WIDTH=""35%"" >")
        PrintLine(fileNum, String.Format("<center>{0}</center>", LM.T("SOCIETA'")))
        PrintLine(fileNum, "</td>")
        PrintLine(fileNum, "")
        PrintLine(fileNum, "<td  WIDTH=""10%"" >")
        PrintLine(fileNum, String.Format("<center>{0}</center>", LM.T("CAT.")))
        PrintLine(fileNum, "</td>")

        PrintLine(fileNum, "</tr>")

        ' The parameterless overload spans all athletes of the race, not one category. Rows are
        ' written in the order it returns.
        For Each atleta In Gara.OrdinaTempiGriglia()
            PrintLine(fileNum, "<tr>")
            'PAR
            PrintLine(fileNum, "<td>")
            ' Start time is converted to text by the engine's TsToString, the same formatter used
            ' for result times.
            PrintLine(fileNum, "<center>" & Engine.Utils.Instance.TsToString(atleta.TempoPartenza) & "</center>")
            PrintLine(fileNum, "</td>")
            PrintLine(fileNum, "")
            'PET
            PrintLine(fileNum, "<td>")
            PrintLine(fileNum, String.Format("<center>{0}</center>", atleta.Pettorale))
            PrintLine(fileNum, "</td>")
            PrintLine(fileNum, "")
            'NOME
            PrintLine(fileNum, "<td>")
            PrintLine(fileNum, "<center>" & atleta.GetNome & "</center>")
            PrintLine(fileNum, "</td>")
            PrintLine(fileNum, "")
            'SOCIETA'
            PrintLine(fileNum, "<td>")
            PrintLine(fileNum, "<center>" & atleta.Societa & "</center>")
            PrintLine(fileNum, "</td>")
            PrintLine(fileNum, "")
            'CATEGORIA
            PrintLine(fileNum, "<td>")
            ' Category is printed from the athlete's own field, so the mixed list still shows each
            ' athlete's category.
            PrintLine(fileNum, "<center>" & atleta.Categoria & "</center>")
            PrintLine(fileNum, "</td>")
            PrintLine(fileNum, "</tr>")
        Next

        PrintLine(fileNum, "</table></center>")

        PrintLine(fileNum, "</body>")
        PrintLine(fileNum, "</html>")

        FileClose(fileNum)
    End Sub

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Esegue l'esportazione HTML creando un nuovo file
    ''' </summary>
    ''' <returns>Restituisce il FileHandle del file generato</returns>
    Private Function NuovoFileHtml(ByVal strPercorsoFileHTML As String, ByVal intestazione As String) As Integer
        Dim FileNum As Integer

        ' FreeFile gives the next unused file number, so this handle does not clash with other
        ' files open through the same API.
        FileNum = FreeFile()

        ' Output mode creates the file, or truncates it if it exists, so each export replaces the
        ' previous report at that path.
        FileOpen(FileNum, strPercorsoFileHTML, OpenMode.Output)

        PrintLine(FileNum, "<!doctype html public ""-//w3c//dtd html 4.0 transitional//en"" >")

        PrintLine(FileNum, "<html>")
        PrintLine(FileNum, "<head>")
        PrintLine(FileNum, "   <meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1"">")
        ' The application version is written into the generator meta tag and also into the visible
        ' header line below.
        PrintLine(FileNum, "<meta name=""GENERATOR"" content=""OBTEREX " & StrVersione & """>")
        ' The time is captured once so the title and the update line show exactly the same
        ' timestamp. "G" is the general date plus long time pattern of the current culture.
        Dim adesso As Date = Date.Now
        ' The VB6 pattern "dd mmmm yyyy" gives a two-digit day, the full month name and a
        ' four-digit year.
        PrintLine(FileNum, "<title>" & Gara.DescrizioneGara & " - " & VB6.Format(Gara.DataGara, "dd mmmm yyyy") & " - Agg:" & adesso.ToString("G") & "</title>")
        PrintLine(FileNum, "</head>")
        PrintLine(FileNum, "<body>")
        PrintLine(FileNum, "")

        'INSERIRE IL LINK AL BUNNER
        Try
            ' Copies the race banner next to the HTML as img.jpg so the relative src below
            ' resolves. Any error is swallowed, so a missing or unreadable banner path does not
            ' stop the export, and the img tag is written anyway.
            FileCopy(Gara.PercorsoBunner, IO.Path.Combine(IO.Path.GetDirectoryName(strPercorsoFileHTML), "img.jpg"))
        Catch
        End Try

        ' The banner is shown at a fixed 468x60 size and links to the race's LinkBunner.
        PrintLine(FileNum, "<center><a href=""" & Gara.LinkBunner & """><img SRC=""img.jpg""height=60 width=468></a>")


        ' The caller's heading text appears here, with the version, closing the centered block
        ' opened for the banner.
        PrintLine(FileNum, String.Format("<p><font size=+1>{0} - OBTEREX {1}</font></center>", intestazione, StrVersione))
        PrintLine(FileNum, "<center><font size=+1>" & Gara.DescrizioneGara & "  Data: " & VB6.Format(Gara.DataGara, "dd mmmm yyyy") & "</font></center>")

        PrintLine(FileNum, "<center>" & LM.T("Aggiornamento:") & " " & adesso.ToString("G") & "</center> ")

        ' The file is still open; the caller writes the body content and must close it.
        Return FileNum
    End Function



    ''' <summary>
    ''' Writes the ranking table for time-based races. intFile is the number returned by
    ''' NuovoFileHtml, and the table is opened and closed inside this method.
    ''' </summary>
    Private Sub ExpHtmlClassifiche(ByRef categoria As DatiCategoria, ByRef intFile As Short)
        PrintLine(intFile, "<center><table BORDER COLS=4 WIDTH=""100%"" >")
        PrintLine(intFile, "<tr>")
        PrintLine(intFile, "<td WIDTH=""5%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("POS.")))
        PrintLine(intFile, "</td>")
        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""40%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("NOME")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""40%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("SOCIETA'")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""15%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("TEMPO")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "</tr>")

        ' Rows follow the order GetPosizioni returns for this category.
        For Each atleta In Gara.GetPosizioni(categoria, False)

            PrintLine(intFile, "<tr>")

            'Posizione
            PrintLine(intFile, "<td>")
            ' Only athletes whose Situazione is CLA show a position. Any other state shows "-"
            ' here, and its description appears in the time column.
            PrintLine(intFile, String.Format("<center>{0}</center>", IIf(atleta.Situazione = TypeSituazione.CLA, atleta.Posizione, "-")))
            PrintLine(intFile, "</td>")

            'Nome
            PrintLine(intFile, "<td>")
            ' Name and club are trimmed here; the other tables print them as they are.
            PrintLine(intFile, "<center>" & Trim(atleta.GetNome) & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'Società
            PrintLine(intFile, "<td>")
            PrintLine(intFile, "<center>" & Trim(atleta.Societa) & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'Tempo
            PrintLine(intFile, "<td>")
            ' CLA rows show the total time. Others show the state text from GetDescrizioneStato
            ' instead of a time.
            If atleta.Situazione = TypeSituazione.CLA Then
                PrintLine(intFile, "<center>" & Engine.Utils.Instance.TsToString(atleta.TempoTotale) & "</center>")
            Else
                PrintLine(intFile, "<center>" & Helpers.Instance.GetDescrizioneStato(atleta.Situazione) & "</center>")
            End If
            PrintLine(intFile, "</td>")

            PrintLine(intFile, "</tr>")
        Next


        PrintLine(intFile, "</table></center>")
    End Sub

    ''' <summary>
    ''' Score variant of the ranking. It adds a points column, and unlike the time table it prints
    ''' Posizione for every athlete, whatever their Situazione.
    ''' </summary>
    Private Sub ExpHTMLClassificheScore(ByVal categoria As DatiCategoria, ByRef intFile As Short)
        PrintLine(intFile, "<center><table BORDER COLS=5 WIDTH=""100%"" >")
        PrintLine(intFile, "<tr>")
        PrintLine(intFile, "<td WIDTH=""4%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("POS.")))
        PrintLine(intFile, "</td>")
        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""38%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("NOME")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""38%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("SOCIETA'")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""10%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("PUNTI")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""10%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("TEMPO")))
        PrintLine(intFile, "</td>")

        PrintLine(intFile, "</tr>")

        For Each atleta In Gara.GetPosizioni(categoria, False)

            PrintLine(intFile, "<tr>")
            'Posizione
            PrintLine(intFile, "<td>")
            PrintLine(intFile, String.Format("<center>{0}</center>", atleta.Posizione))
            PrintLine(intFile, "</td>")

            'Nome
            PrintLine(intFile, "<td>")
            PrintLine(intFile, "<center>" & atleta.GetNome & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'Società
            PrintLine(intFile, "<td>")
            PrintLine(intFile, "<center>" & atleta.Societa & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'Punti
            PrintLine(intFile, "<td>")
            ' PuntiTotali is printed for every row, including athletes not in CLA state.
            PrintLine(intFile, String.Format("<center>{0}</center>", atleta.PuntiTotali))
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'Tempo
            PrintLine(intFile, "<td>")
            If atleta.Situazione = TypeSituazione.CLA Then
                PrintLine(intFile, "<center>" & Engine.Utils.Instance.TsToString(atleta.TempoTotale) & "</center>")
            Else
                PrintLine(intFile, "<center>" & Helpers.Instance.GetDescrizioneStato(atleta.Situazione) & "</center>")
            End If
            PrintLine(intFile, "</td>")

            PrintLine(intFile, "</tr>")
        Next

        PrintLine(intFile, "</table></center>")
    End Sub

    ''' <summary>
    ''' Writes one category's start grid, ordered by the category overload of OrdinaTempiGriglia.
    ''' The columns are bib, name, club and start time.
    ''' </summary>
    Private Sub ExpHTMLGrigliaCategoria(ByVal categoria As DatiCategoria, ByRef intFile As Short)
        PrintLine(intFile, "<center><table BORDER COLS=4 WIDTH=""100%"" >")
        PrintLine(intFile, "<tr>")
        PrintLine(intFile, "<td WIDTH=""10%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("PET.")))
        PrintLine(intFile, "</td>")
        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""40%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("NOME")))
        PrintLine(intFile, "</td>")
        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""40%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("SOCIETA'")))
        PrintLine(intFile, "</td>")
        PrintLine(intFile, "")
        PrintLine(intFile, "<td  WIDTH=""10%"" >")
        PrintLine(intFile, String.Format("<center>{0}</center>", LM.T("PART.")))
        PrintLine(intFile, "</td>")
        PrintLine(intFile, "</tr>")

        For Each atleta In Gara.OrdinaTempiGriglia(categoria)
            PrintLine(intFile, "<tr>")

            'NUMERO
            PrintLine(intFile, "<td>")
            ' The bib is formatted to text through String.Format before concatenation.
            PrintLine(intFile, "<center>" & String.Format("{0}", atleta.Pettorale) & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'NOME COGNOME
            PrintLine(intFile, "<td>")
            PrintLine(intFile, "<center>" & atleta.GetNome & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'SOCIETA
            PrintLine(intFile, "<td>")
            PrintLine(intFile, "<center>" & atleta.Societa & "</center>")
            PrintLine(intFile, "</td>")
            PrintLine(intFile, "")

            'TEMPO
            PrintLine(intFile, "<td>")
            ' Uses the same start-time formatting as the full grid, so both reports show times
            ' alike.
            PrintLine(intFile, "<center>" & Engine.Utils.Instance.TsToString(atleta.TempoPartenza) & "</center>")
            PrintLine(intFile, "</td>")

            PrintLine(intFile, "</tr>")
        Next

        PrintLine(intFile, "</table></center>")

    End Sub



End Class
