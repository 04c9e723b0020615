Imports Evnovo.Langs
Imports Obterex
Imports Obterex.Langs

Module Module1

    ''' <summary>
    ''' The program's dictionary, kept by the engine.
    ''' </summary>
    Friend ReadOnly Property LM As LangsManager
        Get
            Return MyEngine.Instance.LM
        End Get
    End Property

    ''' <summary>
    ''' Loads into LM the dictionary of the program language chosen in LangConfig (IT when none is
    ''' chosen).
    ''' </summary>
    Public Sub CaricaDizionario()
        If String.IsNullOrEmpty(LangConfig.Instance.CurrentConfiguration.Program) Then LangConfig.Instance.CurrentConfiguration.Program = "IT"
        For Each d In LangConfig.Instance.CurrentConfiguration.Langs
            If d.Code = LangConfig.Instance.CurrentConfiguration.Program Then
                If String.IsNullOrEmpty(d.File) Then
                    LM.LoadDictionary("")
                Else
                    LM.LoadDictionary(IO.Path.Combine(LangConfig.Instance.ConfigurationFolder, d.File))
                End If
            End If
        Next
    End Sub

End Module
