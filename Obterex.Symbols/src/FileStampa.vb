' Holds, in public fields with no logic of their own, the settings for one printed description
' list: copies, points, category, length, climb, an optional athlete and start time, and flags for
' the list type and text use.
Imports System
Imports System.Collections.Generic
Imports Evnovo.Nations
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class FileStampa

    Public Copie As Integer
    Public Points As List(Of DatiPunto) = New List(Of DatiPunto)()
    Public Categoria As String
    Public Length As String
    Public Climb As String
    Public Atleta As DatiAtleta = Nothing
    Public NewPage As Boolean = False
    Public TempoPartenza As String = Nothing
    Public Description As String = Nothing
    Public UsaListType As Boolean = False
    Public ListType As Obterex.Engine.Enums.TypeLista = Obterex.Engine.Enums.TypeLista.Normal
    Public UseText As Boolean = False
End Class
