''' <summary>
''' What the control panel asks the manual display to show: the screen, its categories, the first
''' row and the sponsor. The panel sets Modificato after each change (with AggiornaFile to reload
''' the race); the display takes both back and reports a failure in Errore and MessaggioErrore.
''' </summary>
Public Class DatiControllo
    Public Schermata As TipoSchermata = TipoSchermata.Griglia
    Public Categoria1 As String = ""
    Public Categoria2 As String = ""
    Public Posizione As Integer
    Public Staffetta As Boolean
    Public Sponsor As DatiSponsor
    Public StampaTempoPodio As Boolean
    Public Modificato As Boolean
    Public AggiornaFile As Boolean
    Public Errore As Boolean
    Public MessaggioErrore As String = ""
End Class
