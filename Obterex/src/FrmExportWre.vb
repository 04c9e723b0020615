' Lists the categories of the engine's current Gara in a checklist and exports a WRE ranking to
' "Result.xls" for the ticked ones. Load fills the list. Export gathers the checked items into the
' shared Selezionate list first, then starts the export.
Imports Obterex.Engine
Public Class FrmExportWRE

    ''' <summary>
    ''' Shared, so it outlives the form and keeps the last exported selection.
    ''' </summary>
    Public Shared Selezionate As New List(Of Engine.Dati.DatiCategoria)

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    Private Sub FrmExportWRE_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each categoria As Engine.Dati.DatiCategoria In Gara.Categorie.Values
            lstCategorie.Items.Add(categoria)
        Next
    End Sub

    Private Sub cmdEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsporta.Click
        Dim categorie As New List(Of Engine.Dati.DatiCategoria)
        For i = 0 To lstCategorie.Items.Count - 1
            If lstCategorie.GetItemChecked(i) Then
                categorie.Add(TryCast(lstCategorie.Items(i), Engine.Dati.DatiCategoria))
            End If
        Next
        ' With nothing checked, this warns, keeps the form open and leaves Selezionate unchanged.
        If categorie.Count > 0 Then
            ' Set before Esporta runs, so the export sees the new selection.
            Selezionate = categorie
            SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaWRE, "Result.xls")
            Close()
        Else
            MessageBox.Show(LM.T("Selezionare le categorie da esportare"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub


End Class
