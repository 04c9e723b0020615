' Imports an SI backup CSV file and loads its timing records, replacing times already loaded
' another way. The user picks the file, and OK checks that it exists and asks for confirmation.
' Importa then parses the file and passes the records to ImportCallero, which collects load errors
' in a list that is shown afterwards. Any exception is caught and reported inside Importa.
Option Strict On
Imports Obterex.Engine
Imports Evnovo.Windows
Imports Obterex.Impex

Public Class frmImportaSIBackup
    Private Sub frmImportaSIBackup_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, CType("1133", Object))
    End Sub

    Private Sub frmImportaSIBackup_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
    End Sub
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' An empty or missing path stops here and leaves the dialog open.
        If String.IsNullOrEmpty(txtFile.Text) OrElse System.IO.File.Exists(txtFile.Text) = False Then
            MessageBox.Show(LM.T("Selezionare un file."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(LM.T("Verranno caricati i dati delle callero, i tempi già caricati con altre modalità verranno sovrascritti.") + vbCrLf +
                      LM.T("Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Importa()
        ' This is set even when Importa reported an exception, because Importa handles its own
        ' errors.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Importa()
        Try
            'prendo i dati
            Dim res As List(Of Engine.Dati.DatiSITempi)

            ' chkPlus chooses which CSV layout parser reads the file.
            If chkPlus.Checked Then
                res = ImportSI.Instance.ImportBackupCSVPlus(Me.txtFile.Text)
            Else
                res = ImportSI.Instance.ImportBackupCSV(Me.txtFile.Text)
            End If

            Dim errori As New List(Of ErroreImport)
            ' RicaricaTutto overwrites existing times, as the confirmation warned.
            ImportCallero.Instance.CaricaSportIdent(res, errori, ModalitaCaricaSI.RicaricaTutto, Nothing)

            If errori.Count > 0 Then
                Using frm As New FrmControlloSI
                    frm.UpdateErrori(errori)
                    frm.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("Backup SIConfig (*.csv)|*.csv")
        ' Cancel keeps the current path.
        If dlg.ShowDialog() = DialogResult.OK Then Me.txtFile.Text = dlg.FileName
    End Sub
End Class
