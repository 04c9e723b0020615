Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Net

''' <summary>
''' Times taken with the Crono program: its .oc2 file, and the times it sends to the web server.
''' </summary>
Public Class ImportCrono

    Public Shared Instance As New ImportCrono

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Reads a Crono file and gives each bib its finish time (the clock time of the Crono start
    ''' plus the time taken, as from the race start). Athletes that already have a finish time keep
    ''' it unless ricaricaTutto. app turns False when the file cannot be read, which stops the
    ''' automatic loading.
    ''' </summary>
    Public Function ImportaFile(file As String, ByRef app As Boolean, Optional ricaricaTutto As Boolean = False) As List(Of ErroreImport)
        Dim errori As New List(Of ErroreImport)
        Dim crono As New FileCrono
        Try
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException(file)
            crono.LoadXml(file)
        Catch ex As Exception
            app = False
            errori.Add(New ErroreImport(TipoErrore.Errore, LM.T("Impossibile leggere il file '{0}': {1}", file, ex.Message), Nothing))
            Return errori
        End Try
        app = True
        Dim zero = crono.TempoPartenza.TimeOfDay - Gara.TempoPartenza
        For Each t In crono.Tempi.Where(Function(x) x.Pettorale > 0)
            Dim atleta = Gara.GetAtletaFromPettorale(t.Pettorale)
            If atleta Is Nothing Then
                errori.Add(New ErroreImport(TipoErrore.Errore, LM.T("Pettorale {0} non trovato", t.Pettorale), Nothing))
            ElseIf ricaricaTutto OrElse atleta.TempoArrivo.TotalSeconds = 0 Then
                errori.Add(Arrivo(atleta, zero + t.Tempo))
            End If
        Next
        Return errori
    End Function

    ''' <summary>
    ''' A finish (or start) time sent by Crono; an absolute time is of the clock and the race start
    ''' is taken off. A cancelled time clears it.
    ''' </summary>
    Public Function ImportaTempiCrono(data As CronoData, finale As Boolean) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return New ErroreImport(TipoErrore.Errore, LM.T("Pettorale {0} non trovato", data.Pettorale), Nothing)
        Dim tempo = If(data.Annullato, TimeSpan.Zero, Relativo(data.Tempo, data.TempoAssoluto))
        If finale Then Return Arrivo(atleta, tempo)
        atleta.TempoPartenza = tempo
        atleta.CalcolaTempoTotale(Gara)
        Return New ErroreImport(TipoErrore.Info, LM.T("Pettorale {0}: partenza {1}", atleta.Pettorale, Engine.Utils.Instance.TsToString(tempo)), atleta)
    End Function

    ''' <summary>
    ''' A passage at a radio control sent by Crono.
    ''' </summary>
    Public Function ImportaTempiRadioCrono(data As CronoData) As ErroreImport
        Dim atleta = Gara.GetAtletaFromPettorale(data.Pettorale)
        If atleta Is Nothing Then Return New ErroreImport(TipoErrore.Errore, LM.T("Pettorale {0} non trovato", data.Pettorale), Nothing)
        atleta.PuntiRadio(data.CodicePunto) = Relativo(data.Tempo, data.TempoAssoluto)
        atleta.CalcolaTempiRelativiPuntiRadio(Gara)
        Return New ErroreImport(TipoErrore.Info, LM.T("Pettorale {0}: punto {1} {2}", atleta.Pettorale, data.CodicePunto, Engine.Utils.Instance.TsToString(atleta.PuntiRadio(data.CodicePunto))), atleta)
    End Function

    Private Function Relativo(tempo As TimeSpan, assoluto As Boolean) As TimeSpan
        Return If(assoluto, tempo - Gara.TempoPartenza, tempo)
    End Function

    ''' <summary>
    ''' Sets the finish time: an athlete still in the race (or not yet marked) is classified and
    ''' his total reckoned; a zero time takes him back into the race.
    ''' </summary>
    Private Function Arrivo(atleta As DatiAtleta, tempo As TimeSpan) As ErroreImport
        atleta.TempoArrivo = tempo
        If tempo.TotalSeconds = 0 Then
            atleta.Situazione = TypeSituazione.PAR
            atleta.TempoTotale = TimeSpan.Zero
            Return New ErroreImport(TipoErrore.Warning, LM.T("Pettorale {0}: arrivo annullato", atleta.Pettorale), atleta)
        End If
        If atleta.Situazione = TypeSituazione.PAR OrElse atleta.Situazione = TypeSituazione.NPA Then atleta.Situazione = TypeSituazione.CLA
        atleta.CalcolaTempoTotale(Gara)
        Return New ErroreImport(TipoErrore.Info, LM.T("Pettorale {0}: arrivo {1}", atleta.Pettorale, Engine.Utils.Instance.TsToString(tempo)), atleta)
    End Function

End Class
