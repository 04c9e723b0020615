Imports Obterex.Engine.Dati

''' <summary>
''' Utilità → Controllo Punzonature: the readings of the open file with their punches, the latest
''' first; Aggiorna reads the file's list again.
''' </summary>
Friend Class FrmScarico

    Private ReadOnly File As FileReader

    Public Sub New(file As FileReader)
        InitializeComponent()
        Me.File = file
    End Sub

    Private Sub FrmScarico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each c As ColumnHeader In lvLetture.Columns
            c.Text = LM.T(c.Text)
        Next
        Carica()
    End Sub

    Private Sub Carica()
        lvLetture.Items.Clear()
        For i As Integer = File.Dati.Count - 1 To 0 Step -1
            Dim t As DatiSITempi = File.Dati(i)
            If t.Disable Then Continue For
            Dim punti As New List(Of String)
            For p As Integer = 0 To t.NumeroPunzonature - 1
                punti.Add(String.Format("{0} {1}", t.CodicePunto(p), Utils.Instance.TsToString(t.TempoSplit(p))))
            Next
            Dim lvi As ListViewItem = lvLetture.Items.Add(t.Callero.ToString())
            lvi.SubItems.Add(t.TempoLettura.ToLongTimeString())
            lvi.SubItems.Add(If(t.MancaStart, "", Utils.Instance.TsToString(t.TempoPartenzaSportident)))
            lvi.SubItems.Add(If(t.MancaFinish, "", Utils.Instance.TsToString(t.TempoArrivoSportIdent)))
            lvi.SubItems.Add(String.Join(" - ", punti))
        Next
    End Sub

    Private Sub cmdAggiorna_Click(sender As Object, e As EventArgs) Handles cmdAggiorna.Click
        Carica()
    End Sub

End Class
