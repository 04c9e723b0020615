Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Impex

''' <summary>
''' The Universiade entries: a folder of IOF 3.0 EntryList files, one a delegation; a file that
''' can't be read is listed in errori and the others are still read.
''' </summary>
Public Class WUImport

    Public Shared Instance As New WUImport

    Private Sub New()
    End Sub

    Public Function ImportEntries(cartella As String, errori As List(Of DatiErrore)) As List(Of WUAthlete)
        Dim ret As New List(Of WUAthlete)
        For Each file In IO.Directory.GetFiles(cartella).Where(Function(f) IO.Path.GetExtension(f).ToLowerInvariant() = ".xml")
            Try
                For Each e In ImportIof30.Instance.ImportEntryList(file, IofExtension.Standard)
                    ret.Add(New WUAthlete With {.Sex = e.Sex, .Surname = e.Family, .Name = e.Given, .Date = e.Date, .CountryCode = e.Nationality,
                                               .Country = If(String.IsNullOrEmpty(e.Organisation.Name), e.Nationality, e.Organisation.Name)})
                Next
            Catch ex As Exception
                errori.Add(New DatiErrore(TypeErrore.Errore, LM.T("File '{0}': {1}", IO.Path.GetFileName(file), ex.Message)))
            End Try
        Next
        Return ret
    End Function

End Class

''' <summary>
''' An athlete of the Universiade entries; his delegation is his country.
''' </summary>
Public Class WUAthlete
    Public Property Sex As String
    Public Property Surname As String
    Public Property Name As String
    Public Property [Date] As DateTime
    Public Property CountryCode As String
    Public Property Country As String
End Class
