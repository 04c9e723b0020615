Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Threading
Imports System.Collections.Concurrent
Imports Obterex
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Shared by the tests of both display programs: points the data and temp folders at a temp
''' folder before the engine is touched, builds and saves small races, and runs each test on one
''' UI thread.
''' </summary>
Friend Module VisualEnv
    Friend ReadOnly Root As String = NuovaRadice()
    Private UiThread As Thread
    Private ReadOnly Azioni As New BlockingCollection(Of Action)

    Private Function NuovaRadice() As String
        Dim r = Path.Combine(Path.GetTempPath(), "visual-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(r, "tmp"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("HOME", r)
        Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(r, "tmp"))
        Avvia()
        Return r
    End Function

    ''' <summary>Names the engine only in a method compiled after the folders above are set.</summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Private Sub Avvia()
        MyEngine.Instance.MaxAtleti = 50
        Obterex.Langs.LangConfig.Instance.Load()
        Obterex.Langs.LangConfig.Instance.Update()
        Global.Visual.CaricaDizionario()
    End Sub

    ''' <summary>
    ''' A single-day race saved as .og4 (course A; M21 with Verdi 35 min and Rossi 40 min, W21
    ''' with Bianchi 50 min), left open in the engine.
    ''' </summary>
    Friend Function NuovaGara() As String
        Dim file = Path.Combine(Root, Guid.NewGuid().ToString("N") & ".og4")
        MyEngine.Instance.NuovoProgetto(file, TypeProgetto.SingleDay)
        Dim p = MyEngine.Instance.Progetto
        p.Gara = p.CreaNuovaGara()
        Dim g = p.Gara
        g.DescrizioneGara = "Coppa Test"
        g.TempoPartenza = New TimeSpan(10, 0, 0)
        Dim per As New DatiPercorso With {.Nome = "A", .NumeroPunti = 1}
        per.SequenzaPunti(0) = 31
        g.AddPercorso(per)
        g.AddCategoria(New DatiCategoria With {.Nome = "M21", .Percorso = "A"})
        g.AddCategoria(New DatiCategoria With {.Nome = "W21", .Percorso = "A"})
        Atleta(g, "M21", "Rossi", 101, 12, 40)
        Atleta(g, "M21", "Verdi", 102, 14, 35)
        Atleta(g, "W21", "Bianchi", 201, 10, 50)
        MyEngine.Instance.SalvaProgetto()
        Return file
    End Function

    Private Sub Atleta(g As DatiGara, cat As String, cognome As String, pettorale As Integer, partenza As Integer, minuti As Integer)
        Dim a As New DatiAtleta With {.Cognome = cognome, .Nome = "Anna", .Categoria = cat, .Pettorale = pettorale, .Societa = "OK Nord"}
        a.TempoPartenza = TimeSpan.FromMinutes(partenza)
        a.TempoArrivo = TimeSpan.FromMinutes(partenza + minuti)
        a.Situazione = TypeSituazione.CLA
        a.NumeroPunti = 1
        a.CodicePunto(0) = 31
        a.TempoSplit(0) = TimeSpan.FromMinutes(1)
        g.AddAtleta(a)
        a.CalcolaTempoTotale(g)
    End Sub

    ''' <summary>
    ''' Runs the action within two minutes on the one STA thread of all the tests (Mono's WinForms
    ''' belongs to the thread of its first window).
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
                               For Each f In Application.OpenForms.Cast(Of Form).ToList()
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

    ''' <summary>
    ''' Answers Mono's own open or save dialog: types the path and confirms it, or cancels the
    ''' dialog when the path is Nothing.
    ''' </summary>
    Friend Sub SceltaFile(f As Form, percorso As String)
        Dim dlg = TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), FileDialog)
        If dlg Is Nothing Then Return
        Dim campo = Function(nome As String) GetType(FileDialog).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
        If percorso Is Nothing Then
            DirectCast(campo("cancelButton"), Button).PerformClick()
        Else
            DirectCast(campo("fileNameComboBox"), ComboBox).Text = percorso
            DirectCast(campo("openSaveButton"), Button).PerformClick()
        End If
    End Sub

    ''' <summary>The pixels of an image, as PNG bytes.</summary>
    Friend Function Pixel(img As Image) As Byte()
        Using m As New MemoryStream
            img.Save(m, Drawing.Imaging.ImageFormat.Png)
            Return m.ToArray()
        End Using
    End Function
End Module

''' <summary>
''' While alive, answers the program's modal windows: message boxes with the given answer (their
''' texts are kept), any other with the test's handler.
''' </summary>
Friend Class Risponditore
    Implements IDisposable

    Private WithEvents Timer As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly Gestore As Action(Of Form)
    Public ReadOnly Messaggi As New List(Of String)
    Public Risposta As DialogResult = DialogResult.OK

    Public Sub New(Optional gestore As Action(Of Form) = Nothing)
        Me.Gestore = gestore
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse f.IsDisposed Then Continue For
            Dim testo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If testo IsNot Nothing Then
                Messaggi.Add(CStr(testo.GetValue(f)))
                f.DialogResult = Risposta
                f.Close()
            ElseIf Gestore IsNot Nothing Then
                Gestore(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
