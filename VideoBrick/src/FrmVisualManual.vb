Imports Obterex
Imports Obterex.Engine.Enums

''' <summary>
''' The manual display: the screen that the control panel chooses (start list, results or a podium
''' of a category, or a sponsor), drawn by IocVideo as the panel's export draws it. Each second it
''' looks whether the panel changed the choice or asked to reload the race; a failure goes back to
''' the panel's status bar.
''' </summary>
Friend Class FrmVisualManual

    Private File As FileVisual
    Private Schermata As DatiControllo
    Private Video As Obterex.Prints.IocVideo
    Private Multidays As Boolean

    Public Sub New(filevisual As FileVisual, controllo As DatiControllo)
        InitializeComponent()
        File = filevisual
        Schermata = controllo
        Multidays = File.ModVisual = ModalitaVisual.MultidaysTempo
        If File.Grafica = Obterex.Prints.IOCConfigs.Custom Then
            Video = New Obterex.Prints.IocVideo(File.GraficaCustom)
        Else
            Video = New Obterex.Prints.IocVideo(Obterex.Prints.IOCPrintConfig.GetConfig(File.Grafica))
        End If
    End Sub

    Private Sub TimerControllo_Tick(sender As Object, e As EventArgs) Handles TimerControllo.Tick
        If Not Schermata.Modificato Then Return
        Schermata.Modificato = False
        Try
            If Schermata.AggiornaFile Then
                Schermata.AggiornaFile = False
                frmMain.ApriGara(File.NomeGara)
            End If
            imgSchermata.Image = Disegna()
        Catch ex As Exception
            Schermata.MessaggioErrore = ex.Message
            Schermata.Errore = True
        End Try
    End Sub

    ''' <summary>
    ''' The image of the chosen screen; none while no category (or sponsor) is chosen. Relay
    ''' screens have no double or six-place podium.
    ''' </summary>
    Private Function Disegna() As Image
        Dim gara = MyEngine.Instance.Gara
        Dim pos = Schermata.Posizione
        If Schermata.Schermata = TipoSchermata.Sponsor Then
            If Schermata.Sponsor Is Nothing Then Return Nothing
            If Schermata.Sponsor.File = "Default" Then Return frmMain.SponsorObterex
            Return Image.FromFile(Schermata.Sponsor.File)
        End If
        Dim cat = gara.GetCategoria(Schermata.Categoria1)
        If cat Is Nothing Then Return Nothing
        If Schermata.Staffetta Then
            Select Case Schermata.Schermata
                Case TipoSchermata.Griglia : Return Video.ExportStartRelay(gara, 0, cat, pos)
                Case TipoSchermata.Classifica : Return Video.ExportResultRelay(gara, 0, cat, pos)
                Case TipoSchermata.Podio : Return Video.ExportPodiumRelay(gara, cat)
                Case TipoSchermata.PodioFlag : Return Video.ExportPodiumRelay2(gara, cat)
            End Select
            Return Nothing
        End If
        Select Case Schermata.Schermata
            Case TipoSchermata.Griglia : Return Video.ExportStartList(gara, cat, pos)
            Case TipoSchermata.Classifica : Return Video.ExportResultList(gara, cat, pos, Multidays)
            Case TipoSchermata.Podio : Return Video.ExportPodium(gara, cat, Multidays, Schermata.StampaTempoPodio)
            Case TipoSchermata.PodioFlag : Return Video.ExportPodium2(gara, cat, Multidays)
            Case TipoSchermata.PodioDoppio : Return Video.ExportPodiumDouble(gara, cat, gara.GetCategoria(Schermata.Categoria2), Multidays)
            Case Else : Return Video.ExportPodium6(gara, cat, Multidays, Schermata.StampaTempoPodio)
        End Select
    End Function

End Class
