' Main starts the application and wires up handling for unhandled UI-thread exceptions. It shows
' the splash, loads the language configuration and saves it only when Update reports a change. It
' then loads the dictionaries and shows the main form modally. CaricaDizionario reads the loaded
' configuration, so it must run after Load.
Imports Evnovo.Extensions
Imports System.IO
Imports Obterex.Langs

Module Module1
    Public Sub Main()

        ' The handler is registered before any form opens, so exceptions raised by the splash or
        ' main form reach it.
        AddHandler Application.ThreadException, AddressOf UIThreadException

        ' carico il dialogo
        frmSplash.Show()
        ' Forces the splash to paint before the blocking configuration and dictionary loading
        ' starts.
        frmSplash.Refresh()
        LangConfig.Instance.Load()
        If LangConfig.Instance.Update() Then
            LangConfig.Instance.Save()
        End If

        CaricaDizionario()
        Dim f As New frmMain
        frmSplash.Close()
        ' Blocks until the main form closes; Main, and with it the application, ends afterwards.
        f.ShowDialog()
    End Sub

    Private Sub UIThreadException(ByVal sender As Object,
  ByVal t As System.Threading.ThreadExceptionEventArgs)
        ' If the extended dialog itself throws, the fallback box shows and the Finally exits the
        ' application, so result is never checked on that path.
        Dim result As DialogResult = DialogResult.Cancel
        Try
            result = Evnovo.Windows.MsgBoxEx.ShowException(t.Exception.Message, LM.T("Errore inaspettato."), t.Exception, MessageBoxButtons.AbortRetryIgnore, Evnovo.Windows.ExtendedMessageBoxIcon.Error)

        Catch
            Try
                MessageBox.Show("Fatal Windows Forms Error",
             "Fatal Windows Forms Error", MessageBoxButtons.OK,
                          MessageBoxIcon.Stop)
            Finally
                Application.Exit()
            End Try
        End Try
        ' Only Abort ends the application; Retry and Ignore let it keep running.
        If result = DialogResult.Abort Then
            Application.Exit()
        End If
    End Sub
    ''' <summary>
    ''' Dictionary
    ''' </summary>
    Friend ReadOnly Property LM() As Evnovo.Langs.LangsManager
        Get
            Return MyEngine.Instance.LM
        End Get
    End Property

    Public Sub CaricaDizionario()
        ' With no program language configured, the code defaults to "IT" and the value is written
        ' back into the configuration.
        If String.IsNullOrEmpty(LangConfig.Instance.CurrentConfiguration.Program) Then
            LangConfig.Instance.CurrentConfiguration.Program = "IT"
        End If
        ' Every entry whose code matches triggers a LoadDictionary call. An empty File passes an
        ' empty string instead of a path under ConfigurationFolder.
        For Each mCodice In LangConfig.Instance.CurrentConfiguration.Langs
            If mCodice.Code = LangConfig.Instance.CurrentConfiguration.Program Then
                If String.IsNullOrEmpty(mCodice.File) Then
                    MyEngine.Instance.LM.LoadDictionary("")
                Else
                    Dim FilePath As String = IO.Path.Combine(LangConfig.Instance.ConfigurationFolder, mCodice.File)
                    MyEngine.Instance.LM.LoadDictionary(FilePath)
                End If
            End If
        Next
        ' Same matching as above, but over PointsLangs and into the separate LMD manager.
        For Each mCodice In LangConfig.Instance.CurrentConfiguration.PointsLangs
            If mCodice.Code = LangConfig.Instance.CurrentConfiguration.Program Then
                If String.IsNullOrEmpty(mCodice.File) Then
                    MyEngine.Instance.LMD.LoadDictionary("")
                Else
                    Dim FilePath As String = IO.Path.Combine(LangConfig.Instance.ConfigurationFolder, mCodice.File)
                    MyEngine.Instance.LMD.LoadDictionary(FilePath)
                End If
            End If
        Next
    End Sub


    Public Const PIE_PAGINA = "www.evnovo.example"

    Friend Function COPYRIGHT_ABOUT() As String
        ' The {0} placeholder is filled with the year from GetCopyright.
        Return GetCopyright("Copyright © 2000-{0} Evnovo")
    End Function
    Friend Function GetCopyright(format As String) As String
        Dim year = DateTime.Now.Year
        ' The year is clamped to a floor, so a system clock set earlier still prints the floor
        ' year.
        If year < 2021 Then year = 2021

        Return String.Format(format, year)
    End Function
End Module
