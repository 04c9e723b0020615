Imports System.IO
Imports Evnovo.Windows

''' <summary>
''' One day of an Origare database: courses, categories, relay teams when the file is a relay,
''' then competitors, in the order ImportOrigare needs.
''' </summary>
Public Class FrmImportaOrigare

    Private Sub FrmImportaOrigare_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFile.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File Origare (*.mdb)|*.mdb")
        If ofd.ShowDialog() = DialogResult.OK Then txtFile.Text = ofd.FileName
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file"), LM.T("Importa Origare"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim giorno As Short = CShort(numGiorno.Value)
        Dim prima As Integer = MyEngine.Instance.Gara.Atleti.Count
        Try
            With ImportOrigare.Instance
                Dim staffetta As Boolean = .VerificaFileStaffetta(txtFile.Text)
                .CaricaOrigarePercorsi(txtFile.Text, giorno, staffetta)
                .CaricaOrigareCategorie(txtFile.Text, giorno, staffetta)
                If staffetta Then .CaricaOrigareStaffette(txtFile.Text)
                .CaricaOrigareAtleti(txtFile.Text, chkGriglia.Checked, staffetta)
            End With
            MessageBox.Show(LM.T("Importati {0} atleta/i.", MyEngine.Instance.Gara.Atleti.Count - prima), LM.T("Importa Origare"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        frmMain.Instance.ModificaFile()
        Close()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
