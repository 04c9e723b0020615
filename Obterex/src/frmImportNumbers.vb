' Lets the user pick a text file and a separator, then reads each line's fields as non-negative
' integers into ListNumbers. cmdImporta uses the path that cmdFile filled in and, on success, sets
' DialogResult so the caller can read ListNumbers.
Imports System.Collections.Generic
Imports System.IO
Imports Evnovo.Utils
Imports Evnovo.Windows

Public Class frmImportNumbers

    Public ListNumbers As New List(Of Integer)

    Private Sub cmdFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdFile.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("File di Testo (*.txt)|*.txt")
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFile.Text = dlg.FileName
        End If
    End Sub

    Private Sub frmImportNumbers_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        cmbSeparatore.Items.Clear()
        cmbSeparatore.Items.Add("")
        cmbSeparatore.Items.Add(";")
        cmbSeparatore.Items.Add(",")
        ' Placeholder shown to the user; cmdImporta swaps it for a real tab character.
        cmbSeparatore.Items.Add("{TAB}")
        cmbSeparatore.Items.Add("|")

    End Sub

    Private Sub cmdImporta_Click(sender As System.Object, e As System.EventArgs) Handles cmdImporta.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim sep As String = cmbSeparatore.Text
        If (sep = "{TAB}") Then sep = vbTab
        ' Cleared first so that a repeated import replaces earlier results.
        ListNumbers.Clear()

        Try
            Using writer As New StreamReader(txtFile.Text)
                While True
                    Dim line = writer.ReadLine()
                    ' A blank line ends reading, so every line after it is ignored.
                    If String.IsNullOrEmpty(line) Then Exit While

                    Dim values() = line.Split(sep)
                    If (values Is Nothing) Then Continue While

                    For Each value In values
                        Dim val = Evnovo.Utils.Instance.ConvertTo(value, -1)
                        ' Only values of zero or above are kept, dropping any negative result,
                        ' including the -1 passed as the fallback.
                        If val >= 0 Then ListNumbers.Add(val)
                    Next

                End While
            End Using

            MessageBox.Show(LM.T("Importati {0} numeri", ListNumbers.Count), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            ' On this path DialogResult stays unset, though ListNumbers may keep numbers read
            ' before the failure.
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore apertura file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

End Class
