Imports System.Collections.Concurrent
Imports System.IO
Imports callero
Imports Obterex
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

Public Class CalleroTests

    Private Shared Function Pagine() As Integer
        Return If(Directory.Exists(Stampe), Directory.GetFiles(Stampe, "*.png").Length, 0)
    End Function

    ''' <summary>Fills the configuration dialog: no race file, no printer, the given speed, start 10:00.</summary>
    Private Shared Function Configura(d As Form, baud As String) As Boolean
        Dim frm = TryCast(d, FrmImpostazioni)
        If frm Is Nothing Then Return False
        frm.OptNessuno.Checked = True
        frm.OptNoStampante.Checked = True
        frm.OptOraManuale.Checked = True
        frm.TxtOra.Text = "10:00:00"
        frm.CmbBaud.SelectedItem = baud
        frm.CmdOk.PerformClick()
        Return True
    End Function

    <Fact>
    Public Sub CardsReadAreMatchedSavedAndTheKnownOnePrinted()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim osc = NuovoFile(NuovaGara(), "Slip")
                  Dim csv = Path.Combine(Root, "letture.csv")
                  Stazione("no=123456 start=10:00:00 finish=10:31:15 punches=31@10:05:00,32@10:12:30,33@10:20:00", "no=654321 start=10:01:00 finish=10:40:00")
                  f.Impostazioni.ExportCSV = True
                  f.Impostazioni.FileCSV = csv
                  Apri(f, osc)
                  Dim prima = Pagine()
                  Using r As New Risponditore()
                      f.MnuStazioneConnetti.PerformClick()
                      Assert.True(Attendi(Function() f.Log.Text.Contains("Card non associata a nessun atleta."), 30), f.Log.Text)
                      ' No printer of that name here: the program says so and prints on the one chosen.
                      Assert.Contains("Stampante selezionata non presente. Selezionare una nuova.", r.Messaggi)
                  End Using
                  f.MnuStazioneChiudi.PerformClick()
                  f.Impostazioni.ExportCSV = False

                  Assert.Contains("101 - Rossi Anna", f.Log.Text)
                  Assert.Equal("CLA", f.FileGara.Dati(0).Stato)
                  ' The unknown card is not printed (NonStampareCalleRoNT).
                  Assert.Equal(prima + 1, Pagine())
                  Using slip As New Bitmap(Directory.GetFiles(Stampe, "*.png").OrderBy(Function(p) File.GetLastWriteTime(p)).Last())
                      Assert.True(Enumerable.Range(0, slip.Height \ 4).Any(Function(y) Enumerable.Range(0, slip.Width \ 4).Any(Function(x) slip.GetPixel(x * 4, y * 4).GetBrightness() < 0.5)))
                  End Using
                  Dim salvato As New FileCallero()
                  salvato.ApriFile(osc)
                  Assert.Equal({123456, 654321}, salvato.Dati.Select(Function(t) t.Callero))
                  Assert.Contains(";123456;101;Rossi;Anna;M21;", File.ReadAllText(csv))
              End Sub)
    End Sub

    <Fact>
    Public Sub ReloadedRaceTakesTheCardsNewestReading()
        RunUi(Sub()
                  Dim f = Principale()
                  Stazione("no=123456 start=10:00:00 finish=10:31:15 punches=31@10:05:00,32@10:12:30",
                           "no=123456 start=10:00:00 finish=10:31:15 punches=31@10:05:00,32@10:12:30,33@10:20:00")
                  Apri(f, NuovoFile(NuovaGara()))
                  f.MnuStazioneConnetti.PerformClick()
                  Assert.True(Attendi(Function() f.FileGara.Dati.Count = 2 AndAlso f.FileGara.Dati(1).Stato = "CLA", 30), f.Log.Text)
                  f.MnuStazioneChiudi.PerformClick()
                  ' The first reading, missing control 33, was replaced by the second one.
                  f.MnuRicaricaGara.PerformClick()
                  Assert.Equal(TypeSituazione.CLA, MyEngine.Instance.Gara.Atleti.Values.Single().Situazione)
              End Sub)
    End Sub

    <Fact>
    Public Sub TrialCardAsksForTheRunnerAndEntersHim()
        RunUi(Sub()
                  Dim f = Principale()
                  Stazione("no=777777 start=10:00:00 finish=10:20:00 punches=31@10:05:00,32@10:10:00,33@10:15:00")
                  Apri(f, NuovoFile(NuovaGara(777777)))
                  Using r As New Risponditore(Function(d)
                                                  If Not TypeOf d Is FrmNuovaIscrizione Then Return False
                                                  d.Controls("txtCognome").Text = "Verdi"
                                                  DirectCast(d.Controls("cmdOk"), Button).PerformClick()
                                                  Return True
                                              End Function)
                      f.MnuStazioneConnetti.PerformClick()
                      Assert.True(Attendi(Function() f.Log.Text.Contains("Verdi"), 30), f.Log.Text)
                  End Using
                  f.MnuStazioneChiudi.PerformClick()
                  Dim t = f.FileGara.Dati.Last()
                  Assert.Equal("Verdi", t.Extra.Cognome)
                  Assert.Equal("M21", t.Extra.Categoria)
                  Assert.Equal("CLA", t.Stato)
              End Sub)
    End Sub

    <Fact>
    Public Sub FileNewConfigureSaveAndOpen()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim nuovo = Path.Combine(Root, "nuovo.osc")
                  Using r As New Risponditore(Function(d) SceltaFile(d, nuovo) OrElse Configura(d, "38400"))
                      f.MnuFileNuovo.PerformClick()
                  End Using
                  Assert.True(File.Exists(nuovo))
                  Assert.Equal(1, CInt(f.bytStato))
                  Assert.True(f.tbConnetti.Enabled)

                  Using r As New Risponditore(Function(d) Configura(d, "4800"))
                      f.tbConfig.PerformClick()
                  End Using
                  Assert.True(f.MnuFileSalva.Enabled)
                  f.MnuFileSalva.PerformClick()
                  Dim salvato As New FileCallero()
                  salvato.ApriFile(nuovo)
                  Assert.Equal("4800", salvato.BaudRate)
                  Assert.True(File.Exists(Path.Combine(f.CartellaBackup, "nuovo.bak1")))

                  Dim altro = NuovoFile(Nothing)
                  Apri(f, altro)
                  Assert.Equal(altro, f.FileGara.NomeFile)
                  Assert.True(File.Exists(altro & ".lock"))

                  ' A file that another copy of the program holds stays closed when the user says no.
                  Dim tenuto = NuovoFile(Nothing)
                  File.WriteAllText(tenuto & ".lock", "1")
                  Apri(f, tenuto, Function(d)
                                      If Not TypeOf d Is frmMessaggioLock Then Return False
                                      d.DialogResult = DialogResult.Cancel
                                      Return True
                                  End Function)
                  Assert.Equal(altro, f.FileGara.NomeFile)
                  Assert.True(File.Exists(altro & ".lock"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ConnectAndCloseFromMenuToolbarAndReset()
        RunUi(Sub()
                  Dim f = Principale()
                  Stazione()
                  Apri(f, NuovoFile(Nothing))
                  f.MnuStazioneConnetti.PerformClick()
                  Assert.Equal(2, CInt(f.bytStato))
                  Assert.True(f.SiComm.PortOpen)
                  Assert.True(f.tbDisconnetti.Enabled)
                  Assert.False(f.MnuFileApri.Enabled)

                  f.MnuStazioneReset.PerformClick()
                  Assert.Equal(2, CInt(f.bytStato))
                  Assert.True(f.SiComm.PortOpen)

                  f.tbDisconnetti.PerformClick()
                  Assert.Equal(1, CInt(f.bytStato))
                  Assert.False(f.SiComm.PortOpen)
                  f.tbConnetti.PerformClick()
                  Assert.Equal(2, CInt(f.bytStato))
                  f.MnuStazioneChiudi.PerformClick()
                  Assert.Equal(1, CInt(f.bytStato))
                  Assert.True(f.MnuFileApri.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub ConnectWithoutStationSaysSoAndStaysClosed()
        RunUi(Sub()
                  Dim f = Principale()
                  Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", Path.Combine(Root, "nessuna.txt"))
                  Apri(f, NuovoFile(Nothing))
                  Using r As New Risponditore()
                      f.MnuStazioneConnetti.PerformClick()
                      Assert.Contains("Nessuna stazione su Porta COM1.", r.Messaggi)
                  End Using
                  Assert.Equal(1, CInt(f.bytStato))
                  Assert.True(f.MnuStazioneConnetti.Enabled)
              End Sub)
    End Sub

    <Fact>
    Public Sub RaceFromTheMainProgramsWebServerMatchesTheCard()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim richieste As New ConcurrentQueue(Of String)
                  Dim server = ServerGara(NuovaGara(), richieste)
                  Dim prima = f.Impostazioni.WebServer
                  Try
                      f.Impostazioni.WebServer = server.Prefixes.First()
                      Stazione("no=123456 start=10:00:00 finish=10:25:00 punches=31@10:05:00,32@10:12:30,33@10:20:00")
                      Apri(f, NuovoFile(Nothing, web:=True))
                      f.MnuStazioneConnetti.PerformClick()
                      Assert.True(Attendi(Function() f.Log.Text.Contains("101 - Rossi Anna"), 30), f.Log.Text)
                      Assert.Contains("/gara.og4", richieste)
                  Finally
                      f.MnuStazioneChiudi.PerformClick()
                      f.Impostazioni.WebServer = prima
                      server.Stop()
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub SettingsOkSavesTheChangedOptions()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim reset = Not f.Impostazioni.MostraReset
                  Using r As New Risponditore(Function(d)
                                                  Dim frm = TryCast(d, FrmPersonalizza)
                                                  If frm Is Nothing Then Return False
                                                  frm.chkMostraReset.Checked = reset
                                                  frm.CmdOk.PerformClick()
                                                  Return True
                                              End Function)
                      f.ImpostazioniToolStripMenuItem.PerformClick()
                  End Using
                  Assert.Contains(String.Format("<MostraReset>{0}</MostraReset>", reset), File.ReadAllText(Path.Combine(f.CartellaDati, "setting220.xml")))
              End Sub)
    End Sub

    <Fact>
    Public Sub ResizeGivesTheImageAndMessageTheirShares()
        RunUi(Sub()
                  Dim f = Principale()
                  f.Impostazioni.SpazioSemaforo = 30
                  f.Impostazioni.SpazioMessaggio = 10
                  f.Height += 100
                  Assert.InRange(f.SCMain.SplitterDistance, f.SCMain.Height * 30 \ 100 - 1, f.SCMain.Height * 30 \ 100 + 1)
                  Assert.InRange(f.SCInterno.SplitterDistance, f.SCMain.Height * 10 \ 100 - 1, f.SCMain.Height * 10 \ 100 + 1)
              End Sub)
    End Sub
End Class
