Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Collections.Concurrent
Imports Obterex.Engine.Dati

''' <summary>
''' Points the program's data folders at a temp folder, runs a test on its own UI thread and
''' answers the program's dialogs.
''' </summary>
Friend Module CronoEnv
    Friend ReadOnly Root As String = NuovaRadice()
    Private UiThread As Thread

    Private Function NuovaRadice() As String
        Dim r = Path.Combine(Path.GetTempPath(), "crono-tests-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("HOME", r)
        Directory.CreateDirectory(Path.Combine(r, "config"))
        Obterex.Langs.LangConfig.Instance.Load()
        Obterex.Langs.LangConfig.Instance.Update()
        Crono.CaricaDizionario()
        Return r
    End Function

    ''' <summary>
    ''' A new main window on an empty data folder, shown so that its Load runs.
    ''' </summary>
    Friend Function ApriFinestra(Optional prima As Action(Of Crono.frmMain) = Nothing) As Crono.frmMain
        Dim main As New Crono.frmMain
        If Directory.Exists(main.CartellaDati) Then Directory.Delete(main.CartellaDati, True)
        If prima IsNot Nothing Then prima(main)
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Friend Function Leggi(file As String) As FileCrono
        Dim f As New FileCrono
        f.LoadXml(file)
        Return f
    End Function

    Private ReadOnly Azioni As New BlockingCollection(Of Action)

    ''' <summary>
    ''' Runs the action within two minutes on the one STA thread of all the tests, as the program's
    ''' UI runs (Mono's WinForms hands async completions to the thread of the first window).
    ''' </summary>
    Friend Sub RunUi(action As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      For Each a In Azioni.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            UiThread.IsBackground = True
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
                               fatto.Set()
                           End Try
                       End Sub)
            If Not fatto.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread still running")
        End Using
        If errore IsNot Nothing Then Throw New TargetInvocationException(errore)
    End Sub

    ''' <summary>
    ''' Types the file name into an open or save dialog (Mono's own file dialog) and confirms it.
    ''' </summary>
    Friend Function SceltaFile(f As Form, percorso As String) As Boolean
        Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim dlg = TryCast(owner?.GetValue(f), FileDialog)
        If dlg Is Nothing Then Return False
        Dim campo = Function(nome As String) GetType(FileDialog).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
        DirectCast(campo("fileNameComboBox"), ComboBox).Text = percorso
        DirectCast(campo("openSaveButton"), Button).PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' A key typed into the control, as the keyboard or a barcode scanner sends it.
    ''' </summary>
    Friend Sub Digita(c As Control, tasto As Keys, Optional carattere As Char = Nothing)
        Dim invoca = Sub(nome As String, args As EventArgs) GetType(Control).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {args})
        invoca("OnKeyDown", New KeyEventArgs(tasto))
        If carattere <> Nothing Then invoca("OnKeyPress", New KeyPressEventArgs(carattere))
    End Sub
End Module

''' <summary>
''' While alive, answers every modal window of the program: first the test's own handler, then
''' message boxes with the given answer (their texts are kept).
''' </summary>
Friend Class Risponditore
    Implements IDisposable

    Private WithEvents Timer As New Windows.Forms.Timer With {.Interval = 100}
    Private ReadOnly Gestore As Func(Of Form, Boolean)
    Public ReadOnly Messaggi As New List(Of String)
    Public ReadOnly Finestre As New List(Of String)
    Public Risposta As DialogResult = DialogResult.Yes
    ''' <summary>Answers for the next message boxes, in order, before Risposta.</summary>
    Public ReadOnly Risposte As New Queue(Of DialogResult)

    Public Sub New(Optional gestore As Func(Of Form, Boolean) = Nothing)
        Me.Gestore = gestore
        Timer.Start()
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible OrElse f.Disposing OrElse f.IsDisposed Then Continue For
            Dim testo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If testo IsNot Nothing Then
                Messaggi.Add(CStr(testo.GetValue(f)))
                f.DialogResult = If(Risposte.Count > 0, Risposte.Dequeue(), Risposta)
                f.Close()
                Continue For
            End If
            If Finestre.LastOrDefault() <> f.GetType().Name Then Finestre.Add(f.GetType().Name)
            If Gestore IsNot Nothing Then Gestore(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
    End Sub
End Class
