' Lets the user pick a backup from the backup folder and save a copy of it to a chosen path.
' Loading fills a list with the distinct base names of the backup files. Choosing a name shows
' every file for it with its write and creation times. The button copies one chosen file out and
' closes the form. Each step reads the folder afresh from FrmMain.CartellaBackup.
Imports System.IO
Imports Evnovo.Windows

Public Class FrmRecuperoBackup

    Public FileDaAprire As String = ""
    Private Sub FrmRecuperoBackup_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        Dim listvf As New List(Of String)
        Dim di As New DirectoryInfo(FrmMain.CartellaBackup)
        For Each f As FileInfo In di.GetFiles("*.bak*")
            ' Only the last extension is removed, so "x.ord.bak2" and "x.ord.last" both give
            ' "x.ord" and share one list entry.
            Dim nomeFile As String = Path.GetFileNameWithoutExtension(f.Name)
            If Not listvf.Contains(nomeFile) Then listvf.Add(nomeFile)
        Next
        For Each f As FileInfo In di.GetFiles("*.last")
            Dim nomeFile As String = Path.GetFileNameWithoutExtension(f.Name)
            If Not listvf.Contains(nomeFile) Then listvf.Add(nomeFile)
        Next
        For Each f As String In listvf
            lstFiles.Items.Add(f)
        Next

        cNome.Text = LM.T(cNome.Text)
        cModifica.Text = LM.T(cModifica.Text)
        cCreazione.Text = LM.T(cCreazione.Text)
    End Sub

    Private Sub lstFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstFiles.SelectedIndexChanged
        If lstFiles.SelectedIndex < 0 Then Exit Sub
        ListViewFiles.Items.Clear()
        Dim nomeFile As String = TryCast(lstFiles.SelectedItem, String)
        Dim di As New DirectoryInfo(FrmMain.CartellaBackup)
        ' The pattern adds the suffix back to the base name, so "x.ord" matches "x.ord.bak",
        ' "x.ord.bak2" and so on.
        For Each f As FileInfo In di.GetFiles(String.Format("{0}.bak*", nomeFile))
            Dim lvi As ListViewItem = ListViewFiles.Items.Add(f.Name)
            lvi.SubItems.Add(f.LastWriteTime.ToString)
            lvi.SubItems.Add(f.CreationTime.ToString)
        Next
        For Each f As FileInfo In di.GetFiles(String.Format("{0}.last", nomeFile))
            Dim lvi As ListViewItem = ListViewFiles.Items.Add(f.Name)
            lvi.SubItems.Add(f.LastWriteTime.ToString)
            lvi.SubItems.Add(f.CreationTime.ToString)
        Next
    End Sub

    Private Sub cmdApri_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApri.Click
        For Each lvi As ListViewItem In ListViewFiles.SelectedItems
            Dim fileDaApriere As String = lvi.Text
            Dim sfd As New SaveFileDialog
            sfd.Filter = "File Obterex Reader (*.ord)|*.ord"
            If sfd.ShowDialog() = DialogResult.OK Then
                Try
                    ' Passing True overwrites any existing file at the chosen path.
                    File.Copy(Path.Combine(FrmMain.CartellaBackup, fileDaApriere), sfd.FileName, True)
                Catch ex As Exception
                    MsgBoxEx.ShowException(ex.Message, LM.T("Errore copia file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
                End Try
            End If
            ' Close and Exit For run even after a cancelled dialog or a failed copy, so only the
            ' first selected file is ever handled.
            Me.Close()
            Exit For
        Next
    End Sub

End Class
