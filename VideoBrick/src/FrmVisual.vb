' Runs an unattended display loop that shows a race's categories one at a time as results, start
' lists or podiums, with sponsor images between them. Main reopens the race file when its refresh
' time has passed, picks the next category and mode, and renders a bitmap into whichever of the
' two picture boxes is hidden before swapping them. Three timers carry control onward: TimerScroll
' pages through long lists, then hands off to Sponsor. Sponsor either shows sponsor images via
' TimerSponsor or calls Main for the next category, and TimerMain retries Main's successor after
' an empty category list. All methods share the category index, current row and mode fields, so
' they must run on the UI thread in this order.
Imports Obterex
Imports Obterex.Engine.Dati

Imports System.IO
Imports System.Threading

Imports Evnovo.Nations
Imports Obterex.Engine

Friend Class FrmVisual
	
	''' <summary>
	''' Index into Categorie that Main reads and advances; when it is 0 at the start of Main, a new
	''' cycle begins and the results/start-list mode is chosen again.
	''' </summary>
	Private IntContCat As Integer
	Private BytContSec As Byte
	Private BytTotSec As Byte
	Private TotSponsor As Integer
	Private BlnClassifiche As Boolean
	Private BlnUscita As Boolean
	Private File As FileVisual
	''' <summary>
	''' First row passed to the renderers; reset to 0 for each category and advanced by
	''' TimerScroll_Tick.
	''' </summary>
	Private RigaVisualizzata As Integer = 0
    ''' <summary>
    ''' True when the category just chosen by Main is the last of the cycle; Sponsor uses it to show
    ''' sponsors only once per cycle.
    ''' </summary>
    Private FineCiclo As Boolean = False
    ''' <summary>
    ''' Set while a sponsor image is on screen, so that with alternation the next Sponsor call goes
    ''' back to Main.
    ''' </summary>
    Private VisualizzaSponsor As Boolean = False
    ''' <summary>
    ''' Index of the next sponsor image to show; wrapped to 0 by Sponsor when it runs past the list.
    ''' </summary>
    Private IdImmagine As Integer = 0
    ''' <summary>
    ''' Cache of flag images keyed by upper-case country code.
    ''' </summary>
    Private ReadOnly Nazioni As New Dictionary(Of String, Image)
    Private NazioniISO As List(Of DatiNazione)
    Private ImmagineVuota As Image = Nothing
    Private Categorie As List(Of DatiCategoria)

    ''' <summary>
    ''' Read from the engine on every access, so it reflects whatever ApriProgetto or ApriGara
    ''' loaded most recently.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return Obterex.MyEngine.Instance.Gara
        End Get
    End Property
    ''' <summary>
    ''' Time after which Main reopens the race file; the year-2000 value forces a reopen on the next
    ''' Main call.
    ''' </summary>
    Private LastOpen As Date = New Date(2000, 1, 1)
    ''' <summary>
    ''' Row count of the current category's list, used by TimerScroll_Tick to know when paging is
    ''' finished.
    ''' </summary>
    Private Max As Integer = 0

    Dim Video As Obterex.Prints.IocVideo

    Sub New(filevisual As FileVisual)
        ' InitializeComponent() esegue la chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        Me.File = filevisual

        Dim config As Obterex.Prints.IOCConfigs = filevisual.Grafica
        ' A custom graphics setting uses the form's own layout; any other value loads the matching
        ' predefined print configuration.
        If filevisual.Grafica = Obterex.Prints.IOCConfigs.Custom Then
            Me.Video = New Obterex.Prints.IocVideo(filevisual.GraficaCustom)
        Else
            Me.Video = New Obterex.Prints.IocVideo(Obterex.Prints.IOCPrintConfig.GetConfig(config))
        End If

    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub
	
    Private Sub FrmVisual_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        InitLabel()
        TotSponsor = File.Sponsors.Count

        ' Starts as the opposite of the mode wanted first, because Main's first call, with the
        ' index at 0, toggles or resets it; with both lists enabled the first cycle therefore
        ' shows results.
        If File.ListePartenza Then
            BlnClassifiche = False
        Else
            BlnClassifiche = True
        End If

        NazioniISO = NationsManager.Instance.GetAll

        ' The handlers are attached to the form and both picture boxes because the boxes cover the
        ' form and would otherwise swallow the mouse events.
        If File.CloseButton Then
            AddHandler Me.MouseMove, AddressOf Me.FrmVisual_MouseMove
            AddHandler ImgClass1.MouseMove, AddressOf Me.FrmVisual_MouseMove
            AddHandler imgClass2.MouseMove, AddressOf Me.FrmVisual_MouseMove
        End If

        CmdEsci.Visible = False

        ' Starts the display loop; from here on the timers keep it running until the form closes.
        Main()
    End Sub

    Private Sub InitLabel()
    End Sub

	
    ''' <summary>
    ''' Copies the race file, or downloads it, to a temporary file, opens it in the engine and
    ''' rebuilds the category list; it returns False after five failed fetch attempts or an open
    ''' error, reporting on frmMain's status bar and, if enabled, in a message box.
    ''' </summary>
    Private Function Apri(ByRef StrPercorso As String) As Boolean
        ' GetTempFileName already creates the file, which is why the copy below passes overwrite =
        ' True.
        Dim OggThisFolder As String = Path.GetTempFileName
        Dim Contatore As Integer = 0

        Do
            Try
                Contatore += 1
                If File.UsaFile Then
                    System.IO.File.Copy(StrPercorso, OggThisFolder, True)
                Else
                    ApriWebServer(OggThisFolder)
                End If
                frmMain._sbStatusBar_Panel1.Text = ""
                Exit Do
            Catch ex As Exception
                ' Waits one second between attempts; this blocks the UI thread, so a missing file
                ' freezes the display for about five seconds before giving up.
                Thread.Sleep(1000)
                If Contatore = 5 Then
                    frmMain._sbStatusBar_Panel1.Text = "Errore apertura file: " & ex.Message
                    If File.Notifica Then
                        MessageBox.Show("Errore apertura file: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    Apri = False
                    Exit Function
                End If
            End Try
        Loop

        Try
            MyEngine.Instance.ApriProgetto(OggThisFolder)
            ' Multi-day projects need one extra step. Gara opens a single day, while
            ' MultidaysPunti and MultidaysTempo compute the points across days.
            If MyEngine.Instance.Progetto.Tipo = Engine.Enums.TypeProgetto.MultiDays Then
                Select Case File.ModVisual
                    Case Engine.Enums.ModalitaVisual.Gara
                        ApriGaraGiorno(File.Giorno)
                    Case Engine.Enums.ModalitaVisual.MultidaysPunti, Engine.Enums.ModalitaVisual.MultidaysTempo
                        Obterex.MyEngine.Instance.Progetto.CalcolaPunteggiMD()
                End Select
                frmMain._sbStatusBar_Panel1.Text = ""
            End If
        Catch oError As Exception
            frmMain._sbStatusBar_Panel1.Text = "Errore apertura file: " & oError.Message
            If File.Notifica Then
                MessageBox.Show("Errore apertura file: " & oError.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Apri = False
            Exit Function
        End Try

        ' Rebuilt here because the opened project may have different categories from the previous
        ' one.
        Categorie = GetListaCategorie()

        ' Deleting the temporary copy is best effort; a locked file is simply left behind.
        Try
            System.IO.File.Delete(OggThisFolder)
        Catch ex As Exception
            'Nulla
        End Try

        Apri = True
    End Function

    ''' <summary>
    ''' Converts the 1-based day number to an index: day 3 becomes index 2, and with only 2 days in
    ''' the project the exception reports "Gara '3'".
    ''' </summary>
    Private Sub ApriGaraGiorno(giorno As Integer)
        Dim prog = Obterex.MyEngine.Instance.Progetto

        'Array parte da 0
        giorno -= 1

        If giorno >= prog.Gare.Count() Then
            Throw New Exception(String.Format("Gara '{0}' non presente.", giorno + 1))
        End If

        Dim head = prog.Gare(giorno)

        MyEngine.Instance.Progetto.ApriGara(head)
    End Sub

    ''' <summary>
    ''' Downloads gara.og4 from the configured server into the temporary file; errors are rethrown
    ''' so Apri's retry loop counts them.
    ''' </summary>
    Private Sub ApriWebServer(temp As String)
        Try
            Dim server = CheckWebServerAddress(File.Http)
            Dim url = String.Format("{0}/gara.og4", server)

            Using http As New Net.WebClient
                http.DownloadFile(New Uri(url), temp)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Function CheckWebServerAddress(server As String) As String
        If server IsNot Nothing AndAlso server.EndsWith("/") Then
            server = server.Substring(0, server.Length - 1)
        End If

        Return server
    End Function


#Region "Visualizzazioni"

    ''' <summary>
    ''' Every Visualizza method follows the same steps: render into the hidden box, swap so the
    ''' finished image appears at once, let the form repaint, then arm TimerScroll.
    ''' </summary>
    Private Sub VisualizzaClassificaCategoria(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()
        Dim bmp = Video.ExportResultList(Me.Gara, categoria, RigaVisualizzata, Me.File.ModVisual = Engine.Enums.ModalitaVisual.MultidaysTempo)

        pb.Image = bmp
        SwitchPictureBox()

        ' Processes pending messages so the swapped picture box is painted before the timer
        ' starts.
        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub


    Private Sub VisualizzaClassificaStaffette(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()
        Dim bmp = Video.ExportResultRelay(Me.Gara, Me.File.Frazione, categoria, RigaVisualizzata)

        pb.Image = bmp
        SwitchPictureBox()

        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub

    Private Sub VisualizzaPodioStaffette(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()
        Dim bmp = Video.ExportPodiumRelay(Me.Gara, categoria)

        pb.Image = bmp
        SwitchPictureBox()

        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub

    ''' <summary>
    ''' Unlike the other podium methods, this one picks the relay or individual renderer from the
    ''' race type alone, whatever File.Staffette says.
    ''' </summary>
    Private Sub VisualizzaPodio2(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()

        Dim bmp As Bitmap
        If Gara.TipoGara = Engine.Enums.TypeGara.Staffetta Then
            bmp = Video.ExportPodiumRelay2(Me.Gara, categoria)
        Else
            bmp = Video.ExportPodium2(Me.Gara, categoria, Me.File.ModVisual = Engine.Enums.ModalitaVisual.MultidaysTempo)
        End If

        pb.Image = bmp
        SwitchPictureBox()

        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub

    Private Sub VisualizzaPodio(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()
        Dim bmp = Video.ExportPodium(Me.Gara, categoria, Me.File.ModVisual = Engine.Enums.ModalitaVisual.MultidaysTempo, True)

        pb.Image = bmp
        SwitchPictureBox()

        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub

    Private Sub VisualizzaPartenze(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()
        Dim bmp = Video.ExportStartList(Me.Gara, categoria, RigaVisualizzata)

        pb.Image = bmp
        SwitchPictureBox()

        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub

    Private Sub VisualizzaPartenzeStaffette(categoria As DatiCategoria)
        Dim pb As PictureBox = GetNextPictureBox()
        Dim bmp = Video.ExportStartRelay(Gara, Me.File.Frazione, categoria, RigaVisualizzata)

        pb.Image = bmp
        SwitchPictureBox()

        Windows.Forms.Application.DoEvents()
        ScrollOrChange()
    End Sub

#End Region


    ''' <summary>
    ''' Each call restarts TimerScroll with the full interval, so every rendered page stays on
    ''' screen for File.Tempo seconds.
    ''' </summary>
    Private Sub ScrollOrChange()
        TimerScroll.Interval = File.Tempo * 1000
        TimerScroll.Enabled = True
    End Sub

    ''' <summary>
    ''' Picks the next category and mode and draws its first page. The index is advanced before
    ''' SetMax and VisualizzaSwitch read it, so with three categories the indices drawn run 1, 2, 0,
    ''' 1, 2, 0, and each mode covers all three before the toggle at index 0.
    ''' </summary>
    Private Sub Main()
        If IntContCat = 0 Then
            ' Nuova classifica 
            If File.Classifiche And File.ListePartenza Then
                BlnClassifiche = Not BlnClassifiche
            ElseIf File.Classifiche Then
                BlnClassifiche = True
            Else
                BlnClassifiche = False
            End If

            ' Each new results cycle forces a reload so results are fresh, while start-list cycles
            ' reload only on the Aggiornamento schedule.
            If BlnClassifiche Then
                LastOpen = New Date(2000, 1, 1)
            End If
        End If

        If LastOpen < Date.Now Then
            If Apri(File.NomeGara) Then
                If Gara Is Nothing Then
                    Me.Close()
                End If
            End If
            ' The next reload is scheduled even when the open failed, so a failing file is retried
            ' only after Aggiornamento minutes.
            LastOpen = Date.Now.AddMinutes(File.Aggiornamento)
        End If

        Categorie = GetListaCategorie()

        If IntContCat > Categorie.Count - 1 Then
            ' A reload with fewer categories, or none, starts a new cycle one step later.
            IntContCat = 0
            TimerMain.Interval = File.Tempo * 1000
            TimerMain.Enabled = True
            Exit Sub
        End If

        ' With a single category the index stays at 0 and every call is the end of a cycle.
        If IntContCat = Categorie.Count - 1 Then
            FineCiclo = True
        Else
            FineCiclo = False
        End If

        RigaVisualizzata = 0

        If FineCiclo Then
            IntContCat = 0
        Else
            IntContCat += 1
        End If

        'Estrae numero di righe massimo
        SetMax()

        'Rimanda alla funzione di visualizzazione dell'immagine
        VisualizzaSwitch()
    End Sub

    ''' <summary>
    ''' Asks the renderer how many rows the current category's list has, using the same
    ''' relay/individual and results/start-list choice as VisualizzaSwitch.
    ''' </summary>
    Private Sub SetMax()
        Dim cat = GetCategoria(IntContCat)
        If File.Staffette AndAlso Gara.TipoGara = Engine.Enums.TypeGara.Staffetta Then
            If BlnClassifiche Then
                Max = Video.GetMaxResultRelay(Me.Gara, cat, Me.File.Frazione)
            Else
                Max = Video.GetMaxStartRelay(Me.Gara, cat)
            End If
        Else
            If BlnClassifiche Then
                Max = Video.GetMaxResult(Me.Gara, cat, Me.File.ModVisual = Engine.Enums.ModalitaVisual.MultidaysTempo)
            Else
                Max = Video.GetMaxStartList(Me.Gara, cat)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Podio takes precedence over PodioFlag, and both over the row lists; the relay renderers are
    ''' used only when relay display is enabled and the race is a relay.
    ''' </summary>
    Private Sub VisualizzaSwitch()
        Dim cat = GetCategoria(IntContCat)

        If File.Staffette AndAlso Gara.TipoGara = Engine.Enums.TypeGara.Staffetta Then
            If File.Podio Then
                VisualizzaPodioStaffette(cat)
            ElseIf File.PodioFlag Then
                VisualizzaPodio2(cat)
            Else
                If BlnClassifiche Then
                    VisualizzaClassificaStaffette(cat)
                Else
                    VisualizzaPartenzeStaffette(cat)
                End If
            End If
        Else
            If File.Podio Then
                VisualizzaPodio(cat)
            ElseIf File.PodioFlag Then
                VisualizzaPodio2(cat)
            Else
                If BlnClassifiche Then
                    VisualizzaClassificaCategoria(cat)
                Else
                    VisualizzaPartenze(cat)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the hidden picture box, so drawing never disturbs the image currently shown.
    ''' </summary>
    Private Function GetNextPictureBox() As PictureBox
        If ImgClass1.Visible Then
            Return imgClass2
        Else
            Return ImgClass1
        End If
    End Function

    ''' <summary>
    ''' Shows the box that was just drawn and hides the other one, so the two alternate on every
    ''' render.
    ''' </summary>
    Private Sub SwitchPictureBox()
        If ImgClass1.Visible Then
            imgClass2.Visible = True
            ImgClass1.Visible = False
        Else
            ImgClass1.Visible = True
            imgClass2.Visible = False
        End If
    End Sub

    Private Function GetCategoria(id As Integer) As DatiCategoria
        If id < 0 Or id >= Categorie.Count Then Return Nothing
        Return Categorie(id)
    End Function

    ''' <summary>
    ''' Decides what follows a finished category or sponsor image: Main when there are no sponsors,
    ''' when sponsors are limited to cycle ends and this is not one, or right after a sponsor when
    ''' alternating; otherwise the next sponsor image.
    ''' </summary>
    Private Sub Sponsor()
        If TotSponsor <= 0 Then
            Main()
        ElseIf Not FineCiclo And File.OgniCiclo Then
            Main()
        ElseIf File.Alternati And VisualizzaSponsor Then
            VisualizzaSponsor = False
            Main()
        Else
            VisualizzaSponsor = True

            ' When the index wraps, SequenzaTutti ends the sponsor run: with 2 sponsors, images 0
            ' and 1 are shown, then the wrap returns to Main.
            If IdImmagine < 0 Or IdImmagine >= File.Sponsors.Count Then
                IdImmagine = 0
                If File.SequenzaTutti Then
                    VisualizzaSponsor = False
                    Main()
                    Exit Sub
                End If
            End If

            CaricaImmagine(File.Sponsors(IdImmagine).Tempo, File.Sponsors(IdImmagine).File)
        End If
    End Sub

    ''' <summary>
    ''' Draws a sponsor image into the hidden box; "Default" selects the image held by frmMain
    ''' instead of a file path.
    ''' </summary>
    Private Sub CaricaImmagine(ByVal secondi As Integer, ByVal immagine As String)
        Dim pb As PictureBox = GetNextPictureBox()

        Try
            If immagine = "Default" Then
                pb.Image = frmMain.SponsorObterex
            Else
                pb.Image = Image.FromFile(immagine)
            End If
            SwitchPictureBox()
        Catch Ex As Exception
            ' A load failure sets the duration to 0, so the code moves straight to the next
            ' sponsor without waiting.
            secondi = 0
        End Try

        IdImmagine += 1

        ' A zero duration calls Sponsor directly instead of through TimerSponsor.
        If secondi = 0 Then
            Sponsor()
        Else
            TimerSponsor.Interval = secondi * 1000
            TimerSponsor.Enabled = True
        End If

    End Sub

    Private Sub TimerSponsor_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerSponsor.Tick
        TimerSponsor.Enabled = False
        Sponsor()
    End Sub
	
    Private Sub TimerMain_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerMain.Tick
        TimerMain.Enabled = False
        Sponsor()
    End Sub
	
    ''' <summary>
    ''' Pages through the list 10 rows at a time. With Max = 25, ticks draw rows 0, 10 and 20, and
    ''' the next tick hands off to Sponsor; with scrolling off, one tick jumps to Max.
    ''' </summary>
    Private Sub TimerScroll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerScroll.Tick
        ' Also covers Max = 0, which goes straight to the sponsor step on the first tick.
        If RigaVisualizzata >= Max Then
            TimerScroll.Enabled = False
            Sponsor()
        Else
            VisualizzaSwitch()

            Windows.Forms.Application.DoEvents()

            If File.AbilitaScorrimento Then
                RigaVisualizzata += 10
            Else
                RigaVisualizzata = Max
            End If
        End If
    End Sub


    ''' <summary>
    ''' Looks the code up in the cache as given but stores it in upper case, matching either the ISO
    ''' alpha-3 or the IOC code; unknown codes get the blank image, which is not cached, so the
    ''' search repeats for them.
    ''' </summary>
    Private Function GetImmagineNazione(nazione As String) As Image
        If Nazioni.ContainsKey(nazione) = False Then
            nazione = nazione.ToUpper

            'Search
            For Each i In NazioniISO
                If i.IsoA3 = nazione Or i.IOC = nazione Then
                    Nazioni(nazione) = DatiNazione.GetBandieraNazione(i)
                    Exit For
                End If
            Next

            If Nazioni.ContainsKey(nazione) = False Then Return GetImageVuota()
        End If

        Return Nazioni(nazione)
    End Function
    ''' <summary>
    ''' Builds a 20×14 white bitmap once and returns the same instance on later calls.
    ''' </summary>
    Private Function GetImageVuota() As Image
        If ImmagineVuota IsNot Nothing Then Return ImmagineVuota

        Dim b As Bitmap = New Bitmap(20, 14)

        Using g As Graphics = Graphics.FromImage(b)
            g.FillRectangle(New SolidBrush(Color.White), 0, 0, b.Width, b.Height)
        End Using

        ImmagineVuota = b

        Return b


    End Function

    ''' <summary>
    ''' Returns an empty list when no race is open, which makes Main restart the cycle through
    ''' TimerMain.
    ''' </summary>
    Private Function GetListaCategorie() As List(Of DatiCategoria)
        Dim cats As New List(Of DatiCategoria)

        If Gara Is Nothing Then Return cats

        ' With no configured category names, every category is shown except those marked Ludico
        ' when NoLudiche is set; the order follows Gara.Categorie.
        If File.Categorie.Count <= 0 Then
            For Each cat In Gara.Categorie.Values
                If File.NoLudiche AndAlso cat.Ludico Then Continue For

                cats.Add(cat)

            Next
        Else
            ' With configured names, only matching categories are shown, and NoLudiche is not
            ' applied.
            For Each cat In Gara.Categorie.Values
                If File.Categorie.Contains(cat.Nome) Then
                    cats.Add(cat)
                End If
            Next
        End If

        Return cats

    End Function


    ''' <summary>
    ''' Counts days that are at least closed and included in the multi-day ranking, then subtracts
    ''' the discarded days: 4 such days with GareScarto = 1 gives 3.
    ''' </summary>
    Private Function GetGareValide() As Integer
        Dim gareVal As Integer = 0
        Dim gareValide As New List(Of DatiGaraHeader)

        For Each g In Obterex.MyEngine.Instance.Progetto.Gare
            If (g.StatoGara >= Engine.Enums.TypeStatoGara.GaraChiusa AndAlso g.ClassificaMD = True) Then
                gareValide.Add(g)
                gareVal += 1
            End If
        Next

        Return gareVal - Obterex.MyEngine.Instance.Progetto.GaraMain.GareScarto
    End Function

    ''' <summary>
    ''' Shows the exit button only while the cursor is in the band to the right of the button's left
    ''' edge and no lower than its height, using the coordinates of whichever control raised the
    ''' event.
    ''' </summary>
    Private Sub FrmVisual_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs)
        If eventArgs.X >= CmdEsci.Left And eventArgs.Y <= CmdEsci.Height Then
            CmdEsci.Visible = True
        Else
            CmdEsci.Visible = False
        End If

    End Sub
End Class
