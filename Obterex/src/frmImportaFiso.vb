Imports System.IO
Imports Evnovo.Windows
Imports Obterex.Impex

''' <summary>
''' Entries of a Fiso race from the federation site: the race number picks the entry list, which
''' is then imported as a Fiso IOF 3.0 EntryList.
''' </summary>
Public Class frmImportaFiso

    Private Sub frmImportaFiso_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtGara.Text = $"{DateTime.Now.Year}"
    End Sub

    Private Sub cmdScarica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdScarica.Click
        If Evnovo.Utils.Instance.ConvertTo(txtGara.Text, -1) <= 0 Then
            MessageBox.Show(LM.T("Numero non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim file As String = Path.GetTempFileName
        FrmWait.Show()
        Application.DoEvents()
        Try
            Dim client As New System.Net.WebClient
            client.DownloadFile(New Uri($"http://www.fiso.it/script/esportazioni/EntryList_xml.php?gara={txtGara.Text.Trim}"), file)
            frmMain.Instance.ResetWaitForm()
        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore collegamento"), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return
        End Try
        Dim frm As New FrmIscrizioniIOF(file, False, IofExtension.Fiso)
        frm.ShowDialog()
        Close()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
