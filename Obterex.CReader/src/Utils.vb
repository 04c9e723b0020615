' Process-wide helpers: a single LogManager that resolves a data folder under the user's
' application data, and a module that starts the main form, handles unexpected UI-thread
' exceptions and loads the dictionary for the language chosen in LangConfig.
Imports Evnovo.Langs
Imports Evnovo.Windows
Imports System.IO
Imports Obterex.Langs

Public Class LogManager
    ''' <summary>
    ''' Single instance; the private constructor stops other code from creating more.
    ''' </summary>
    Public Shared Instance As New LogManager
    Public ReadOnly Property CartellaDati() As String
        Get
            ' Creates the folder on every read if it is missing, so callers can write into the
            ' returned path directly.
            Dim tmp As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)

            tmp = Path.Combine(tmp, "Evnovo\Reader4")
            If Not Directory.Exists(tmp) Then
                Directory.CreateDirectory(tmp)
            End If

            Return tmp
        End Get
    End Property

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Appende un nuovo messaggio al file di registrazione.
    ''' </summary>
    ''' <param name="msg">Messaggio.</param>
    ''' <param name="args">Argomenti.</param>
    ''' <remarks>Il messaggio supporta le stringhe di parametrizzazione della funzione format.</remarks>
    Public Sub AddLog(msg As String, ParamArray args() As Object)
        Try

        Catch ex As Exception
            ' WRN: non posso far nulla in questa casistica e non posso registrare i messaggi.
        End Try
    End Sub



End Class
Module Module1

    Public Sub Main()
        ' Attached before Application.Run so that exceptions thrown on the UI thread while the
        ' form runs reach UIThreadException.
        AddHandler Application.ThreadException, AddressOf UIThreadException
        Application.Run(FrmMain)
        RemoveHandler Application.ThreadException, AddressOf UIThreadException
    End Sub


    Friend ReadOnly Property LM() As LangsManager
        Get
            Return MyEngine.Instance.LM
        End Get
    End Property

    Private Sub UIThreadException(sender As Object, t As System.Threading.ThreadExceptionEventArgs)
        Dim result = DialogResult.Cancel
        Try
            ' Abort exits below, while Retry or Ignore leave the application running. If this
            ' dialog itself fails, a plain message box is shown and the application exits.
            result = MsgBoxEx.ShowException(t.Exception.Message, LM.T("Errore inaspettato."), t.Exception, MessageBoxButtons.AbortRetryIgnore, Evnovo.Windows.ExtendedMessageBoxIcon.Message_Fatal)
        Catch
            Try
                MessageBox.Show("Fatal Windows Forms Error", "Fatal Windows Forms Error", MessageBoxButtons.OK, MessageBoxIcon.[Error])
            Finally
                Application.[Exit]()
            End Try
        End Try

        ' Exits the program when the user clicks Abort.
        If result = DialogResult.Abort Then
            Application.[Exit]()
        End If
    End Sub
    Public Sub CaricaDizionario()
        ' An empty program language defaults to IT. Each Langs entry with that code then loads its
        ' file relative to ConfigurationFolder, or an empty name when File is blank; with no
        ' matching entry, no dictionary is loaded.
        If String.IsNullOrEmpty(LangConfig.Instance.CurrentConfiguration.Program) Then
            LangConfig.Instance.CurrentConfiguration.Program = "IT"
        End If
        For Each l In LangConfig.Instance.CurrentConfiguration.Langs
            If l.Code = LangConfig.Instance.CurrentConfiguration.Program Then
                If String.IsNullOrEmpty(l.File) Then
                    MyEngine.Instance.LM.LoadDictionary("")
                Else
                    Dim fp = System.IO.Path.Combine(LangConfig.Instance.ConfigurationFolder, l.File)
                    MyEngine.Instance.LM.LoadDictionary(fp)
                End If
            End If
        Next
    End Sub

End Module
