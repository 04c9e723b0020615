Imports Obterex.Engine.Dati

''' <summary>
''' Orders athletes by their GPS tracker: numerically when both ids are numbers, else by text.
''' </summary>
Public Class ComparaGPS
    Implements IComparer(Of DatiAtleta)

    Public Function Compare(x As DatiAtleta, y As DatiAtleta) As Integer Implements IComparer(Of DatiAtleta).Compare
        Dim a, b As Long
        If Long.TryParse(x.GPS, a) AndAlso Long.TryParse(y.GPS, b) Then Return a.CompareTo(b)
        Return String.Compare(x.GPS, y.GPS, StringComparison.OrdinalIgnoreCase)
    End Function
End Class
