' Records one import problem with its kind, message, athlete and creation time, and exposes the
' kind both as text and as an icon looked up through Helpers for display.
Imports Obterex.Engine.Dati

Public Class ErroreImport
    Public Tipo As TipoErrore
    Public Atleta As DatiAtleta
    Public Property Messaggio As String
    Public Property Data As DateTime
    ReadOnly Property Image As Image
        Get
            Return Helpers.Instance.GetIcon(Tipo)
        End Get
    End Property
    ReadOnly Property TipoDesc As String
        Get
            Return Tipo.ToString
        End Get
    End Property
    Public Sub New(tipo As TipoErrore, msg As String, at As DatiAtleta)
        Me.Tipo = tipo
        Me.Messaggio = msg
        Me.Data = DateTime.Now
        Me.Atleta = at
    End Sub
End Class
