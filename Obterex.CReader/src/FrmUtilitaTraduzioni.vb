' Lets the user choose an output file and an exclude file and passes them to MyEngine's language
' manager. It saves the manager's missing texts to the output file and opens that file, and it
' passes a chosen folder to the manager's source scan.
Imports Evnovo.Langs
Public Class FrmUtilitaTraduzioni

    ''' <summary>
    ''' This field is shared, so a chosen output file outlives the form and shows again on the next
    ''' Load, while the exclude path resets each time.
    ''' </summary>
    Public Shared MissingLangsFile As String = "C:\Temp\MissingLangs.txt"

    Private Sub FrmUtilitaTraduzioni_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtProgramma.Text = MissingLangsFile
        txtExclude.Text = "C:\Temp\Exclude.txt"
    End Sub

    Private Sub cmdProgramma_Click(sender As System.Object, e As System.EventArgs) Handles cmdProgramma.Click
        Dim dlg As New SaveFileDialog()
        If (dlg.ShowDialog() = DialogResult.OK) Then
            txtProgramma.Text = dlg.FileName
            MissingLangsFile = dlg.FileName
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Reads the output path from the shared field but the exclude path from the text box, so
        ' only typed edits to the exclude box take effect.
        MyEngine.Instance.LM.EnableSaveMissingMessages(MissingLangsFile, True, txtExclude.Text)
    End Sub

    Private Sub cmdEsporta_Click(sender As System.Object, e As System.EventArgs) Handles cmdEsporta.Click
        MyEngine.Instance.LM.SaveMissingTexts(MissingLangsFile)
        Process.Start(MissingLangsFile)
    End Sub


    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim obj As New FolderBrowserDialog
        obj.SelectedPath = "I:\Renridex\Program\Obterex 3.3.0\Progetto\Obterex"
        If (obj.ShowDialog() = DialogResult.OK) Then
            MyEngine.Instance.LM.ScanSourceCodeMissingMessages(obj.SelectedPath)
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub cmdExclude_Click(sender As System.Object, e As System.EventArgs) Handles cmdExclude.Click
        Dim dlg As New OpenFileDialog
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtExclude.Text = dlg.FileName
        End If
    End Sub
End Class
