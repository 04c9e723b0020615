Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Points the program's data, configuration and temp folders at a new temp folder before the
''' engine is first touched, runs a test on its own UI thread and answers the program's dialogs.
''' </summary>
Friend Module StartEnv
    Friend ReadOnly Root As String = NuovaRadice()

    Private Function NuovaRadice() As String
        Dim r = Path.Combine(Path.GetTempPath(), "obterex-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(r, "tmp"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(r, "tmp"))
        Return r
    End Function

    ''' <summary>
    ''' Runs the action on a new STA thread, as the program's UI runs, within two minutes.
    ''' </summary>
    Friend Sub RunUi(action As Action)
        Dim errore As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    action()
                                Catch ex As Exception
                                    errore = ex
                                End Try
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        If Not t.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread still running")
        If errore IsNot Nothing Then Throw New TargetInvocationException(errore)
    End Sub

    ''' <summary>
    ''' The main window as Module1.Main makes it (fonts, languages, dictionaries, frmMain, options) in the
    ''' state its Load leaves when no file is named: version, state-change refresh, licence checked,
    ''' menus enabled. Load itself would take the test host's command line for a race file.
    ''' </summary>
    Friend Function ApriFinestra(r As Risponditore) As frmMain
        MyEngine.Instance.ChiudiProgetto()
        Prints.PdfFontResolver.Install()
        Langs.LangConfig.Instance.Load()
        CaricaDizionari()
        Dim main As New frmMain
        ' Each test starts from a new installation's options, whatever an earlier one saved.
        Dim predefinite As New Xml.XmlDocument
        predefinite.LoadXml(New Engine.Dati.DatiOpzioni().ToXml())
        MyEngine.Instance.Opzioni.FromXml(predefinite.DocumentElement)
        MyEngine.Instance.SalvaOpzioni()
        MyEngine.Instance.ApriOpzioni()
        ' A window handle, so that Close runs the window's closing (which saves the options).
        Dim handle = main.Handle
        StrVersione = Evnovo.Utils.Instance.GetVersion(main.GetType().Assembly)
        frmMain.Instance = main
        r.Segui(main)
        main.CambiaStato()
        CaricaChiave()
        main.AbilitazioniMenu()
        Return main
    End Function

    ''' <summary>
    ''' Fills in the race information of File → Nuovo and confirms it.
    ''' </summary>
    Friend Function InfoGara(f As Form, descrizione As String) As Boolean
        Dim frm = TryCast(f, FrmModificaGara)
        If frm Is Nothing Then Return False
        frm.TxtDescrizione.Text = descrizione
        frm.cmdOk.PerformClick()
        Return True
    End Function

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
    Public Risposta As DialogResult = DialogResult.No
    Private ReadOnly Errori As New List(Of Exception)

    Public Sub New(Optional gestore As Func(Of Form, Boolean) = Nothing)
        Me.Gestore = gestore
        AddHandler Application.ThreadException, AddressOf Errore
        Timer.Start()
    End Sub

    Private CambioStato As Engine.Dati.DatiGara.StatoHandler

    ''' <summary>
    ''' As Load does, the window follows the race's state changes until this answerer ends.
    ''' </summary>
    Friend Sub Segui(main As frmMain)
        CambioStato = Sub(stato) If Not main.IsDisposed Then main.CambiaStato()
        AddHandler MyEngine.Instance.CambioStatoEvent, CambioStato
    End Sub

    Private Sub Errore(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Errori.Add(e.Exception)
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            If Gestore IsNot Nothing AndAlso Gestore(f) Then Continue For
            Dim testo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If testo IsNot Nothing Then
                Messaggi.Add(CStr(testo.GetValue(f)))
                f.DialogResult = Risposta
            Else
                ' Any other window (an error box, say) fails the test with what it says.
                Errori.Add(New Exception(f.GetType().Name & ": " & Testi(f)))
            End If
            f.Close()
        Next
    End Sub

    Private Shared Function Testi(c As Control) As String
        Return c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control).Select(AddressOf Testi))
    End Function

    ''' <summary>
    ''' Fails the test with the exceptions that reached the program's UI thread.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Timer.Dispose()
        RemoveHandler Application.ThreadException, AddressOf Errore
        If CambioStato IsNot Nothing Then RemoveHandler MyEngine.Instance.CambioStatoEvent, CambioStato
        If Errori.Count > 0 Then Throw New AggregateException(Errori)
    End Sub
End Class
