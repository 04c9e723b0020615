Imports Obterex.Langs

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Before frmMain is created: the language list (updated from the one shipped) and the
        ''' program's dictionary.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            LangConfig.Instance.Load()
            If LangConfig.Instance.Update() Then LangConfig.Instance.Save()
            CaricaDizionario()
        End Sub

    End Class
End Namespace
