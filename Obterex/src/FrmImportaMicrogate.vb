' Imports finish times from a text file chosen by the user, using '#' or ';' as field separator.
' The file is parsed into times keyed by integer, and each pair goes to FileImport with the start
' and absolute options from the form. Closing the form always calls the main form's ModificaFile,
' whether or not an import ran.
Imports Obterex.Impex
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports System.IO

Public Class FrmImportaMicrogate

#Region " Campi e Proprieta'"
  Private ReadOnly Property Gara() As DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property
#End Region

#Region " Form "
  Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
    Dim ofd As New OpenFileDialog
    ofd.Filter = LM.T("File Crono Backup (*.txt)|*.txt")
    If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Me.txtFile.Text = ofd.FileName
    End If
  End Sub

  Private Sub FrmImportaMicrogate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    LM.Translate(Me)
  End Sub

  Private Sub cmdImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
    If Not File.Exists(Me.txtFile.Text) Then
      MessageBox.Show(LM.T("Selezionare un file"), LM.T("Importa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Return
    End If

    Try
      ' The separator stays '#' unless the semicolon option is checked.
      Dim separ As Char = "#"c
      If Me.optPuntoVirgola.Checked Then separ = ";"c
      Dim tempi As Dictionary(Of Integer, TimeSpan) = AlgeImport.Instance.ImportFinalTime(Me.txtFile.Text, separ)

      ' Entries are imported one by one, so an exception partway leaves earlier entries imported
      ' and skips the OK result.
      For Each Key As Integer In tempi.Keys
        FileImport.Instance.ImportBackupMicrogate(Key, tempi(Key), Me.optPartenza.Checked, Me.optAssoluto.Checked)
      Next
      MessageBox.Show(LM.T("Importati {0} tempi", tempi.Count))
      ' Setting DialogResult reports OK to the caller and closes a modally shown form.
      Me.DialogResult = Windows.Forms.DialogResult.OK
    Catch ex As Exception
      MsgBox(LM.T("Errore di apertura file: {0}", ex.Message), MsgBoxStyle.Critical, LM.T("Errore"))
    End Try

  End Sub

#End Region

  Private Sub FrmImportaMicrogate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    frmMain.Instance.ModificaFile()
  End Sub
End Class
