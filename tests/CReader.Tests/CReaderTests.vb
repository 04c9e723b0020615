Imports System.IO
Imports Obterex.CReader
Imports Obterex
Imports Obterex.Engine.Dati
Imports Xunit

''' <summary>
''' The reader's jobs through its main window: cards read from the stand-in station on an open race,
''' a card that is in no race, the demo reading limit, and File Nuovo/Apri/Salva.
''' </summary>
Public Class CReaderTests

    Private Shared Function Lettura(f As FrmMain, card As Integer) As DatiSITempi
        Return f.FileGara.Dati.FirstOrDefault(Function(t) t.Callero = card AndAlso Not t.Disable)
    End Function

    <Fact>
    Public Sub LeCardLetteSonoAbbinateControllateSalvateENonInviateSenzaLicenza()
        RunUi(Sub()
                  Dim f = Principale()
                  Assert.Contains("Per utilizzare il programma occorre inserire la chiave di attivazione.", Messaggi)
                  Dim ord = NuovoFileLetture(NuovaGara())
                  Apri(f, ord)
                  Stazione("no=123456 start=10:00:00 finish=10:31:15 punches=31@10:05:00,32@10:12:30,33@10:20:00",
                           "no=234567 start=10:01:00 finish=10:40:00 punches=31@10:06:00,33@10:25:00")
                  f.MnuStazioneConnetti_Click(Nothing, EventArgs.Empty)
                  Assert.Equal(FrmMain.ReaderStato.Connesso, f.Stato)
                  Assert.True(Attendi(Function() Lettura(f, 234567)?.Stato = "MAN", 30), f.Log.Text)
                  ' Stazione → Reset closes the port and connects again.
                  f.MnuStazioneReset_Click(Nothing, EventArgs.Empty)
                  Assert.True(f.SiComm.PortOpen)
                  f.MnuStazioneChiudi_Click(Nothing, EventArgs.Empty)
                  Assert.False(f.SiComm.PortOpen)

                  ' Rossi punched every control: classified in 31:15, as the race now knows.
                  Dim rossi = Lettura(f, 123456)
                  Assert.Equal("CLA", rossi.Stato)
                  Assert.Equal(New TimeSpan(0, 31, 15), rossi.TempoFinale)
                  Assert.Equal(Engine.Enums.TypeSituazione.CLA, MyEngine.Instance.Gara.GetAtletaFromCallero(123456).Situazione)
                  ' Verdi missed 32: missing punch.
                  Assert.Contains("Verdi", f.Log.Text)
                  Assert.Contains("PM - Punzonatura Mancante", f.Log.Text)

                  ' Both readings are in the reader file, with their punches.
                  Dim salvato As New FileReader()
                  salvato.ApriFile(ord)
                  Assert.Equal({123456, 234567}, salvato.Dati.Select(Function(t) t.Callero).ToArray())
                  Assert.Equal(2, salvato.Dati(1).NumeroPunzonature)
                  Assert.Equal("CLA", salvato.Dati(0).Stato)

                  ' Sending readings to the web server is for the Ultimate edition: the refusing
                  ' licence keeps it off although the settings ask for it.
                  Attendi(Function() False, 1)
                  Assert.DoesNotContain(Richieste, Function(r) r(0) = "/cardin.html")
              End Sub)
    End Sub

    <Fact>
    Public Sub UnaCardFuoriGaraSiAssegnaAUnAtletaEVieneInviataAlServer()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim ord = NuovoFileLetture(NuovaGara())
                  Apri(f, ord)
                  Stazione("no=999999 start=10:02:00 finish=10:45:00 punches=31@10:10:00,32@10:20:00,33@10:30:00")
                  ' The card edit opens for the unknown card: Bianchi (bib 103) gets it.
                  Dim modifica As Func(Of Form, Boolean) =
                      Function(d)
                          Dim m = TryCast(d, FrmModifica)
                          If m Is Nothing Then Return False
                          Assert.Equal("999999", m.txtNuovaCard.Text)
                          m.txtPettorale.Text = "103"
                          GetType(FrmModifica).GetMethod("CaricaPettorale", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(m, Nothing)
                          m.cmdModifica.PerformClick()
                          Return True
                      End Function
                  Using r As New Risponditore(modifica)
                      f.MnuStazioneConnetti_Click(Nothing, EventArgs.Empty)
                      Assert.True(Attendi(Function() Lettura(f, 999999)?.Stato = "CLA", 30), f.Log.Text)
                  End Using
                  f.MnuStazioneChiudi_Click(Nothing, EventArgs.Empty)

                  Assert.Contains("Modifica Atleta 'Bianchi Anna' Card: da 0 a 999999", f.Log.Text)
                  Assert.Equal(999999, MyEngine.Instance.Gara.GetAtletaFromCallero(999999).CalleRo)
                  Dim salvato As New FileReader()
                  salvato.ApriFile(ord)
                  Assert.Equal("999999", salvato.Modifiche.Single().NewValue)
                  ' The change went to the main program's web server as a POST.
                  Dim invio = Richieste.Where(Function(x) x(0) = "/update.html").ToList()
                  Assert.Single(invio)
                  Assert.Contains("999999", invio(0)(1))
              End Sub)
    End Sub

    <Fact>
    Public Sub LaVersioneDemoLeggeAlPiuUndiciCardPerSessione()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim carte = Enumerable.Range(0, 12).Select(Function(i) String.Format("no={0} start=10:00:00 finish=10:30:00", 300001 + i)).ToArray()
                  Using r As New Risponditore(Function(d) SceltaFile(d, Path.Combine(Root, Guid.NewGuid().ToString("N") & ".ord")) OrElse TypeOf d Is FrmImpostazioni AndAlso Conferma(DirectCast(d, FrmImpostazioni)))
                      f.MnuFileNuovo_Click(Nothing, EventArgs.Empty)
                      Stazione(carte)
                      f.MnuStazioneConnetti_Click(Nothing, EventArgs.Empty)
                      Assert.True(Attendi(Function() r.Messaggi.Count > 0, 40), f.Log.Text)
                      Assert.Equal("Raggiunto limite massimo letture per la versione Test.", r.Messaggi(0))
                      f.MnuStazioneChiudi_Click(Nothing, EventArgs.Empty)
                      Assert.Equal(11, f.FileGara.Dati.Count)
                      Assert.Null(Lettura(f, 300012))
                      ' A new file starts the count again.
                      f.MnuFileNuovo_Click(Nothing, EventArgs.Empty)
                      Assert.Equal(0, f.indexDati)
                  End Using
              End Sub)
    End Sub

    Private Shared Function Conferma(d As FrmImpostazioni) As Boolean
        d.CmdOk.PerformClick()
        Return True
    End Function

    Private Shared Function Annulla(d As Form) As Boolean
        d.Close()
        Return True
    End Function

    <Fact>
    Public Sub FileNuovoApriSalvaDelleLetture()
        RunUi(Sub()
                  Dim f = Principale()
                  ' Nuovo: the chosen file is written with the configuration confirmed.
                  Dim nuovo = Path.Combine(Root, "nuovo.ord")
                  Using r As New Risponditore(Function(d) SceltaFile(d, nuovo) OrElse TypeOf d Is FrmImpostazioni AndAlso Conferma(DirectCast(d, FrmImpostazioni)))
                      f.MnuFileNuovo_Click(Nothing, EventArgs.Empty)
                  End Using
                  Assert.True(File.Exists(nuovo))
                  Assert.Equal(FrmMain.ReaderStato.FileAperto, f.Stato)
                  Assert.Equal("Obterex Reader - " & nuovo, f.Text)

                  ' Apri: the readings of an existing file, which is locked while open.
                  Dim t As New DatiSITempi With {.Callero = 555555, .TempoArrivoSportIdent = New TimeSpan(10, 20, 0)}
                  Dim ord = NuovoFileLetture(Nothing, t)
                  Apri(f, ord)
                  Assert.Equal(555555, f.FileGara.Dati.Single().Callero)
                  Assert.True(File.Exists(ord & ".lock"))
                  Assert.EndsWith(Path.GetFileName(ord), f.Text)

                  ' Salva: the file is written again, with a backup copy.
                  f.FileGara.Dati.Clear()
                  f.MnuFileSalva_Click(Nothing, EventArgs.Empty)
                  Dim letto As New FileReader()
                  letto.ApriFile(ord)
                  Assert.Empty(letto.Dati)
                  Assert.True(File.Exists(Path.Combine(f.CartellaBackup, Path.GetFileNameWithoutExtension(ord) & ".bak1")))
              End Sub)
    End Sub

    <Fact>
    Public Sub InUnaGaraScoreContaOgniPunzonaturaDellaCard()
        RunUi(Sub()
                  Dim f = Principale()
                  Apri(f, NuovoFileLetture(NuovaGara(Engine.Enums.TypeGara.Score)))
                  ' 40 is no control of the course; 31, 32 and 33 come after it.
                  Stazione("no=123456 start=10:00:00 finish=10:31:15 punches=40@10:02:00,31@10:05:00,32@10:12:30,33@10:20:00")
                  f.MnuStazioneConnetti_Click(Nothing, EventArgs.Empty)
                  Assert.True(Attendi(Function() Lettura(f, 123456)?.Stato = "CLA", 30), f.Log.Text)
                  f.MnuStazioneChiudi_Click(Nothing, EventArgs.Empty)
                  Assert.Equal(30, Lettura(f, 123456).Punti)
              End Sub)
    End Sub

    <Fact>
    Public Sub LaConfigurazioneConfermataDaConnessoLasciaLaStazioneConnessa()
        RunUi(Sub()
                  Dim f = Principale()
                  Apri(f, NuovoFileLetture(NuovaGara()))
                  Stazione()
                  f.MnuStazioneConnetti_Click(Nothing, EventArgs.Empty)
                  Using r As New Risponditore(Function(d) TypeOf d Is FrmImpostazioni AndAlso Conferma(DirectCast(d, FrmImpostazioni)))
                      f.MnuModficaConfig_Click(Nothing, EventArgs.Empty)
                  End Using
                  Assert.Equal(FrmMain.ReaderStato.Connesso, f.Stato)
                  Assert.True(f.MnuStazioneChiudi.Enabled)
                  f.MnuStazioneChiudi_Click(Nothing, EventArgs.Empty)
              End Sub)
    End Sub

    <Fact>
    Public Sub ApriAnnullatoSuUnFileInUsoLasciaBloccatoIlFileAperto()
        RunUi(Sub()
                  Dim f = Principale()
                  Dim aperto = NuovoFileLetture(Nothing)
                  Apri(f, aperto)
                  Dim inUso = NuovoFileLetture(Nothing)
                  File.WriteAllText(inUso & ".lock", "1")
                  Using r As New Risponditore(Function(d) SceltaFile(d, inUso) OrElse TypeOf d Is frmMessaggioLock AndAlso Annulla(d))
                      f.MnuFileApri_Click(f.MnuFileApri, EventArgs.Empty)
                  End Using
                  Assert.EndsWith(Path.GetFileName(aperto), f.Text)
                  Assert.True(File.Exists(aperto & ".lock"))
              End Sub)
    End Sub

End Class
