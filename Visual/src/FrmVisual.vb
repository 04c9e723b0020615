Imports System.IO
Imports System.Threading
Imports Obterex
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' The grid display: it cycles the race's categories (the chosen ones, or all but the
''' non-competitive ones with NoLudiche; the merged ones with Accorpate), showing each one's start
''' list or results in Griglia, with sponsors between categories or after each cycle. frmMain sets
''' the fonts and colours of Griglia and the labels before Show. The race is read from its file or
''' from {server}/gara.og4 every Aggiornamento minutes and before each results cycle.
''' </summary>
Friend Class FrmVisual

    Private File As FileVisual
    Private Categorie As New List(Of Object)
    Private IntContCat As Integer
    Private BlnClassifiche As Boolean
    Private FineCiclo As Boolean
    Private VisualizzaSponsor As Boolean
    Private IdImmagine As Integer
    ''' <summary>
    ''' The time of the next reload; a date in the past means a reload is due.
    ''' </summary>
    Private LastOpen As Date = New Date(2000, 1, 1)

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New(filevisual As FileVisual)
        InitializeComponent()
        File = filevisual
    End Sub

    Private Sub FrmVisual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim f = LblVisual.Font
        lblDescrizione.Font = New Font(f.FontFamily, File.DescrizioneSize, f.Style)
        lblTitolo.Font = New Font(f.FontFamily, File.CategoriaSize, f.Style)
        Griglia.ColumnHeadersDefaultCellStyle.Font = New Font(f.FontFamily, File.TitoloSize, f.Style)
        ' Rows and titles as high as their fonts (Mono's grid draws no text that doesn't fit).
        Griglia.RowTemplate.Height = Griglia.Font.Height + 8
        Griglia.ColumnHeadersHeight = Griglia.ColumnHeadersDefaultCellStyle.Font.Height + 8
        If File.InvertiTitoli Then
            For Each l As Label In {lblDescrizione, lblTitolo}
                l.ForeColor = LblVisual.BackColor
                l.BackColor = LblVisual.ForeColor
            Next
        End If
        If File.MostraLogo AndAlso File.Logo <> "" Then
            Try
                imgLogo.Image = Image.FromFile(File.Logo)
                imgLogo.Visible = True
                imgLogo.BringToFront()
            Catch ex As Exception
            End Try
        End If
        ' Main turns this over at the start of each cycle when both lists are shown, so the first
        ' cycle shows the results.
        BlnClassifiche = Not File.ListePartenza
        Main()
    End Sub

    ''' <summary>
    ''' One step of the cycle: at the start of a cycle it picks the list and reloads the race when
    ''' due, then shows the next category.
    ''' </summary>
    Private Sub Main()
        If IntContCat = 0 Then
            If File.Classifiche And File.ListePartenza Then
                BlnClassifiche = Not BlnClassifiche
            Else
                BlnClassifiche = File.Classifiche
            End If
            If BlnClassifiche Then LastOpen = New Date(2000, 1, 1)
        End If
        If LastOpen < Date.Now Then
            Apri()
            LastOpen = Date.Now.AddMinutes(File.Aggiornamento)
        End If

        Categorie = GetListaCategorie()
        If IntContCat >= Categorie.Count Then IntContCat = 0
        If Categorie.Count > 0 Then
            Dim cat = Categorie(IntContCat)
            FineCiclo = IntContCat = Categorie.Count - 1
            IntContCat = If(FineCiclo, 0, IntContCat + 1)
            Riempi(cat)
            lblDescrizione.Text = Gara.DescrizioneGara
            lblTitolo.Text = String.Format("{0} - {1}", cat.Nome, If(BlnClassifiche, LM.T("Classifica"), LM.T("Lista di Partenza")))
            MostraSponsor(False)
        End If
        TimerScroll.Interval = File.Tempo * 1000
        TimerScroll.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a temporary copy of the race file or of {server}/gara.og4 (5 tries, one second
    ''' apart); a multi-day project then opens the chosen day or computes the overall ranking.
    ''' </summary>
    Private Function Apri() As Boolean
        Dim temp As String = Path.GetTempFileName
        Try
            For tentativo = 1 To 5
                Try
                    If File.UsaFile Then
                        System.IO.File.Copy(File.NomeGara, temp, True)
                    Else
                        Using client As New System.Net.WebClient
                            client.DownloadFile(New Uri(File.Http.TrimEnd("/"c) & "/gara.og4"), temp)
                        End Using
                    End If
                    Exit For
                Catch ex As Exception When tentativo < 5
                    Thread.Sleep(1000)
                End Try
            Next
            MyEngine.Instance.ApriProgetto(temp)
            If MyEngine.Instance.Progetto.Tipo = TypeProgetto.MultiDays Then
                If File.ModVisual = ModalitaVisual.Gara Then
                    If File.Giorno > MyEngine.Instance.Progetto.Gare.Count Then Throw New Exception(String.Format("Gara '{0}' non presente.", File.Giorno))
                    MyEngine.Instance.Progetto.ApriGara(MyEngine.Instance.Progetto.Gare(File.Giorno - 1))
                Else
                    MyEngine.Instance.Progetto.CalcolaPunteggiMD()
                End If
            End If
            Errore("")
            Return True
        Catch ex As Exception
            Errore(LM.T("Errore apertura file: ") & ex.Message)
            Return False
        Finally
            Try
                System.IO.File.Delete(temp)
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>
    ''' A failure stops the display in a message box (Notifica) or shows in the bottom line beside
    ''' the warning icon; an empty text clears that line.
    ''' </summary>
    Private Sub Errore(msg As String)
        If msg <> "" AndAlso File.Notifica Then
            MessageBox.Show(msg, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            LblVisual.Text = msg
            LblVisual.Visible = msg <> ""
        End If
    End Sub

    Private Function GetListaCategorie() As List(Of Object)
        Dim cats As New List(Of Object)
        If Gara Is Nothing Then Return cats
        If File.Accorpate Then
            cats.AddRange(Gara.Accorpate)
            Return cats
        End If
        ' A list of chosen names takes priority over NoLudiche.
        For Each cat In Gara.Categorie.Values
            If File.Categorie.Count > 0 Then
                If File.Categorie.Contains(cat.Nome) Then cats.Add(cat)
            ElseIf Not (File.NoLudiche AndAlso cat.Ludico) Then
                cats.Add(cat)
            End If
        Next
        Return cats
    End Function

    ''' <summary>
    ''' Fills Griglia with the start list or the results of a category (merged or not), of its
    ''' teams in relay mode, or the multi-day ranking by time or points.
    ''' </summary>
    Private Sub Riempi(cat As Object)
        Dim punti = File.ModVisual = ModalitaVisual.MultidaysPunti
        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        For Each titolo In {If(BlnClassifiche, "Pos.", "Pett."), "Nome", "Società", "Naz.", If(Not BlnClassifiche, "Partenza", If(punti, "Punti", "Tempo"))}
            Griglia.Columns.Add(titolo, LM.T(titolo))
        Next
        Griglia.Columns(1).FillWeight = 300
        Griglia.Columns(2).FillWeight = 200
        Griglia.Columns(3).Visible = File.Nazione

        If File.Staffette AndAlso Gara.TipoGara = TypeGara.Staffetta Then
            If BlnClassifiche Then
                For Each s As DatiStaffetta In Gara.GetClassificaStaffette(cat)
                    Griglia.Rows.Add(Posizione(s.Situazione, s.Posizione), s.Nome, "", s.NazioneSocieta, Risultato(s.Situazione, s.TempoTotale))
                Next
            Else
                For Each s As DatiStaffetta In Gara.GetStaffetteCategoria(cat)
                    Griglia.Rows.Add(s.Pettorale, s.Nome, "", s.NazioneSocieta, "")
                Next
            End If
        ElseIf BlnClassifiche Then
            Dim lista As List(Of DatiAtleta)
            If TypeOf Gara Is DatiMultiGara AndAlso File.ModVisual <> ModalitaVisual.Gara Then
                lista = DirectCast(Gara, DatiMultiGara).GetPosizioniMD(cat, punti, False)
            Else
                lista = Gara.GetPosizioni(cat, False)
            End If
            For Each a In lista
                Dim valore = If(punti AndAlso a.Situazione = TypeSituazione.CLA, a.Punti.ToString("0.##"), Risultato(a.Situazione, a.TempoTotale))
                Griglia.Rows.Add(Posizione(a.Situazione, a.Posizione), a.GetNome(), a.Societa, a.Nazione, valore)
            Next
        Else
            Dim lista As List(Of DatiAtleta) = Gara.GetAtletiCategoria(cat)
            lista.Sort(New Obterex.Engine.Compare.OrdinaTempiGriglia())
            Dim zero = If(File.TempoAssoluto, Gara.TempoPartenza, TimeSpan.Zero)
            For Each a In lista
                Griglia.Rows.Add(a.Pettorale, a.GetNome(), a.Societa, a.Nazione, Obterex.Engine.Utils.Instance.TsToString(zero + a.TempoPartenza))
            Next
        End If
        Griglia.ClearSelection()
    End Sub

    Private Function Posizione(stato As TypeSituazione, pos As Integer) As String
        Return If(stato = TypeSituazione.CLA, pos.ToString(), "-")
    End Function

    Private Function Risultato(stato As TypeSituazione, tempo As TimeSpan) As String
        If stato = TypeSituazione.CLA Then Return Obterex.Engine.Utils.Instance.TsToString(tempo, File.Decimi)
        Return LM.T(Obterex.Engine.Utils.Instance.GetDescrizioneStato(stato))
    End Function

    ''' <summary>
    ''' A category stays Tempo seconds; with scrolling on, the rows that don't fit then move up, a
    ''' row (UnaRiga) or a page every TempoScorrimento seconds, and the last page stays Tempo
    ''' seconds before the sponsors or the next category.
    ''' </summary>
    Private Sub TimerScroll_Tick(sender As Object, e As EventArgs) Handles TimerScroll.Tick
        Dim visibili = Griglia.DisplayedRowCount(False)
        Dim primo = Griglia.FirstDisplayedScrollingRowIndex
        If File.AbilitaScorrimento AndAlso Griglia.Visible AndAlso primo >= 0 AndAlso primo + visibili < Griglia.RowCount Then
            primo = Math.Min(primo + If(File.UnaRiga, 1, Math.Max(visibili, 1)), Griglia.RowCount - visibili)
            Griglia.FirstDisplayedScrollingRowIndex = primo
            TimerScroll.Interval = If(primo + visibili >= Griglia.RowCount, File.Tempo, File.TempoScorrimento) * 1000
        Else
            TimerScroll.Enabled = False
            Sponsor()
        End If
    End Sub

    ''' <summary>
    ''' What follows a category: with OgniCiclo the sponsors come only after the last category of a
    ''' cycle; SequenzaTutti shows them all one after the other, Alternati one each time.
    ''' </summary>
    Private Sub Sponsor()
        If File.Sponsors.Count = 0 OrElse (Not FineCiclo AndAlso File.OgniCiclo) Then
            Main()
        ElseIf File.Alternati AndAlso VisualizzaSponsor Then
            VisualizzaSponsor = False
            Main()
        ElseIf IdImmagine >= File.Sponsors.Count AndAlso File.SequenzaTutti Then
            IdImmagine = 0
            VisualizzaSponsor = False
            Main()
        Else
            VisualizzaSponsor = True
            If IdImmagine >= File.Sponsors.Count Then IdImmagine = 0
            Dim sp = File.Sponsors(IdImmagine)
            IdImmagine += 1
            Try
                imgSponsor.Image = If(sp.File = "Default", frmMain.SponsorObterex, Image.FromFile(sp.File))
                MostraSponsor(True)
                TimerSponsor.Interval = Math.Max(sp.Tempo, 1) * 1000
                TimerSponsor.Enabled = True
            Catch ex As Exception
                ' A sponsor that can't be shown is skipped.
                Sponsor()
            End Try
        End If
    End Sub

    Private Sub TimerSponsor_Tick(sender As Object, e As EventArgs) Handles TimerSponsor.Tick
        TimerSponsor.Enabled = False
        Sponsor()
    End Sub

    Private Sub MostraSponsor(sponsor As Boolean)
        imgSponsor.Visible = sponsor
        Griglia.Visible = Not sponsor
        lblTitolo.Visible = Not sponsor
        lblDescrizione.Visible = Not sponsor
    End Sub

End Class
