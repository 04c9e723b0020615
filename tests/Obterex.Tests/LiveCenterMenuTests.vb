Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Net
Imports Xunit

''' <summary>
''' The Live Center window (017) hosted by the main window's Live Center menu.
''' </summary>
Public Class LiveCenterMenuTests

    ''' <summary>
    ''' Under the refusing licence the menu says the function needs Ultimate and opens nothing. The
    ''' window it hosts past that check, fed a SIRAP frame on 127.0.0.1, hands the start, radio and
    ''' finish punches of a card to the menu's punch handler, which applies them to its runner.
    ''' </summary>
    <Fact>
    Public Sub LiveCenter_PunzonatureSirapApplicateAllaGara_MenuRifiutatoSenzaLicenza()
        Dim a As DatiAtleta = Nothing
        Dim messaggi, finestre As Integer
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.Partenza)
                        g.TempoPartenza = New TimeSpan(10, 0, 0)
                        g.TipoTempoPartenza = TypePartenza.Sportident
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        a = Atleta(g, "Rossi", "M21")
                        a.CalleRo = 200
                        Dim prima = r.Messaggi.Count
                        Scegli(main, main.mnuImportaLiveCenter)
                        messaggi = r.Messaggi.Count - prima
                        finestre = main.MdiChildren.Length

                        Dim l As New TcpListener(IPAddress.Loopback, 0)
                        l.Start()
                        g.LiveCenter.UseSirap = True
                        g.LiveCenter.SirapPort = CType(l.LocalEndpoint, IPEndPoint).Port
                        l.Stop()
                        Using lc As New LiveCenter.FrmMainLiveCenter(g.LiveCenter, False)
                            Dim gestore = GetType(frmMain).GetMethod("LiveCenterPunch", BindingFlags.NonPublic Or BindingFlags.Instance)
                            AddHandler lc.OnPunch, CType([Delegate].CreateDelegate(GetType(LiveCenter.FrmMainLiveCenter.DPunch), main, gestore), LiveCenter.FrmMainLiveCenter.DPunch)
                            lc.Show()
                            Dim t As New DatiSITempi With {.Callero = 200, .TempoPartenzaSportident = New TimeSpan(10, 1, 0),
                                                           .TempoArrivoSportIdent = New TimeSpan(10, 30, 0), .NumeroPunzonature = 1}
                            t.CodicePunto(0) = 33
                            t.TempoSplit(0) = New TimeSpan(10, 7, 0)
                            Dim sirap As New Sirap("127.0.0.1", g.LiveCenter.SirapPort, 10, 2, False, TimeSpan.Zero)
                            sirap.AddTime(t)
                            Dim sw = Stopwatch.StartNew()
                            While a.TempoArrivo = TimeSpan.Zero AndAlso sw.Elapsed < TimeSpan.FromSeconds(30)
                                Application.DoEvents()
                                Thread.Sleep(20)
                            End While
                            sirap.Stop()
                            lc.Close()
                        End Using
                    End Sub)
        Assert.Equal(1, messaggi)
        Assert.Equal(0, finestre)
        Assert.Equal(TimeSpan.FromMinutes(1), a.TempoPartenza)
        Assert.Equal(New TimeSpan(10, 7, 0), a.PuntiRadio(33))
        Assert.Equal(TimeSpan.FromMinutes(30), a.TempoArrivo)
        Assert.Equal(TimeSpan.FromMinutes(29), a.TempoTotale)
        Assert.Equal(TypeSituazione.CLA, a.Situazione)
    End Sub

End Class
