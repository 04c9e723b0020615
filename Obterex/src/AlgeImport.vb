''' <summary>
''' Reads the finish times of a timing backup (Alge, Microgate): a line a time, bib and time of the
''' clock divided by the separator.
''' </summary>
Public Class AlgeImport

    Public Shared Instance As New AlgeImport

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The last time of each bib; lines whose bib or time cannot be read are passed over.
    ''' </summary>
    Public Function ImportFinalTime(file As String, separatore As Char) As Dictionary(Of Integer, TimeSpan)
        Dim tempi As New Dictionary(Of Integer, TimeSpan)
        For Each riga In IO.File.ReadAllLines(file)
            Dim campi = riga.Split(separatore)
            If campi.Length < 2 Then Continue For
            Dim pettorale As Integer
            Dim valido As Boolean
            Dim tempo = Engine.Utils.Instance.StringToTs(campi(1).Trim, valido)
            If Integer.TryParse(campi(0).Trim, pettorale) AndAlso valido Then tempi(pettorale) = tempo
        Next
        Return tempi
    End Function

End Class
