Imports System.IO
Imports Evnovo.Windows
Imports Obterex.Impex

''' <summary>
''' The IOF ranking list (WRE) kept in the lists folder (MyEngine.FileWRE), read by
''' ImportIofWRE. A new list comes from a file or from the ranking site (FrmRankingIof) and is
''' kept only when it reads.
''' </summary>
Public Class FrmElencoWRE

    Private Sub FrmElencoWRE_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lstAtleti.Columns.Add(LM.T("Id"), 80)
        lstAtleti.Columns.Add(LM.T("Cognome"), 130)
        lstAtleti.Columns.Add(LM.T("Nome"), 110)
        lstAtleti.Columns.Add("FootO", 50)
        lstAtleti.Columns.Add("SkiO", 50)
        lstAtleti.Columns.Add("MTBO", 50)
        If File.Exists(MyEngine.Instance.FileWRE) Then Carica(MyEngine.Instance.FileWRE)
    End Sub

    ''' <summary>
    ''' Shows the list in file and, when it reads, keeps it as the program's list.
    ''' </summary>
    Private Sub Carica(ByVal file As String)
        Dim atleti As List(Of AthleteWRE)
        Try
            atleti = ImportIofWRE.Instance.ImportRanking(file)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return
        End Try
        If file <> MyEngine.Instance.FileWRE Then
            Directory.CreateDirectory(Path.GetDirectoryName(MyEngine.Instance.FileWRE))
            IO.File.Copy(file, MyEngine.Instance.FileWRE, True)
        End If
        lstAtleti.BeginUpdate()
        lstAtleti.Items.Clear()
        For Each a In atleti
            lstAtleti.Items.Add(New ListViewItem({a.Id, a.Surname, a.Name, CStr(a.FootO), CStr(a.SkiO), CStr(a.MTBO)}))
        Next
        lstAtleti.EndUpdate()
        lblNumero.Text = LM.T("Atleti: {0}", atleti.Count)
    End Sub

    Private Sub cmdAggiorna_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAggiorna.Click
        Dim frm As New FrmRankingIof
        If frm.ShowDialog() = DialogResult.OK Then Carica(frm.DownloadFile)
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File xml (*.xml)|*.xml")
        If ofd.ShowDialog() = DialogResult.OK Then Carica(ofd.FileName)
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
