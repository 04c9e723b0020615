Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports Obterex.CReader
Imports Obterex
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Points the data folders at a temp folder before the engine is touched, listens on a free local
''' port as the main program's web server, writes the reader's settings (web server on that port,
''' card edit on unknown cards), builds a small race and runs every test on one UI thread, where the
''' program's main window (its default instance) is opened once, licence message included.
''' </summary>
Friend Module CReaderEnv
    Friend ReadOnly Root As String = NuovaRadice()
    Friend ReadOnly Richieste As New ConcurrentQueue(Of String())
    Private Listener As HttpListener
    Private UiThread As Thread
    Private ReadOnly Azioni As New BlockingCollection(Of Action)
    Friend Messaggi As New List(Of String)

    Private Function NuovaRadice() As String
        Dim r = Path.Combine(Path.GetTempPath(), "creader-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(r, "tmp"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("HOME", r)
        Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(r, "tmp"))
        Return r
    End Function

    ''' <summary>Records each request as {path, body} and answers 200.</summary>
    Private Function Ascolta() As String
        Dim l As New System.Net.Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim porta = DirectCast(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim url = String.Format("http://127.0.0.1:{0}/", porta)
        Listener = New HttpListener()
        Listener.Prefixes.Add(url)
        Listener.Start()
        Dim t As New Thread(Sub()
                                While Listener.IsListening
                                    Try
                                        Dim c = Listener.GetContext()
                                        Using rd As New StreamReader(c.Request.InputStream)
                                            Richieste.Enqueue({c.Request.Url.AbsolutePath, rd.ReadToEnd()})
                                        End Using
                                        c.Response.StatusCode = 200
                                        c.Response.Close()
                                    Catch
                                    End Try
                                End While
                            End Sub) With {.IsBackground = True}
        t.Start()
        Return url
    End Function

    ''' <summary>The program's main window, opened on the first call as Module1.Main opens it.</summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Friend Function Principale() As FrmMain
        Dim f = Obterex.CReader.My.MyProject.Forms.FrmMain
        If Not f.Visible Then
            Dim o As New Opzioni With {.AbilitaWebServer = True, .WebServer = Ascolta(), .ApriModificaCallero = True, .AutoLog = False}
            o.SalvaFile(f.FileOpzioni)
            Using r As New Risponditore()
                f.Show()
                Attendi(Function() r.Messaggi.Count > 0, 10)
                Messaggi = r.Messaggi
            End Using
        End If
        Return f
    End Function

    ''' <summary>
    ''' A race saved as .og4: course A (31-32-33), category M21 on it, start 10:00; Rossi (bib 101)
    ''' with card 123456, Verdi (102) with card 234567, Bianchi (103) with no card. In a score race
    ''' each control is worth 10 points.
    ''' </summary>
    Friend Function NuovaGara(Optional tipo As TypeGara = TypeGara.Normale) As String
        Dim file = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".og4")
        Dim max = MyEngine.Instance.MaxAtleti
        MyEngine.Instance.MaxAtleti = 10
        MyEngine.Instance.NuovoProgetto(file, TypeProgetto.SingleDay)
        Dim p = MyEngine.Instance.Progetto
        p.Gara = p.CreaNuovaGara()
        Dim g = p.Gara
        g.DescrizioneGara = "Prova"
        g.TempoPartenza = New TimeSpan(10, 0, 0)
        g.TipoGara = tipo
        Dim per As New DatiPercorso With {.Nome = "A", .NumeroPunti = 3}
        per.SequenzaPunti(0) = 31
        per.SequenzaPunti(1) = 32
        per.SequenzaPunti(2) = 33
        If tipo = TypeGara.Score Then per.PuntiScore = {10, 10, 10}
        g.AddPercorso(per)
        g.AddCategoria(New DatiCategoria With {.Nome = "M21", .Percorso = "A"})
        For Each a In {New DatiAtleta With {.Cognome = "Rossi", .Pettorale = 101, .CalleRo = 123456},
                       New DatiAtleta With {.Cognome = "Verdi", .Pettorale = 102, .CalleRo = 234567},
                       New DatiAtleta With {.Cognome = "Bianchi", .Pettorale = 103}}
            a.Nome = "Anna"
            a.Categoria = "M21"
            a.Situazione = TypeSituazione.PAR
            g.AddAtleta(a)
        Next
        MyEngine.Instance.SalvaProgetto()
        MyEngine.Instance.ChiudiProgetto()
        MyEngine.Instance.MaxAtleti = max
        Return file
    End Function

    ''' <summary>A reader file for the SportIdent station, with the race file when given.</summary>
    Friend Function NuovoFileLetture(gara As String, ParamArray letture As DatiSITempi()) As String
        Dim fr As New FileReader With {.Sistema = TypeSistemaReader.SportIdent, .BaudRate = "38400", .TempoPartenza = New TimeSpan(10, 0, 0)}
        fr.UsaFileObterex = gara IsNot Nothing
        fr.NomeFileObterex = If(gara, "")
        fr.Dati.AddRange(letture)
        Dim file = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".ord")
        fr.SalvaFile(file)
        Return file
    End Function

    ''' <summary>The station's data file: these card lines, one a line.</summary>
    Friend Sub Stazione(ParamArray carte As String())
        Dim dati = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllLines(dati, {"station no=1 mode=2 extended=1"}.Concat(carte.Select(Function(c) "card " & c)))
        Environment.SetEnvironmentVariable("OBTEREX_STATION_FILE", dati)
    End Sub

    ''' <summary>Opens a reader file through File → Apri, its dialog answered with the path.</summary>
    Friend Sub Apri(f As FrmMain, file As String)
        Using r As New Risponditore(Function(d) SceltaFile(d, file))
            f.MnuFileApri_Click(f.MnuFileApri, EventArgs.Empty)
        End Using
    End Sub

    ''' <summary>
    ''' Runs the action within two minutes on the one STA thread of all the tests (Mono's WinForms
    ''' belongs to the thread of its first window); windows other than the main one are closed after.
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
        Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim dlg = TryCast(owner?.GetValue(f), FileDialog)
        If dlg Is Nothing Then Return False
        Dim campo = Function(nome As String) GetType(FileDialog).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
        DirectCast(campo("fileNameComboBox"), ComboBox).Text = percorso
        DirectCast(campo("openSaveButton"), Button).PerformClick()
        Return True
    End Function
End Module

''' <summary>
''' While alive, answers the program's modal windows: first the test's handler, then message boxes
''' with the given answer (their texts are kept).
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
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
