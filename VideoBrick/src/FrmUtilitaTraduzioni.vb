' Provides a small tool window for tracking untranslated texts through the engine's LM language
' manager. The shared MissingLangsFile path is shown in the text box at load and can be replaced
' through a save dialog. That path is then the target for both enabling the recording of missing
' messages and exporting them, so it should be chosen first. Another button scans a chosen source
' folder for missing messages.
Imports Obterex

Public Class FrmUtilitaTraduzioni
    Public Shared MissingLangsFile As String = "C:\Temp\MissingLangs.txt"

    Private Sub FrmUtilitaTraduzioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtProgramma.Text = MissingLangsFile
    End Sub

    Private Sub cmdProgramma_Click(sender As Object, e As EventArgs) Handles cmdProgramma.Click
        Dim f As New SaveFileDialog
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtProgramma.Text = f.FileName
            ' Updating the shared field keeps the choice for later instances of the form and for
            ' the enable and export buttons.
            MissingLangsFile = f.FileName
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MyEngine.Instance.LM.EnableSaveMissingMessages(MissingLangsFile, True)
    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        MyEngine.Instance.LM.SaveMissingTexts(MissingLangsFile)
        Process.Start(MissingLangsFile)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim fd As New FolderBrowserDialog
        fd.SelectedPath = "I:\Renridex\Program\Obterex 3.3.0\Progetto\Obterex"
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            MyEngine.Instance.LM.ScanSourceCodeMissingMessages(fd.SelectedPath)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
