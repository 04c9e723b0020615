''' <summary>
''' Shows the backup files in the engine's backup folder, grouped by base name, and lets the user
''' open one copy or delete backups. Load translates the form and fills lstFiles with one entry per
''' base name. Picking a name fills ListViewFiles with that name's copies and their modification and
''' creation times. Opening a copy stores its full path in FileDaAprire and closes the form. Both
''' delete buttons remove files, then rebuild the lists through LoadFileNames.
''' </summary>
Public Class FrmRecuperoBackup

    ''' <summary>
    ''' Full path of the backup confirmed in cmdApri_Click; stays empty if the form closes without a
    ''' confirmed choice.
    ''' </summary>
    Public FileDaAprire As String = ""

    Private Sub FrmRecuperoBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        LoadFileNames()

        cNome.Text = LM.T(cNome.Text)
        cModifica.Text = LM.T(cModifica.Text)
        cCreazione.Text = LM.T(cCreazione.Text)
    End Sub

    Private Sub LoadFileNames()
        Dim Lista As New List(Of String)

        Dim Folder As New System.IO.DirectoryInfo(MyEngine.Instance.CartellaBackup)
        ' The trailing wildcard matches numbered or suffixed copies such as "report.xls.bak2" as
        ' well as plain ".bak" files.
        Dim Files As System.IO.FileInfo() = Folder.GetFiles("*.bak*")
        For Each file As System.IO.FileInfo In Files
            ' Only the last extension is removed, so "report.xls.bak2" and "report.xls.bak" both
            ' give "report.xls". The Contains check then leaves one list entry for every copy of
            ' the same file.
            Dim Nome As String = System.IO.Path.GetFileNameWithoutExtension(file.Name)
            If Not Lista.Contains(Nome) Then
                Lista.Add(Nome)
            End If
        Next

        lstFiles.Items.Clear()
        For Each s As String In Lista
            lstFiles.Items.Add(s)
        Next

        ' After a reload no name is selected, so the detail list is emptied rather than left
        ' showing copies of a stale selection.
        ListViewFiles.Items.Clear()
    End Sub

    Private Sub lstFiles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFiles.SelectedIndexChanged
        If lstFiles.SelectedIndex < 0 Then Return
        ListViewFiles.Items.Clear()

        Dim Nome As String = CStr(lstFiles.SelectedItem)

        Dim Folder As New System.IO.DirectoryInfo(MyEngine.Instance.CartellaBackup)
        ' Rebuilds the pattern from the base name, so "report.xls" becomes "report.xls.bak*" and
        ' finds the same copies that were grouped in LoadFileNames.
        Dim Files As System.IO.FileInfo() = Folder.GetFiles(String.Format("{0}.bak*", Nome))
        For Each file As System.IO.FileInfo In Files
            Dim Lvi As ListViewItem = ListViewFiles.Items.Add(file.Name)
            Lvi.SubItems.Add(file.LastWriteTime.ToString)
            Lvi.SubItems.Add(file.CreationTime.ToString)
        Next
    End Sub

    Private Sub cmdApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApri.Click
        ' Only the first selected copy is handled. Answering No returns before FileDaAprire is
        ' set, and Exit For stops after a confirmed choice.
        For Each Lvi As ListViewItem In ListViewFiles.SelectedItems
            Dim Nome As String = Lvi.Text
            If MessageBox.Show(LM.T("Aprire il file '{0}' ?", Nome), LM.T("Backup"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
            FileDaAprire = System.IO.Path.Combine(MyEngine.Instance.CartellaBackup, Nome)
            Me.Close()
            Exit For
        Next
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1089")
    End Sub

    Private Sub cmdCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancella.Click
        If lstFiles.SelectedIndex < 0 Then Return
        If MessageBox.Show(LM.T("Cancellare tutti i backup del file selezionato?"), LM.T("Cancella"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return

        Dim Nome As String = CStr(lstFiles.SelectedItem)
        Dim Folder As New System.IO.DirectoryInfo(MyEngine.Instance.CartellaBackup)
        Dim Files As System.IO.FileInfo() = Folder.GetFiles(String.Format("{0}.bak*", Nome))
        For Each file As System.IO.FileInfo In Files
            Try
                ' Any file that cannot be deleted is skipped silently and will show up again after
                ' the reload.
                file.Delete()
            Catch ex As Exception

            End Try
        Next
        ' Reloading drops the deleted name from lstFiles and clears the detail list.
        LoadFileNames()
    End Sub

    Private Sub cmdCancellaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancellaTutto.Click
        If MessageBox.Show(LM.T("Cancellare tutti i file di backup?"), LM.T("Cancella Tutto"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return

        Dim Folder As New System.IO.DirectoryInfo(MyEngine.Instance.CartellaBackup)
        Dim Files As System.IO.FileInfo() = Folder.GetFiles("*.bak*")
        For Each file As System.IO.FileInfo In Files
            Try
                ' Failures are ignored here too, so any undeletable backups remain listed after
                ' the reload below.
                file.Delete()
            Catch ex As Exception

            End Try
        Next
        LoadFileNames()
    End Sub
End Class
