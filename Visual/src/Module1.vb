' Starts the application by showing a splash form, loading the language configuration and
' dictionary, and then opening the main form modally. The configuration is loaded, then updated,
' then saved only if the update reports a change.
Imports System.IO
Imports Obterex
Imports Obterex.Langs

Module Module1

    Structure GrigliaType
        Dim Index As Short
        Dim Tempo As DateTime
    End Structure

    Public Sub Main()
        frmSplash.Show()
        frmSplash.Refresh()

        LangConfig.Instance.Load()
        ' Update returning True is the only trigger for writing the configuration back.
        If LangConfig.Instance.Update() Then
            LangConfig.Instance.Save()
        End If
        ' The dictionary is loaded before the main form is shown.
        CaricaDizionario()

        Dim frmM As New frmMain
        frmSplash.Close()
        frmMain.ShowDialog()
    End Sub

    Friend ReadOnly Property LM As Evnovo.Langs.LangsManager
        Get
            Return MyEngine.Instance.LM
        End Get
    End Property

    Friend Function GetCopyright() As String
        Return GetCopyright("Copyright © 2004-{0} Evnovo")
    End Function

    Friend Function GetCopyright(format As String) As String
        Dim year As Integer = DateTime.Now.Year
        ' Clamps the year to a minimum, so a clock set too far back cannot print a lower year.
        If year < 2021 Then year = 2021
        Return String.Format(format, year)
    End Function

    Public Sub CaricaDizionario()
        ' A missing program language defaults to "IT", and that default is stored in the
        ' configuration.
        If String.IsNullOrEmpty(LangConfig.Instance.CurrentConfiguration.Program) Then
            LangConfig.Instance.CurrentConfiguration.Program = "IT"
        End If
        ' Each entry whose code matches triggers a load. An entry with no file passes an empty
        ' path, and any other entry resolves its file against the configuration folder.
        For Each L As LangData In LangConfig.Instance.CurrentConfiguration.Langs
            If L.Code = LangConfig.Instance.CurrentConfiguration.Program Then
                Dim S As String = ""
                If String.IsNullOrEmpty(L.File) Then
                    MyEngine.Instance.LM.LoadDictionary("")
                Else
                    S = Path.Combine(LangConfig.Instance.ConfigurationFolder, L.File)
                    MyEngine.Instance.LM.LoadDictionary(S)
                End If
            End If
        Next
    End Sub

End Module
