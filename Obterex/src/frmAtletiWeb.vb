Imports Obterex.Net
Imports Obterex.Engine.Dati

''' <summary>
''' Competitors of a race opened from a web server: an edit is sent back to that server
''' (ORHttpServer.SendUpdateAtletaSync), which refuses it when the competitor changed there since
''' the race was read.
''' </summary>
Public Class frmAtletiWeb

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Atleti As New List(Of DatiAtletaWeb)

    Private Sub frmAtletiWeb_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lstAtleti.Columns.Add(LM.T("Pettorale"), 60)
        lstAtleti.Columns.Add(LM.T("Nome"), 180)
        lstAtleti.Columns.Add(LM.T("Società"), 160)
        lstAtleti.Columns.Add(LM.T("Categoria"), 80)
        lstAtleti.Columns.Add(LM.T("Si-Card"), 70)
        For Each a In Gara.Atleti.Values
            Atleti.Add(New DatiAtletaWeb(a))
        Next
        Mostra(Atleti)
    End Sub

    Private Sub Mostra(ByVal lista As List(Of DatiAtletaWeb))
        lstAtleti.BeginUpdate()
        lstAtleti.Items.Clear()
        For Each a In lista
            Dim it As New ListViewItem({CStr(a.Pettorale), a.GetNome(), a.Societa, a.Categoria, CStr(a.CalleRo)})
            it.Tag = a
            lstAtleti.Items.Add(it)
        Next
        lstAtleti.EndUpdate()
    End Sub

    Private Sub cmdFiltro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFiltro.Click
        Dim frm As New FrmCercaFiltroWeb(Atleti)
        AddHandler frm.UpdateChanged, Sub() Mostra(frm.AtletiFiltrati)
        ' Left open beside the list, which follows each change of the filter.
        frm.Show(Me)
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModifica.Click, lstAtleti.DoubleClick
        If lstAtleti.SelectedItems.Count = 0 Then Return
        Dim web = CType(lstAtleti.SelectedItems(0).Tag, DatiAtletaWeb)
        Dim at As DatiAtleta = Nothing
        If Not Gara.Atleti.TryGetValue(web.MyId, at) Then Return
        ' The server compares this with its own last change of the competitor.
        Dim ultima = at.LastUpdate
        Dim frm As New frmModificaAtleti(at)
        If frm.ShowDialog() <> DialogResult.OK Then Return
        Dim risposta As String = ""
        Dim err = ORHttpServer.SendUpdateAtletaSync(MyEngine.Instance.UrlWebServer, at, ultima, Gara, risposta)
        If err IsNot Nothing Then
            MessageBox.Show(err.Messaggio, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        web.CaricaDati(at)
        lstAtleti.SelectedItems(0).SubItems(1).Text = web.GetNome()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
