Imports System.Data.OleDb
Imports Obterex.Engine.Dati

''' <summary>
''' The race into an Origare database (.mdb): a copy of the Origare file set with Esporta › Origare
''' › Imposta file, its Percorsi, Categorie and Atleti rows replaced by the race's, in the columns
''' the Origare import reads, with each athlete's time and status (TempoA, SituazioneA). Its Jet
''' driver exists only on Windows; elsewhere opening the database fails and the error is shown.
''' </summary>
Public Class ExpOrigare

    Public Shared Instance As New ExpOrigare

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

    ''' <summary>
    ''' spaziLiberi keeps the free slots; soloTesserati only the athletes with a membership number.
    ''' </summary>
    Public Sub Esporta(file As String, spaziLiberi As Boolean, soloTesserati As Boolean)
        Try
            IO.File.Copy(IO.Path.Combine(MyEngine.Instance.CartellaCfg, "Origare.mdb"), file, True)
            Using cn As New OleDbConnection(String.Format(ImportOrigare.Instance.STRINGA_CONNESSIONE, file))
                cn.Open()
                For Each tabella In {"Atleti", "Categorie", "Percorsi"}
                    Esegui(cn, "DELETE FROM " & tabella)
                Next
                Dim tappa = Math.Max(1, Gara.NumeroGiorno)
                Dim ids As New Dictionary(Of String, Integer)
                For Each p In Gara.Percorsi.Values
                    ids(p.Nome) = ids.Count + 1
                    Dim valori As New List(Of Object) From {tappa, ids(p.Nome), p.LunghezzaM, p.DislivelloM}
                    valori.AddRange(p.SequenzaPunti.Take(Math.Min(p.NumeroPunti, 30)).Cast(Of Object))
                    Esegui(cn, String.Format("INSERT INTO Percorsi (TappaP, IdPercorso, Lung, Disl{0}) VALUES ({1})",
                                             String.Concat(Enumerable.Range(1, valori.Count - 4).Select(Function(i) String.Format(", [{0}P]", i))), Segnaposti(valori.Count)), valori.ToArray())
                Next
                For Each c In Gara.Categorie.Values
                    Dim id As Integer
                    ids.TryGetValue(c.Percorso, id)
                    Esegui(cn, "INSERT INTO Categorie (TappaC, [Categoria Per Esteso], [Categ Breve], Percorso) VALUES (?, ?, ?, ?)", tappa, c.Nome, c.NomeBreve, id)
                Next
                For Each a In Gara.Atleti.Values.Where(Function(x) (spaziLiberi OrElse Not x.Vacante) AndAlso (Not soloTesserati OrElse x.Tessera <> ""))
                    Esegui(cn, "INSERT INTO Atleti (NomeA, SocietaA, Pettorale, CategoriaA, TesseraA, CodeSI, [Ora Partenza], DataNascita, TempoA, SituazioneA) VALUES (" & Segnaposti(10) & ")",
                           a.GetNome, a.CodiceSocieta, a.Pettorale, Gara.GetNomeBreveCategoriaFromNome(a.Categoria), a.Tessera, a.CalleRo,
                           Gara.DataGara.Date + Gara.TempoPartenza + a.TempoPartenza, a.Data, Engine.Utils.Instance.TsToString(a.TempoTotale),
                           Helpers.Instance.GetSituazioneOrigare(a.Situazione))
                Next
            End Using
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore esportazione Origare."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private Shared Function Segnaposti(n As Integer) As String
        Return String.Join(", ", Enumerable.Repeat("?", n))
    End Function

    Private Shared Sub Esegui(cn As OleDbConnection, sql As String, ParamArray valori() As Object)
        Using cmd As New OleDbCommand(sql, cn)
            For Each v In valori
                cmd.Parameters.AddWithValue("?", v)
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class
