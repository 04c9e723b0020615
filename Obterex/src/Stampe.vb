' Holds one shared Stampe instance and a Gara accessor that fetches the engine's current race on
' each use. It declares a set of routines whose inputs are passed ByRef, many of them typed as
' Object. As written, none of these routines reads Gara or assigns to its arguments, so callers
' see their variables unchanged after a call. StampaSplint is the only routine that yields a
' value, and that value is always 0.
Imports Obterex.Engine
Imports Evnovo.Windows
Imports Obterex.Engine.Utils
Imports System.Runtime.InteropServices
Imports Obterex.Windows
Imports Evnovo

Public Class Stampe
    ''' <summary>
    ''' Created when the type initialises; because the constructor is private, this is the only
    ''' instance callers can obtain.
    ''' </summary>
    Public Shared Instance As New Stampe

    ''' <summary>
    ''' Returns MyEngine.Instance.Gara on every access instead of storing it, so it always reflects
    ''' the race the engine currently holds.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub Stampa(ByRef IntCodice As Short)


    End Sub
    Private Sub StampaNomeSocieta(ByRef IntCodice As Short, ByRef maxlenght As Short)


    End Sub

    Public Sub StampaClassifiche(ByRef strCategoria As String)


    End Sub

    Public Sub StampaClassificheSplint(ByRef strCategoria As String, Optional ByRef blnSplint As Boolean = False)

    End Sub

    Sub StampaClassificheScore(ByRef strCategoria As String)


    End Sub

    Private Sub StampaPodi()


    End Sub

    Private Sub StampaPodiCat(ByRef strCategoria As String)

    End Sub

    Private Sub StampaPodiCatScore(ByRef strCategoria As String)


    End Sub


    Public Sub StampaCronologico(ByRef bytCLA As Object, ByRef bytFTM As Object, ByRef bytERR As Object,
                                 ByRef bytMAN As Object, ByRef bytRIT As Object, ByRef bytSQU As Object,
                                 ByRef bytPettorale As Object, ByRef BytNome As Object, ByRef BytSocieta As Object, ByRef BytStato As Byte)

    End Sub

    Public Sub StampaElencoSocieta()


    End Sub


    Private Sub StampaGrigliaCategoria(ByRef StrCategoriaGriglia As String)


    End Sub

    Private Sub StampaGrigliaCompleta()


    End Sub

    ''' <summary>
    ''' Optional ByRef parameters typed Object default to Nothing. IntPettoraleMax is a Short, so
    ''' its default of Nothing becomes 0.
    ''' </summary>
    Public Sub StampaNumeroMTBO(ByRef IntDimCarNumero As Object, ByRef IntDimCarTempo As Object,
                                ByRef IntDimCarNome As Object, ByRef IntDimCarIntestazione As Short,
                                ByRef BlnBoldNumero As Object, ByRef BlnBoldTempo As Object,
                                ByRef BlnBoldNome As Object, ByRef BlnBoldIntestazione As Boolean,
                                ByRef StrCarNumero As Object, ByRef StrCarTempo As Object,
                                ByRef StrCarNome As Object, ByRef StrCarIntestazione As Object,
                                ByRef StrSfondo As String, ByRef BytSfondo As Object, ByRef BytIntestazione As Object,
                                ByRef BytNumero As Object, ByRef BytNome As Object, ByRef BytTempo As Byte, ByRef BytModalita As Byte,
                                Optional ByRef intSocieta As Object = Nothing, Optional ByRef IntPettoraleMin As Object = Nothing,
                                Optional ByRef IntPettoraleMax As Short = Nothing)

    End Sub

    Public Sub StampaSocieta(ByRef IntCodice As Short)


    End Sub

    ''' <summary>
    ''' Assigning Nothing to a Short result sets it to 0, so every call returns 0 whatever values
    ''' are passed in.
    ''' </summary>
    Private Function StampaSplint(ByRef indexAtleta As Short, ByRef IntPos As Short) As Short


        StampaSplint = Nothing

    End Function

    Sub StampaStatistiche()


    End Sub
    ''' <summary>
    ''' As in StampaNumeroMTBO, the Object optionals default to Nothing, and the Short
    ''' IntPettoraleMax defaults to 0.
    ''' </summary>
    Public Sub StampaEtichette(ByRef BytTipoStampa As Object, ByRef BytModalita As Byte, Optional ByRef intSocieta As Object = Nothing, Optional ByRef IntPettoraleMin As Object = Nothing, Optional ByRef IntPettoraleMax As Short = Nothing)

    End Sub

    Public Sub NumeroMTBO(ByRef IntDimCarNumero As Object, ByRef IntDimCarTempo As Object, ByRef IntDimCarNome As Object, ByRef IntDimCarIntestazione As Short, ByRef BlnBoldNumero As Object, ByRef BlnBoldTempo As Object, ByRef BlnBoldNome As Object, ByRef BlnBoldIntestazione As Boolean, ByRef StrCarNumero As Object, ByRef StrCarTempo As Object, ByRef StrCarNome As Object, ByRef StrCarIntestazione As Object, ByRef StrSfondo As String, ByRef BytPosizione As Object, ByRef BytSfondo As Object, ByRef BytIntestazione As Object, ByRef BytNumero As Object, ByRef BytNome As Object, ByRef BytTempo As Byte, ByRef IntIndexAtleta As Short)


    End Sub

    Public Sub StampaIntestazione(ByRef StrDescrizioneGara As String, ByRef DataGara As Date,
                                  ByRef strPathImage As String)


    End Sub

    Public Sub StampaIntestazioneClassifica(ByRef strCategoria As String, Optional ByRef blnRistampa As Boolean = False)

    End Sub

    Public Sub StampaPieDiPagina(ByRef intPage As Short)


    End Sub

    ''' <summary>
    ''' Private, so code outside the class reaches Stampe only through the shared Instance.
    ''' </summary>
    Private Sub New()

    End Sub
End Class
