Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' The split times in WinSplits Standard Text: the race's name and date, then for each category
''' its name, a line of leg lengths (not measured: zeros, one more than the controls), and for each
''' runner who ran his name, club, start time (hh.mm.ss) and a line of his leg times ([h.]mm.ss,
''' "-" for a control not punched), all separated by tabs.
''' </summary>
Public Class ExpWinSplits

    Public Shared Instance As New ExpWinSplits

    Private Sub New()
    End Sub

    Public Sub ExpTxt(file As String)
        Dim gara = MyEngine.Instance.Gara
        Try
            Using sw As New IO.StreamWriter(file, False, New Text.UTF8Encoding(False))
                sw.WriteLine(gara.DescrizioneGara)
                sw.WriteLine(gara.DataGara.ToString("yyyy-MM-dd"))
                For Each cat In gara.Categorie.Values
                    Dim percorso = gara.GetPercorso(cat)
                    Dim atleti = gara.GetPosizioni(cat, False).Where(Function(a) Not a.Vacante AndAlso a.Situazione <> TypeSituazione.PAR AndAlso
                                                                      a.Situazione <> TypeSituazione.NPA AndAlso a.Situazione <> TypeSituazione.GAR).ToList()
                    If percorso Is Nothing OrElse atleti.Count = 0 Then Continue For
                    sw.WriteLine(cat.Nome)
                    sw.WriteLine(String.Join(vbTab, Enumerable.Repeat("0", percorso.NumeroPunti + 1)))
                    For Each a In atleti
                        Dim partenza = gara.TempoPartenza + a.TempoPartenza
                        sw.WriteLine(a.GetNome)
                        sw.WriteLine(a.Societa)
                        sw.WriteLine(String.Format("{0:00}.{1:00}.{2:00}", partenza.Hours, partenza.Minutes, partenza.Seconds))
                        sw.WriteLine(String.Join(vbTab, Tratte(a, percorso)))
                    Next
                Next
            End Using
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private Function Tratte(a As DatiAtleta, percorso As DatiPercorso) As List(Of String)
        Dim ret As New List(Of String)
        Dim prima = TimeSpan.Zero
        For Each p In Engine.Utils.Instance.VerificaSequenzaExtra(a, percorso)
            If p.Stato <> TypeSequenza.Ok Then
                ret.Add("-")
            Else
                ret.Add(Tempo(p.Tempo - prima))
                prima = p.Tempo
            End If
        Next
        ret.Add(If(a.TempoArrivo.TotalSeconds > 0, Tempo(a.TempoTotaleP - prima), "-"))
        Return ret
    End Function

    Private Shared Function Tempo(t As TimeSpan) As String
        If t.TotalHours >= 1 Then Return String.Format("{0}.{1:00}.{2:00}", Math.Floor(t.TotalHours), t.Minutes, t.Seconds)
        Return String.Format("{0}.{1:00}", t.Minutes, t.Seconds)
    End Function

End Class
