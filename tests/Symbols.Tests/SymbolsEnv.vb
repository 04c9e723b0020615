Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Collections.Concurrent

''' <summary>
''' Points the program's data and temp folders at a temp folder and runs each test on one UI
''' thread, within two minutes.
''' </summary>
Friend Module SymbolsEnv
    Friend ReadOnly Root As String = NuovaRadice()
    Private UiThread As Thread
    Private ReadOnly Azioni As New BlockingCollection(Of Action)

    Private Function NuovaRadice() As String
        Dim r = Path.Combine(Path.GetTempPath(), "symbols-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(r, "tmp"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("APPDATA", Path.Combine(r, "config"))
        Environment.SetEnvironmentVariable("HOME", r)
        Environment.SetEnvironmentVariable("TMPDIR", Path.Combine(r, "tmp"))
        Return r
    End Function

    Friend Function File(nome As String) As String
        Return Path.Combine(Root, nome)
    End Function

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

    ''' <summary>A click on the control, as the mouse gives it.</summary>
    Friend Sub Clic(c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>The words of every page of a PDF, one space apart.</summary>
    Friend Function Testo(pdf As String) As String
        Using doc = UglyToad.PdfPig.PdfDocument.Open(pdf)
            Return String.Join(" ", doc.GetPages().SelectMany(Function(p) p.GetWords()).Select(Function(w) w.Text))
        End Using
    End Function
End Module
