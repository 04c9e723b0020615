Imports System.IO
Imports Obterex.Engine.Dati
Imports Evnovo.Windows
Imports Obterex.Impex

''' <summary>
''' Changes made at the start with the OriStart app (card, status, class, start time), applied
''' by ImportObterexStart. Without "all" only the changes after the last ones imported are read.
''' </summary>
Public Class FrmImportaOriStart

    Private Sub FrmImportaOriStart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFile.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File OriStart (*.xml)|*.xml|Tutti i file (*.*)|*.*")
        If ofd.ShowDialog() = DialogResult.OK Then txtFile.Text = ofd.FileName
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim esito As List(Of DatiErrore)
        Try
            esito = ImportObterexStart.Instance.Import(txtFile.Text, MyEngine.Instance.Gara, chkTutte.Checked)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return
        End Try
        frmMain.Instance.ModificaFile()
        FrmIscrizioniIOF.MostraEsito(esito, LM.T("Importate {0} modifiche", esito.Where(Function(x) x.Tipo = Engine.Enums.TypeErrore.Info).Count()), Text)
        Close()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
