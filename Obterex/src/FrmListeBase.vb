Imports System.IO
Imports Obterex.Engine

''' <summary>
''' The base lists (one sheet each of position, card, name and points in MyEngine.FileListeBase)
''' that start grids can follow. A new workbook replaces the file and is read again.
''' </summary>
Public Class FrmListeBase

    Private Sub FrmListeBase_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lstAtleti.Columns.Add(LM.T("Posizione"), 70)
        lstAtleti.Columns.Add(LM.T("Tessera"), 90)
        lstAtleti.Columns.Add(LM.T("Nome"), 160)
        lstAtleti.Columns.Add(LM.T("Punti"), 60)
        CaricaListe()
    End Sub

    Private Sub CaricaListe()
        cmbLista.Items.Clear()
        lstAtleti.Items.Clear()
        For Each nome In Managers.Elenchi.Instance.ListeBase.Keys
            cmbLista.Items.Add(nome)
        Next
        If cmbLista.Items.Count > 0 Then cmbLista.SelectedIndex = 0
    End Sub

    Private Sub cmbLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbLista.SelectedIndexChanged
        lstAtleti.BeginUpdate()
        lstAtleti.Items.Clear()
        For Each el In Managers.Elenchi.Instance.ListeBase(CStr(cmbLista.SelectedItem)).Values.OrderBy(Function(x) x.Posizione)
            lstAtleti.Items.Add(New ListViewItem({CStr(el.Posizione), el.Tessera, el.Nome, CStr(el.Punti)}))
        Next
        lstAtleti.EndUpdate()
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File Excel (*.xls)|*.xls")
        If ofd.ShowDialog() <> DialogResult.OK Then Return
        Try
            Dim dest = Managers.Elenchi.Instance.FileListeBase
            Directory.CreateDirectory(Path.GetDirectoryName(dest))
            File.Copy(ofd.FileName, dest, True)
            Managers.Elenchi.Instance.CaricaListeBase()
        Catch ex As Exception
            MessageBox.Show(ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        CaricaListe()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
