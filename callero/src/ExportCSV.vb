Imports System.Text
Imports Obterex.Engine.Dati

''' <summary>
''' Writes the readings of a Si-Card file as a SportIdent readout CSV: one line a card, separated
''' by ';', times as hh:mm:ss, then the punches as code and time pairs. With a race, the bib and
''' name of the card's athlete fill their columns.
''' </summary>
Public Class ExportCSV
    Public Shared ReadOnly Instance As New ExportCSV

    Public Sub ExportFile(file As String, dati As FileCallero, gara As DatiGara)
        Dim sb As New StringBuilder("No;Read on;SIID;Start no;Surname;First name;Class;Check time;Start time;Finish time;No. of punches")
        Dim righe = dati.Dati.Where(Function(t) Not t.Disable).ToList()
        For i As Integer = 1 To If(righe.Count = 0, 0, righe.Max(Function(t) CInt(t.NumeroPunzonature)))
            sb.AppendFormat(";{0}.CN;{0}.Time", i)
        Next
        sb.AppendLine()
        Dim n As Integer = 0
        For Each t In righe
            n += 1
            Dim a As DatiAtleta = If(gara Is Nothing, Nothing, gara.GetAtletaFromScarico(t))
            sb.Append(String.Join(";", n, t.TempoLettura.ToString("dd/MM/yyyy HH:mm:ss"), t.Callero, If(a Is Nothing, "", a.Pettorale.ToString()), If(a Is Nothing, "", a.Cognome), If(a Is Nothing, "", a.Nome), If(a Is Nothing, t.Categoria, a.Categoria),
                                  Ora(t.TempoCheck, False), Ora(t.TempoPartenzaSportident, t.MancaStart), Ora(t.TempoArrivoSportIdent, t.MancaFinish), t.NumeroPunzonature))
            For p As Integer = 0 To t.NumeroPunzonature - 1
                sb.Append(";" & t.CodicePunto(p) & ";" & Ora(t.TempoSplit(p), False))
            Next
            sb.AppendLine()
        Next
        System.IO.File.WriteAllText(file, sb.ToString(), Encoding.UTF8)
    End Sub

    Private Shared Function Ora(tempo As TimeSpan, manca As Boolean) As String
        Return If(manca, "", tempo.ToString("hh\:mm\:ss"))
    End Function
End Class
