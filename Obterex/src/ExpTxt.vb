' Writes race reports as plain-text files: the full start grid, start grids and results per
' category, a club ranking, a club ranking per category built from groups of up to three athletes,
' a semicolon-separated federation file, and relay counts per category. Each export reads the race
' through the Gara property and lays out fixed-width columns with WhiteSpace, PrintSpace and
' StampaLinea. The full grid writes through the legacy FreeFile/FileOpen/Print channel calls. The
' other exports use a StreamWriter inside Using, which closes the file when the block exits. The
' Boolean exports set the wait cursor first and restore the default cursor before returning.
Imports System.IO
Imports Obterex.Engine
Imports Evnovo.Windows
Imports Obterex.Engine.Utils
Imports Microsoft.VisualBasic.Compatibility

Public Class ExpTxt
    ''' <summary>
    ''' Created when the type initialises; because the constructor is private, this is the only
    ''' instance callers can reach.
    ''' </summary>
    Public Shared Instance As New ExpTxt

    ''' <summary>
    ''' Reads MyEngine.Instance.Gara on every access rather than caching it, so each export works on
    ''' whatever race the engine holds at that moment.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Lists every athlete in the order of Gara.OrdinaTempiGriglia and opens a new header line
    ''' whenever the start time changes from the previous athlete's.
    ''' </summary>
    Public Sub ExpTxtGrigliaTempi(ByVal StrPercorsoFileTXT As String)
        ' FreeFile returns an unused channel number, and every Print and PrintLine below writes to
        ' that channel until FileClose releases it.
        Dim IntApriFile As Integer = FreeFile()
        Cursor.Current = Cursors.WaitCursor
        FileOpen(IntApriFile, StrPercorsoFileTXT, OpenMode.Output)
        PrintLine(IntApriFile, LM.T("GRIGLIA DI PARTENZA COMPLETA") & " - OBTEREX " & StrVersione)
        ' Print adds no line end, so the date written next stays on the same line as the race
        ' description.
        Print(IntApriFile, Gara.DescrizioneGara)
        PrintLine(IntApriFile, String.Format("    {0}: {1}", LM.T("Data"), VB6.Format(Gara.DataGara, "dd mmmm yyyy")))
        Dim dataCreazione As Date = Date.Now
        PrintLine(IntApriFile, LM.T("Data creazione:") & " " & dataCreazione.ToString("G"))

        Dim i As Integer
        ' 33 pairs of underscores plus the single one on the next line give a 67-character rule.
        For i = 1 To 33
            Print(IntApriFile, "__")
        Next
        PrintLine(IntApriFile, "_")
        ' This is one day and 59:59. Any start time that differs from it makes the first athlete
        ' open a group. Athletes sharing a time fall under one header only if the sequence keeps
        ' them adjacent.
        Dim lastTime As TimeSpan = New TimeSpan(24, 59, 59)
        For Each atleta In Gara.OrdinaTempiGriglia
            If lastTime <> atleta.TempoPartenza Then
                Print(IntApriFile, Utils.Instance.TsToString(atleta.TempoPartenza))
                ' The group header is the start time followed by 59 underscores.
                For i = 1 To 59
                    Print(IntApriFile, "_")
                Next
                PrintLine(IntApriFile, "")
            End If
            ' PrintSpace pads but never truncates, so a bib longer than 5 or a name longer than 29
            ' characters pushes the later columns right.
            Me.PrintSpace(IntApriFile, String.Format("{0}", atleta.Pettorale), 5)
            Me.PrintSpace(IntApriFile, atleta.GetNome(), 29)
            ' A club name longer than 20 characters is cut to 20 and followed by a space, which
            ' keeps the column 21 wide like the padded branch. For example, a 24-character name
            ' becomes its first 20 characters plus " ".
            If Len(atleta.Societa) > 20 Then
                Print(IntApriFile, Strings.Left(atleta.Societa, 20) & " ")
            Else
                Me.PrintSpace(IntApriFile, atleta.Societa, 21)
            End If
            PrintLine(IntApriFile, Utils.Instance.TsToString(atleta.TempoPartenza))
            lastTime = atleta.TempoPartenza
        Next

        FileClose(IntApriFile)
    End Sub

    ''' <summary>
    ''' With cat left as Nothing, every category is written. Otherwise only the category that IsNot
    ''' finds to be the same object is written, so an equal but separate instance matches none and
    ''' the file holds only the heading. There is no Catch, so exceptions from opening or writing
    ''' reach the caller; otherwise the function returns True.
    ''' </summary>
    Public Function ExpTxtGrigliaCategorie(ByVal StrPercorsoFileTXT As String, Optional ByVal cat As Engine.Dati.DatiCategoria = Nothing) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Using sw As New System.IO.StreamWriter(StrPercorsoFileTXT)
            sw.WriteLine(LM.T("GRIGLIA DI PARTENZA") & " - OBTEREX " & StrVersione)
            sw.Write(Gara.DescrizioneGara)
            sw.WriteLine(String.Format("    {0}: {1}", LM.T("Data"), VB6.Format(Gara.DataGara, "dd mmmm yyyy")))
            sw.WriteLine()
            For Each dc In Gara.Categorie.Values
                If cat IsNot Nothing Then
                    If dc IsNot cat Then Continue For
                End If

                ' StampaLinea writes lunghezza + 1 underscores, so this rule is 68 characters
                ' long.
                Me.StampaLinea(sw, 67)
                sw.WriteLine(dc.Nome)
                Me.StampaLinea(sw, 67)
                ' Header widths 8 + 31 + 21 and row widths 8 + 30 + 1 + 20 + 1 both reach 60
                ' characters, so the start time lines up under its label.
                sw.Write(WhiteSpace(LM.T("Pett."), 8))
                sw.Write(WhiteSpace(LM.T("Nome"), 31))
                sw.Write(WhiteSpace(LM.T("Società"), 21))
                sw.WriteLine(LM.T("Partenza"))

                For Each atleta In Gara.OrdinaTempiGriglia(dc)
                    sw.Write(WhiteSpace(atleta.Pettorale.ToString, 8))
                    sw.Write(WhiteSpace(atleta.GetNome(), 30))
                    sw.Write(" ")
                    sw.Write(WhiteSpace(atleta.Societa, 20))
                    sw.Write(" ")
                    sw.WriteLine(Utils.Instance.TsToString(atleta.TempoPartenza))
                Next

                sw.WriteLine()
            Next
        End Using

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Errors are reported in a message box and not rethrown; False is returned then, True once
    ''' the file has been written.
    ''' </summary>
    Public Function ExpTxtClassifica(ByVal percorsofile As String, Optional ByVal cat As Engine.Dati.DatiCategoria = Nothing) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Using sw As New System.IO.StreamWriter(percorsofile)

                sw.WriteLine(LM.T("CLASSIFICA") & " - OBTEREX " & StrVersione)
                sw.Write(Gara.DescrizioneGara)
                sw.WriteLine(String.Format("    {0}: {1}", LM.T("Data"), VB6.Format(Gara.DataGara, "dd mmmm yyyy")))
                sw.WriteLine()
                For Each dc In Me.Gara.Categorie.Values
                    If (cat IsNot Nothing) Then
                        If (dc IsNot cat) Then Continue For
                    End If

                    ' The header widths are 5 + 30 + 21 (+ 6) + 10, and the row widths are 5 + 30
                    ' + 20 (+ 6) + 1 + 10. Both total 66, or 72 when the Score column is present,
                    ' so the time column stays aligned.
                    Me.StampaLinea(sw, 75)
                    sw.WriteLine(dc.Nome)
                    Me.StampaLinea(sw, 75)
                    sw.Write(WhiteSpace(LM.T("POS."), 5))
                    sw.Write(WhiteSpace(LM.T("Nome"), 30))
                    sw.Write(WhiteSpace(LM.T("Società"), 21))
                    If (Me.Gara.TipoGara = Enums.TypeGara.Score) Then
                        sw.Write(WhiteSpace(LM.T("Score"), 6))
                    End If
                    sw.Write(WhiteSpace(LM.T("Punti"), 10))
                    sw.WriteLine(LM.T("Tempo"))

                    For Each atleta In Gara.GetPosizioni(dc, Helpers.Instance.MostraPunti)
                        ' Only classified athletes show a position; every other situation shows
                        ' "-" in that column.
                        sw.Write(WhiteSpace(IIf(atleta.Situazione = Enums.TypeSituazione.CLA, atleta.Posizione.ToString, "-"), 5))
                        sw.Write(WhiteSpace(atleta.GetNome(), 30))
                        sw.Write(WhiteSpace(atleta.Societa, 20))
                        If (Me.Gara.TipoGara = Enums.TypeGara.Score) Then
                            sw.Write(WhiteSpace(atleta.PuntiTotali.ToString(), 6))
                        End If
                        sw.Write(" ")
                        If Helpers.Instance.MostraPunti Then
                            ' Under GSS scoring, an athlete flagged as individual shows the
                            ' "Indiv." label instead of a points value.
                            If (Me.Gara.TipoPunteggio = Enums.PunteggiType.GSS) And (atleta.GSSIndividuale) Then
                                sw.Write(WhiteSpace(LM.T("Indiv."), 10))
                            Else
                                sw.Write(WhiteSpace(Helpers.Instance.FormatPunteggio(atleta.Punti), 10))
                            End If
                        Else
                            sw.Write(WhiteSpace("-", 10))
                        End If
                        ' Classified athletes get their total time, with tenths shown when the
                        ' StampaDecimi option is set. Any other situation prints its status
                        ' description in the time column.
                        If atleta.Situazione = Enums.TypeSituazione.CLA Then
                            sw.Write(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                        Else
                            sw.Write(Helpers.Instance.GetDescrizioneStato(atleta.Situazione))
                        End If
                        sw.WriteLine()
                    Next
                    sw.WriteLine()
                Next
            End Using
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
        Cursor.Current = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Writes one ranking of all clubs with no category breakdown. The path is taken ByRef but is
    ''' not reassigned here.
    ''' </summary>
    Public Function ExpTXTClassificaSocieta(ByRef StrPercorsoFileTXT As String) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Using f As New StreamWriter(StrPercorsoFileTXT)
                f.WriteLine(LM.T("CLASSIFICA SOCIETA'") & " - OBTEREX " & StrVersione)
                f.Write(Gara.DescrizioneGara)
                f.WriteLine(String.Format("    {0}: {1}", LM.T("Data"), VB6.Format(Gara.DataGara, "dd mmmm yyyy")))
                f.WriteLine()
                Me.StampaLinea(f, 66)
                f.Write(WhiteSpace(LM.T("POS."), 5))
                f.Write(WhiteSpace(LM.T("Naz"), 4))
                f.Write(WhiteSpace(LM.T("Cod."), 5))
                f.Write(WhiteSpace(LM.T("Nome"), 36))
                f.WriteLine(LM.T("Punti"))

                For Each s In Gara.GetPosizioniSocieta
                    f.Write(WhiteSpace(s.Posizione.ToString, 5))
                    f.Write(WhiteSpace(s.Nazione, 4))
                    ' The club code is zero-padded to four digits, so 7 becomes "0007".
                    f.Write(WhiteSpace(VB6.Format(s.Codice, "0000"), 5))
                    f.Write(WhiteSpace(s.Nome, 35))
                    f.Write(" ")
                    f.WriteLine(Helpers.Instance.FormatPunteggio(s.Punti))
                Next
            End Using
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
        Cursor.Current = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' For each category, lists the clubs from ClassificaSocietaGSS. Each row shows the positions
    ''' of the group's athletes and the club's points, followed by an indented line with the
    ''' athletes' names.
    ''' </summary>
    Public Function ExpTXTClassificaSocietaGSS(ByRef StrPercorsoFileTXT As String) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Using f As New StreamWriter(StrPercorsoFileTXT)

                f.WriteLine(LM.T("CLASSIFICA SOCIETA'") & " - OBTEREX " & StrVersione)
                f.Write(Gara.DescrizioneGara)
                f.WriteLine(String.Format("    {0}: {1}", LM.T("Data"), VB6.Format(Gara.DataGara, "dd mmmm yyyy")))
                f.WriteLine()
                Me.StampaLinea(f, 66)
                f.Write(WhiteSpace(LM.T("POS."), 5))
                f.Write(WhiteSpace(LM.T("Naz"), 4))
                f.Write(WhiteSpace(LM.T("Codice"), 5))
                f.Write(WhiteSpace(LM.T("Nome"), 35))
                f.WriteLine(LM.T("Punti"))

                For Each dc In Gara.Categorie.Values
                    Me.StampaLinea(f, 66)
                    f.WriteLine(LM.T("Categoria: {0}", dc.Nome))
                    Me.StampaLinea(f, 66)
                    f.Write(WhiteSpace(LM.T("POS."), 5))
                    f.Write(WhiteSpace(LM.T("Società"), 25))
                    f.Write(WhiteSpace(LM.T("Parziali"), 12))
                    f.WriteLine(LM.T("Punti"))

                    For Each s In Gara.ClassificaSocietaGSS(dc)
                        f.Write(WhiteSpace(s.Posizione.ToString, 5))
                        f.Write(WhiteSpace(s.Nome, 25))
                        Dim str As String = ""
                        Dim strPos As String = ""
                        ' Slots 0 to 2 of the group are read, and empty slots are skipped. " - "
                        ' is added only between present athletes, so slots 0 and 2 filled give "A
                        ' - C". Names and positions grow together, so checking str alone decides
                        ' the separator for both.
                        For i = 0 To 2
                            Dim atleta = s.GSS.GetAtleta(i)
                            If (atleta IsNot Nothing) Then
                                If (Not String.IsNullOrEmpty(str)) Then
                                    str &= " - "
                                    strPos &= " - "
                                End If
                                str &= atleta.GetNome
                                strPos &= Helpers.Instance.GetPosizioneOrSituazione(atleta)
                            End If
                        Next
                        ' The positions text is padded or cut to 12 characters. The points are
                        ' written unformatted with {0}, unlike the FormatPunteggio call used in
                        ' the club ranking.
                        f.Write(WhiteSpace(strPos, 12))
                        f.WriteLine(String.Format("{0}", s.Punti))
                        f.WriteLine(String.Format(vbTab & "{0}: {1}", LM.T("Gruppo"), str))
                    Next
                    f.WriteLine()
                Next
            End Using
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
        Cursor.Current = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' Semicolon-separated federation file. The header line is fixed and not translated. Errors
    ''' are reported in a message box; False is returned then, True once the file is written.
    ''' </summary>
    Public Function ExpTxtFileFiso(ByVal percorsofile As String) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Using sw As New System.IO.StreamWriter(percorsofile)
                sw.WriteLine("Categoria;stato;Posizione;Tessera;Nome;Societa;Tempo")
                For Each dc In Gara.Categorie.Values
                    ' Positions come from GetPosizioni over this list without points. The check
                    ' below then skips SQU, PAR and RIT athletes, so only athletes in other
                    ' situations get a row.
                    Dim atleti As List(Of Engine.Dati.DatiAtleta) = Gara.GetAtletiCategoria(dc, Engine.Enums.TypeSituazione.SQU, Engine.Enums.TypeSituazione.RIT, Engine.Enums.TypeSituazione.PAR)
                    For Each atleta In Gara.GetPosizioni(atleti, dc, False)
                        If (atleta.Situazione <> Engine.Enums.TypeSituazione.SQU) AndAlso (atleta.Situazione <> Engine.Enums.TypeSituazione.PAR) AndAlso (atleta.Situazione <> Engine.Enums.TypeSituazione.RIT) Then
                            ' The time is written with TimeSpan.ToString rather than TsToString,
                            ' and the fields are joined with ";" without quoting.
                            sw.WriteLine(String.Format("{0};{1};{2};{3};{4};{5};{6}", dc.NomeBreve, Helpers.Instance.GetSituazione(atleta.Situazione), atleta.Posizione, atleta.Tessera, atleta.GetNome, atleta.Societa, atleta.TempoTotale.ToString))
                        End If
                    Next
                Next
            End Using
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
        Cursor.Current = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Counts each category's relays by enumerating GetStaffetteCategoria, then writes
    ''' "name&lt;TAB&gt;count" for each category, a blank line and a tab-separated total. The False
    ''' argument overwrites any existing file, and errors are shown in a message box without being
    ''' rethrown.
    ''' </summary>
    Private Sub ExpStatisticheStaffette(ByVal percorsofile As String)
        Try
            Using File As New StreamWriter(percorsofile, False)
                Dim ContTot As Integer = 0
                For Each dc In Gara.Categorie.Values
                    Dim cont As Integer = 0
                    For Each staffetta In Gara.GetStaffetteCategoria(dc)
                        cont += 1
                    Next
                    ContTot += cont
                    File.WriteLine("{0}{1}{2}", dc.Nome, vbTab, cont)
                Next
                File.WriteLine()
                File.WriteLine("Totale{0}{1}", vbTab, ContTot)
            End Using
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Private, so the shared Instance is the only way to reach these exports.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Writes str and then pads it with spaces up to the given length without truncating. For
    ''' example, "123" with length 5 gets two spaces, while a string already at or past the length
    ''' gets none.
    ''' </summary>
    Private Sub PrintSpace(ByVal intFile As Integer, ByVal str As String, ByVal lenght As Integer)
        Print(intFile, str)
        Dim cont As String = CStr(lenght - Len(str))
        If cont < 1 Then
            Exit Sub
        End If
        Dim icont As Integer = cont
        For i = 1 To icont
            Print(intFile, " ")
        Next

    End Sub
    ''' <summary>
    ''' Cuts str to the given length or pads it with spaces to that length. For example, "Rossi"
    ''' with 8 gives "Rossi   ", and "Orienteering" with 5 gives "Orien". A null or empty value is
    ''' returned unchanged with no padding, so the following columns on that line shift left.
    ''' </summary>
    Private Function WhiteSpace(ByVal str As String, ByVal lenght As Integer) As String
        If (String.IsNullOrEmpty(str)) Then
            Return str
        Else
            If (str.Length > lenght) Then
                Return str.Substring(0, lenght)
            Else
                Return str.PadRight(lenght, " "c)
            End If
        End If
    End Function

    Private Sub StampaLinea(ByVal sw As System.IO.StreamWriter, Optional ByVal lunghezza As Integer = 66)
        ' The loop runs from 0 to lunghezza inclusive, so it writes lunghezza + 1 underscores; the
        ' default of 66 gives 67.
        For i = 0 To lunghezza
            sw.Write("_")
        Next
        sw.WriteLine()
    End Sub

End Class
