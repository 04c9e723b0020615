Imports System.IO

''' <summary>
''' Relay teams from an Excel sheet of athletes already entered (ImportExcel.ImportaStaffette).
''' </summary>
Public Class FrmImportaStaffette

    Private Sub FrmImportaStaffette_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFile.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File Excel (*.xls)|*.xls")
        If ofd.ShowDialog() = DialogResult.OK Then txtFile.Text = ofd.FileName
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ImportExcel.Instance.ImportaStaffette(txtFile.Text, chkPettorali.Checked)
        frmMain.Instance.ModificaFile()
        Close()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
