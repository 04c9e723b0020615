' Splits a race's radio point keys into Codice and Passaggio pairs for display, and fills
' alert-time data from a course. Each key holds the pass number above the low 16 bits and the
' point code in the low 16 bits; CodiceEx packs the pair back into that form.
Imports Obterex.Engine.Dati

Public Class PuntoRadioTemp
    Public Codice As Integer
    Public Passaggio As Integer
    Public Descrizione As String

    ReadOnly Property CodiceEx As Integer
        Get
            ' This is the inverse of the split in GetPunti: code 31 on pass 2 gives 1*65536+31 =
            ' 65567.
            Return (Passaggio - 1) * 65536 + Codice
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return String.Format("{0}- #{1} - {2}", Codice, Passaggio, Descrizione)
    End Function

    Public Shared Function GetPunti(gara As DatiGara) As List(Of PuntoRadioTemp)
        Dim lst = New List(Of PuntoRadioTemp)
        For Each x In gara.PuntiRadio.Keys
            Dim pr = New PuntoRadioTemp
            ' Key 65567 gives code 65567 And &HFFFF = 31 and pass Floor(65567/65536)+1 = 2, so
            ' pass numbering starts at 1.
            pr.Codice = x And &HFFFF
            pr.Passaggio = CInt(Math.Floor(x / 65536) + 1)
            pr.Descrizione = gara.PuntiRadio(x)
            lst.Add(pr)
        Next
        Return lst
    End Function
    Public Shared Sub CaricaDaPercorso(dati As DatiAlertTime, percorso As Engine.Dati.DatiPercorso, gara As Engine.Dati.DatiGara)
        If percorso Is Nothing Then Exit Sub
        percorso.CaricaTempiAlertTime(dati, gara)
    End Sub
    ''' <summary>
    ''' Rebuilds dati.Codici from the course sequence, keeping only points whose code matches a
    ''' radio point regardless of pass, then appends FINISH_ID. Tempi is only grown with Nothing
    ''' entries, so it stays at least as long as Codici and any existing times are kept.
    ''' </summary>
    Public Shared Sub CaricaDaPercorsoOLD(dati As DatiAlertTime, percorso As Engine.Dati.DatiPercorso, gara As Engine.Dati.DatiGara)
        If percorso Is Nothing Then Exit Sub
        dati.Codici.Clear()
        Dim elenco = GetPunti(gara)
        For x = 0 To percorso.NumeroPunti - 1
            Dim codice = percorso.SequenzaPunti(x)
            For Each pr In elenco
                If pr.Codice = codice Then
                    Dim poz As Integer = dati.Codici.Count
                    dati.Codici.Add(codice)
                    If poz >= dati.Tempi.Count Then dati.Tempi.Add(Nothing)
                    Exit For
                End If
            Next
        Next
        dati.Codici.Add(DatiAlertTime.FINISH_ID)
        Dim pos2 As Integer = dati.Codici.Count - 1
        If pos2 >= dati.Tempi.Count Then dati.Tempi.Add(Nothing)
    End Sub
End Class
