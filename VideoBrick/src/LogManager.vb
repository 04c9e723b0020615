' Exposes a single shared instance, reachable only through Instance because the constructor is
' private, along with a per-user application data folder that is created on first read.
Imports Obterex

Public Class LogManager
    Public Shared Instance As New LogManager()

    Public ReadOnly Property CartellaDati As String
        Get
            Dim p = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            p = IO.Path.Combine(p, "Fabrikam\Callero")
            If IO.Directory.Exists(p) = False Then IO.Directory.CreateDirectory(p)
            Return p
        End Get
    End Property

    Public Sub AddLog(msg As String, ParamArray args() As Object)

    End Sub

    Private Sub New()
    End Sub
End Class
