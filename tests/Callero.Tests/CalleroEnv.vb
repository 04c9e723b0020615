Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports callero
Imports Obterex
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Points the data folders and the stand-in printer at a temp folder before the engine is touched,
''' builds a small race and runs every test on one UI thread, where the program's main window (its
''' default instance) is opened once, licence message included.
''' </summary>
Friend Module CalleroEnv
    Friend ReadOnly Root As String = NuovaRadice()
    Friend ReadOnly Stampe As String = Path.Combine(Root, "stampe")
    Private UiThread As Thread
    Private ReadOnly Azioni As New BlockingCollection(Of Action)

    Private Function NuovaRadice() As String
        Dim r = Path.Combine(Path.GetTempPath(), "callero-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(r, "tmp"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("HOME", r)
        Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(r, "tmp"))
        Environment.SetEnvironmentVariable("VB6PRINTER_PNG_DIR", Path.Combine(r, "stampe"))
        Return r
    End Function

    ''' <summary>The program's main window, shown on the first call as the program's start shows it.</summary>
    Friend Function Principale() As FrmMain
        Dim f = callero.My.MyProject.Forms.FrmMain
        If Not f.Visible Then
            Using r As New Risponditore()
                f.Show()
                Attendi(Function() r.Messaggi.Count > 0, 10)
            End Using
        End If
        Return f
    End Function

    ''' <summary>
    ''' A race saved as .og4: course A (31-32-33), category M21 on it, start 10:00; Rossi (bib 101)
    ''' with card 123456; a trial card of M21 when given.
    ''' </summary>
    Friend Function NuovaGara(Optional prova As Integer = 0) As String
        Dim file = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".og4")
        Dim max = MyEngine.Instance.MaxAtleti
        MyEngine.Instance.MaxAtleti = 10
        MyEngine.Instance.NuovoProgetto(file, TypeProgetto.SingleDay)
        Dim p = MyEngine.Instance.Progetto
        p.Gara = p.CreaNuovaGara()
        Dim g = p.Gara
        g.DescrizioneGara = "Prova"
        g.TempoPartenza = New TimeSpan(10, 0, 0)
        Dim per As New DatiPercorso With {.Nome = "A", .NumeroPunti = 3}
        per.SequenzaPunti(0) = 31
        per.SequenzaPunti(1) = 32
        per.SequenzaPunti(2) = 33
        g.AddPercorso(per)
        g.AddCategoria(New DatiCategoria With {.Nome = "M21", .Percorso = "A"})
        If prova <> 0 Then g.CategorieProva(prova) = "M21"
        g.AddAtleta(New DatiAtleta With {.Cognome = "Rossi", .Nome = "Anna", .Pettorale = 101, .CalleRo = 123456, .Categoria = "M21", .Situazione = TypeSituazione.PAR})
        MyEngine.Instance.SalvaProgetto()
        MyEngine.Instance.ChiudiProgetto()
        MyEngine.Instance.MaxAtleti = max
        Return file
    End Function

    ''' <summary>
    ''' A Si-Card file on port COM1 at 38400, with the race file and the printer when given; web: the
    ''' race comes from the main program's web server.
    ''' </summary>
    Friend Function NuovoFile(gara As String, Optional stampante As String = Nothing, Optional web As Boolean = False) As String
        Dim fc As New FileCallero With {.Port = "COM1", .UsaFileObterex = gara IsNot Nothing OrElse web, .NomeFileObterex = If(gara, ""),
                                        .UsaWebServer = web, .UsaStampante = stampante IsNot Nothing, .Stampante = If(stampante, "")}
        Dim file = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".osc")
        fc.SalvaFile(file)
        Return file
    End Function

    ''' <summary>The station's data file with these card lines; none at all means no station.</summary>
    Friend Sub Stazione(ParamArray carte As String())
        Dim dati = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(dati, {"station no=1 mode=2 extended=1"}.Concat(carte.Select(Function(c) "card " & c)))
        Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", dati)
    End Sub

    ''' <summary>Opens a file through File → Apri, its dialog answered with the path.</summary>
    Friend Sub Apri(f As FrmMain, file As String, Optional gestore As Func(Of Form, Boolean) = Nothing)
        Using r As New Risponditore(Function(d) SceltaFile(d, file) OrElse (gestore IsNot Nothing AndAlso gestore(d)))
            f.MnuFileApri.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Runs the action within two minutes on the one STA thread of all the tests; windows other than
    ''' the main one are closed after.
    ''' </summary>
    Friend Sub RunUi(action As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each a In Azioni.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim errore As Exception = Nothing
        Using fatto As New ManualResetEventSlim
            Azioni.Add(Sub()
                           Try
                               action()
                           Catch ex As Exception
                               errore = ex
                           Finally
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is FrmMain).ToList()
                                   f.Close()
                               Next
                               fatto.Set()
                           End Try
                       End Sub)
            If Not fatto.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread still running")
        End Using
        If errore IsNot Nothing Then Throw New TargetInvocationException(errore)
    End Sub

    ''' <summary>Lets the window's timers run until the condition holds, at most the given seconds.</summary>
    Friend Function Attendi(condizione As Func(Of Boolean), secondi As Integer) As Boolean
        Dim limite = DateTime.Now.AddSeconds(secondi)
        While Not condizione() AndAlso DateTime.Now < limite
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return condizione()
    End Function

    ''' <summary>Types the file name into Mono's own open or save dialog and confirms it.</summary>
    Friend Function SceltaFile(f As Form, percorso As String) As Boolean
        Dim dlg = TryCast(Proprietario(f), FileDialog)
        If dlg Is Nothing Then Return False
        Dim campo = Function(nome As String) GetType(FileDialog).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
        DirectCast(campo("fileNameComboBox"), ComboBox).Text = percorso
        DirectCast(campo("openSaveButton"), Button).PerformClick()
        Return True
    End Function

    ''' <summary>The common dialog (file, print) that Mono's dialog window belongs to.</summary>
    Friend Function Proprietario(f As Form) As Object
        Return f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
    End Function

    ''' <summary>A local listener on a free port that serves this file at /gara.og4, keeping the paths asked for.</summary>
    Friend Function ServerGara(gara As String, richieste As ConcurrentQueue(Of String)) As HttpListener
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim porta = DirectCast(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim server As New HttpListener()
        server.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", porta))
        server.Start()
        Dim t As New Thread(Sub()
                                While server.IsListening
                                    Try
                                        Dim c = server.GetContext()
                                        richieste.Enqueue(c.Request.Url.AbsolutePath)
                                        c.Response.StatusCode = If(c.Request.Url.AbsolutePath = "/gara.og4", 200, 404)
                                        If c.Response.StatusCode = 200 Then
                                            Dim dati = File.ReadAllBytes(gara)
                                            c.Response.OutputStream.Write(dati, 0, dati.Length)
                                        End If
                                        c.Response.Close()
                                    Catch
                                    End Try
                                End While
                            End Sub) With {.IsBackground = True}
        t.Start()
        Return server
    End Function
End Module

''' <summary>
''' While alive, answers the program's modal windows: first the test's handler, then message boxes
''' with the given answer (their texts are kept) and the print dialog with Ok.
''' </summary>
Friend Class Risponditore
    Implements IDisposable

    Private WithEvents Timer As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly Gestore As Func(Of Form, Boolean)
    Public ReadOnly Messaggi As New List(Of String)
    Public Risposta As DialogResult = DialogResult.No

    Public Sub New(Optional gestore As Func(Of Form, Boolean) = Nothing)
        Me.Gestore = gestore
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse f.IsDisposed Then Continue For
            If Gestore IsNot Nothing AndAlso Gestore(f) Then Continue For
            Dim testo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If testo IsNot Nothing Then
                Messaggi.Add(CStr(testo.GetValue(f)))
                f.DialogResult = Risposta
                f.Close()
            ElseIf TypeOf CalleroEnv.Proprietario(f) Is PrintDialog Then
                DirectCast(f.AcceptButton, Button).PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
