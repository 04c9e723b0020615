Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Collections.Concurrent
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Xunit

''' <summary>
''' The stopwatch's jobs, each through the main window's own buttons, menus and dialogs.
''' </summary>
Public Class CronoTests

    Private Shared Function TimeCfg(main As Crono.frmMain) As String
        Return Path.Combine(main.CartellaDati, "time.cfg")
    End Function

    <Fact>
    Public Sub IlProgrammaSiAvviaFinoAllaFinestraPrincipale()
        Dim dir = Path.Combine(Root, "avvio")
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "crono.exe") & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(dir, "config")
        psi.EnvironmentVariables("HOME") = dir
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Try
                Dim trovata = False
                Dim limite = DateTime.Now.AddMinutes(1)
                While Not trovata AndAlso DateTime.Now < limite AndAlso Not p.HasExited
                    Threading.Thread.Sleep(500)
                    ' The main window's Load makes the data folder; then the window is on screen.
                    If Not Directory.Exists(Path.Combine(dir, "config")) OrElse Directory.GetDirectories(Path.Combine(dir, "config"), "*Crono4", SearchOption.AllDirectories).Length = 0 Then Continue While
                    Dim x As New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^Obterex Crono$""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
                    Using s = Process.Start(x)
                        trovata = Not String.IsNullOrEmpty(s.StandardOutput.ReadLine())
                        s.WaitForExit()
                    End Using
                End While
                Assert.True(trovata)
                Assert.False(p.HasExited)
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TreSplitDuePettoraliUnAnnulloSalvatiInOc2()
        RunUi(Sub()
                  Dim oc2 = Path.Combine(Root, "gara.oc2")
                  Using r As New Risponditore(Function(f) SceltaFile(f, oc2))
                      Dim main = ApriFinestra()
                      main.MnuAutoSaveLog.PerformClick()
                      main.CmdStart.PerformClick()
                      For i = 1 To 3
                          main.CmdSplint.PerformClick()
                      Next
                      ' No file chosen yet: the splits go to time.cfg without asking for one.
                      Assert.Empty(r.Finestre)
                      Assert.Equal(3, Leggi(TimeCfg(main)).Tempi.Count)

                      main.MnuSalvaConNome.PerformClick()
                      main._TxtPettorale_0.Text = "101"
                      main._CmdSalva_0.PerformClick()
                      main._TxtPettorale_1.Text = "102"
                      main._CmdSalva_1.PerformClick()
                      main._CmdCancella_2.PerformClick()
                      Assert.Equal("---", main._TxtPettorale_2.Text)
                      Assert.True(main._CmdModifica_2.Visible)
                      main.MnuSalva.PerformClick()

                      Dim gara = Leggi(oc2)
                      Assert.Equal({101, 102, -1}, gara.Tempi.Select(Function(t) t.Pettorale))
                      Assert.True(gara.GaraAperta)
                      ' Each bib saved also copied the race to the file and its log beside it.
                      Assert.Contains("Pettorale: 0102", File.ReadAllText(Path.ChangeExtension(oc2, "rtf")))

                      ' A bib that is not a number is refused.
                      main.MnuNuovo.PerformClick()
                      main.CmdStart.PerformClick()
                      main.CmdSplint.PerformClick()
                      main._TxtPettorale_0.Text = "1x"
                      main._CmdSalva_0.PerformClick()
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("Controllare il pettorale"))
                      Assert.True(main._CmdSalva_0.Enabled)

                      main.CmdStop.PerformClick()
                      Assert.False(Leggi(oc2).GaraAperta)
                      Assert.True(main.CmdStart.Enabled)
                      main.Close()
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' A local web server in place of the main program's: records each request's path and query.
    ''' </summary>
    Private Class Server
        Implements IDisposable
        Private ReadOnly Listener As New HttpListener
        Public ReadOnly Richieste As New BlockingCollection(Of String)
        Public ReadOnly Indirizzo As String

        Public Sub New()
            Dim t As New TcpListener(IPAddress.Loopback, 0)
            t.Start()
            Indirizzo = String.Format("http://127.0.0.1:{0}/", CType(t.LocalEndpoint, IPEndPoint).Port)
            t.Stop()
            Listener.Prefixes.Add(Indirizzo)
            Listener.Start()
            Dim th As New Threading.Thread(Sub()
                                               Try
                                                   While True
                                                       Dim c = Listener.GetContext()
                                                       Richieste.Add(c.Request.RawUrl)
                                                       c.Response.Close(Text.Encoding.ASCII.GetBytes("ok"), False)
                                                   End While
                                               Catch ex As Exception
                                               End Try
                                           End Sub)
            th.IsBackground = True
            th.Start()
        End Sub

        Public Function Prossima() As String
            Dim s As String = Nothing
            Richieste.TryTake(s, TimeSpan.FromSeconds(15))
            ' Lets the sender finish with this item before the next is queued.
            Threading.Thread.Sleep(300)
            Return s
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Listener.Close()
        End Sub
    End Class

    <Fact>
    Public Sub OgniPettoraleVaAlWebServerAncheDopoUnTimeCfgIlleggibile()
        RunUi(Sub()
                  Using srv As New Server
                      Using r As New Risponditore(Function(f)
                                                      Dim w = TryCast(f, Crono.FrmImpostaWebServer)
                                                      If w Is Nothing Then Return False
                                                      w.chkAbilitaWebServer.Checked = True
                                                      w.txtWebServer.Text = srv.Indirizzo
                                                      w.cmdOk.PerformClick()
                                                      Return True
                                                  End Function)
                          ' A time.cfg of another version stops Load's reading part way.
                          Dim main = ApriFinestra(Sub(m) File.WriteAllText(TimeCfg(m), "<opzioni version=""0.1""/>"))
                          main.mnuImpostazioniServer.PerformClick()
                          main.CmdStart.PerformClick()
                          main.CmdSplint.PerformClick()
                          main.CmdSplint.PerformClick()

                          main._TxtPettorale_0.Text = "7"
                          main._CmdSalva_0.PerformClick()
                          Dim primo = srv.Prossima()
                          ' Edited and cancelled: the cancellation of bib 7 is sent.
                          main._CmdModifica_0.PerformClick()
                          main._CmdCancella_0.PerformClick()
                          Dim annullo = srv.Prossima()
                          ' In start mode the split goes to the start page.
                          main.mnuModPartenza.PerformClick()
                          Assert.True(main.lblStartMode.Visible)
                          main._TxtPettorale_1.Text = "8"
                          main._CmdSalva_1.PerformClick()
                          Dim partenza = srv.Prossima()

                          Dim tempi = Leggi(TimeCfg(main)).Tempi
                          Dim t0 = Utils.Instance.TsToString(tempi(0).Tempo)
                          Assert.Equal("/cronofinish.html?pett=7&time=" & t0 & "&type=0&abs=0", primo)
                          Assert.Equal("/cronofinish.html?pett=7&time=" & t0 & "&type=1&abs=0", annullo)
                          Assert.Equal("/cronostart.html?pett=8&time=" & Utils.Instance.TsToString(tempi(1).Tempo) & "&type=0&abs=0", partenza)

                          ' The queue window tests the server and shows the empty queue.
                          main.mnuWebServer.PerformClick()
                          Assert.Equal("/ORServer.raceinfo.jsp", srv.Prossima())
                          Dim coda = Application.OpenForms.OfType(Of Crono.FrmWebServer).Single()
                          Dim limite = DateTime.Now.AddSeconds(15)
                          While Not coda.lblTest.Text.Contains(srv.Indirizzo) AndAlso DateTime.Now < limite
                              Application.DoEvents()
                          End While
                          Assert.Contains(srv.Indirizzo, coda.lblTest.Text)
                          coda.cmdVerificaCoda.PerformClick()
                          Assert.Equal("0", coda.lblQueue.Text)
                          main.Close()
                      End Using
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub IlNuovoTempoDiPartenzaSpostaOgniSplitEQuelloUgualeNessuno()
        RunUi(Sub()
                  Dim oc2 = Path.Combine(Root, "partenza.oc2")
                  Dim gara As New FileCrono With {.GaraAperta = True, .TempoPartenza = Date.Today.AddDays(-1).AddHours(10).AddMilliseconds(500)}
                  For Each s In {65, 130}
                      gara.Tempi.Add(New DatiTempo(gara.GetNextId()) With {.Pettorale = s, .Tempo = TimeSpan.FromSeconds(s)})
                  Next
                  Using w = gara.GetWriter(oc2)
                      gara.ToXml(w)
                  End Using
                  Dim cambia = False
                  Using r As New Risponditore(Function(f)
                                                  If SceltaFile(f, oc2) Then Return True
                                                  Dim t = TryCast(f, Crono.FrmTempo)
                                                  If t Is Nothing Then Return False
                                                  If cambia Then
                                                      t.txtOra.Value = 9
                                                      t.txtMin.Value = 59
                                                      t.txtSec.Value = 0
                                                  End If
                                                  t.CmdOk.PerformClick()
                                                  Return True
                                              End Function)
                      Dim main = ApriFinestra()
                      main.MnuFileApri.PerformClick()
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("Far ripartire il tempo?"))
                      Assert.Equal("00:01:05.0", main._LblTime_0.Text)

                      main.TempoPartenzaToolStripMenuItem.PerformClick()
                      Assert.DoesNotContain(r.Messaggi, Function(m) m.Contains("Alcuni tempi"))
                      Assert.Equal("00:01:05.0", main._LblTime_0.Text)

                      cambia = True
                      main.TempoPartenzaToolStripMenuItem.PerformClick()
                      Dim letta = Leggi(oc2)
                      Assert.Equal({125.0, 190.0}, letta.Tempi.Select(Function(t) t.Tempo.TotalSeconds))
                      Assert.Equal(gara.TempoPartenza.AddMinutes(-1), letta.TempoPartenza)
                      Assert.Equal("00:02:05.0", main._LblTime_0.Text)
                      main.Close()
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' A race left open is reloaded at start; answered No to "Far ripartire il tempo?", it is
    ''' closed and the stopwatch stays stopped.
    ''' </summary>
    <Fact>
    Public Sub UnaGaraNonChiusaRicaricataSenzaRipartireRestaFerma()
        RunUi(Sub()
                  Using r As New Risponditore()
                      r.Risposte.Enqueue(DialogResult.Yes)
                      r.Risposta = DialogResult.No
                      Dim main = ApriFinestra(Sub(m)
                                                  Dim gara As New FileCrono With {.GaraAperta = True, .TempoPartenza = Date.Now.AddHours(-1)}
                                                  Using w = gara.GetWriter(TimeCfg(m))
                                                      gara.ToXml(w)
                                                  End Using
                                              End Sub)
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("Far ripartire il tempo?"))
                      Assert.False(Leggi(TimeCfg(main)).GaraAperta)
                      Assert.False(main.Timer1.Enabled)
                      Assert.True(main.CmdStart.Enabled)
                      Assert.False(main.CmdSplint.Enabled)
                      main.Close()
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub IlBarcodePrendeSplitEPettoraliConIlCarattereScelto()
        RunUi(Sub()
                  Using r As New Risponditore(Function(f)
                                                  Dim o = TryCast(f, Crono.FrmOptions)
                                                  If o Is Nothing Then Return False
                                                  o.txtCarattere.Text = "*"
                                                  o.cmdOk.PerformClick()
                                                  Return True
                                              End Function)
                      Dim main = ApriFinestra()
                      main.mnuOpzioniCaratteri.PerformClick()
                      main.CmdStart.PerformClick()
                      main.cmdBarcode.PerformClick()
                      Digita(main.txtBarcode, Keys.Multiply, "*"c)
                      Digita(main.txtBarcode, Keys.Multiply, "*"c)
                      ' A scanned bib fills the first split without one; a bad reading is reported.
                      main.txtBarcode.Text = "55"
                      Digita(main.txtBarcode, Keys.Enter)
                      main.txtBarcode.Text = "5?"
                      Digita(main.txtBarcode, Keys.Enter)
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("Probabile errore lettura"))
                      ' With "crea tempo" each scanned bib takes a split of its own.
                      main.MnuCreaTempo.PerformClick()
                      For i = 61 To 66
                          main.txtBarcode.Text = CStr(i)
                          Digita(main.txtBarcode, Keys.Enter)
                      Next
                      Assert.Equal({55, -2, 61, 62, 63, 64, 65, 66}, Leggi(TimeCfg(main)).Tempi.Select(Function(t) t.Pettorale))

                      ' The last six are shown; scrolled to the top, the first two.
                      Assert.Equal("3", main._LblProg_0.Text)
                      GetType(ScrollBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.Barra, {New ScrollEventArgs(ScrollEventType.EndScroll, 0)})
                      Assert.Equal("55", main._TxtPettorale_0.Text)
                      Assert.Equal("", main._TxtPettorale_1.Text)
                      Assert.False(main._TxtPettorale_1.Enabled)

                      ' The options are kept for the next start.
                      main.MnuFileEsci.PerformClick()
                      r.Risposta = DialogResult.No
                      Dim dopo As New Crono.frmMain
                      dopo.Show()
                      Assert.Equal("*"c, dopo.Impostazioni.CharSplit)
                      Assert.True(dopo.MnuCreaTempo.Checked)
                      dopo.Close()
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub IDialoghiDeiMenuSiApronoEChiudono()
        RunUi(Sub()
                  Using r As New Risponditore(Function(f)
                                                  Dim ok = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Name.ToLower() = "cmdok")
                                                  If ok IsNot Nothing Then ok.PerformClick() Else f.Close()
                                                  Return True
                                              End Function)
                      Dim main = ApriFinestra()
                      main.MnuHelpInfo.PerformClick()
                      main.mnuLingua.PerformClick()
                      main.TestiMancantiToolStripMenuItem.PerformClick()
                      Assert.Equal({"frmAbout", "FrmLingua", "FrmUtilitaTraduzioni"}, r.Finestre)
                      Assert.True(File.Exists(Obterex.Langs.LangConfig.Instance.ConfigurationFile))
                      main.MnuVisualizzaMostraLog.PerformClick()
                      Assert.True(Application.OpenForms.OfType(Of Crono.FrmLog).Single().Visible)
                      main.Close()
                  End Using
              End Sub)
    End Sub
End Class
