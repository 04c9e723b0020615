Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Where Obterex Iscrizioni leaves its entry files (the "Iscrizioni" folder inside the chosen
''' one) and what the import does with athletes that look already entered.
''' </summary>
Public Class FrmIscrizioniConfig

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmIscrizioniConfig_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtCartella.Text = Gara.PercorsoIscrizioni
        optNonImportare.Checked = (Gara.ModIscrizioni = TypeImportaIscrizioni.NonImportare)
        optImportaTutto.Checked = (Gara.ModIscrizioni = TypeImportaIscrizioni.ImportaTutto)
        optNotifica.Checked = Not optNonImportare.Checked AndAlso Not optImportaTutto.Checked
    End Sub

    Private Sub cmdCartella_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCartella.Click
        Dim fb As New FolderBrowserDialog
        fb.SelectedPath = txtCartella.Text
        If fb.ShowDialog() = DialogResult.OK Then txtCartella.Text = fb.SelectedPath
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        If String.IsNullOrEmpty(txtCartella.Text) Then
            MessageBox.Show(LM.T("Selezionare una cartella"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Try
            ' The import reads the "Iscrizioni" subfolder, so it is made here with the folder.
            Directory.CreateDirectory(Path.Combine(txtCartella.Text, "Iscrizioni"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End Try
        Gara.PercorsoIscrizioni = txtCartella.Text
        If optNonImportare.Checked Then
            Gara.ModIscrizioni = TypeImportaIscrizioni.NonImportare
        ElseIf optImportaTutto.Checked Then
            Gara.ModIscrizioni = TypeImportaIscrizioni.ImportaTutto
        Else
            Gara.ModIscrizioni = TypeImportaIscrizioni.Notifica
        End If
        frmMain.Instance.ModificaFile()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
        DialogResult = DialogResult.Cancel
    End Sub

End Class
