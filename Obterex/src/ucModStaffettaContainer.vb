Imports Obterex.Engine

Public Class ucModStaffettaContainer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Read on each access, so it follows the engine's current race.
    ''' </summary>
    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Property Staffetta() As Dati.DatiStaffetta

    Private _Atleta As Dati.DatiAtleta

    ''' <summary>
    ''' Every assignment, including Nothing, passes the stored value to VisualizzaAtleta.
    ''' </summary>
    Public Property Atleta() As Dati.DatiAtleta
        Set(ByVal value As Dati.DatiAtleta)
            _Atleta = value

            VisualizzaAtleta(_Atleta)
        End Set
        Get
            Return _Atleta
        End Get
    End Property

    Public Sub VisualizzaAtleta(ByVal atleta As Dati.DatiAtleta)

    End Sub


End Class
