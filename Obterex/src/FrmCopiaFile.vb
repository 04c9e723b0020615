''' <summary>
''' Edits a list of up to six backup copy file paths, plus a flag for showing copy errors, both
''' stored on the engine's current project. Each slot has a text box, a set button and a clear
''' button. A button's position in its list selects the text box it edits. OK rebuilds the project's
''' path list from the filled boxes and marks the file as modified.
''' </summary>
Public Class FrmCopiaFile
    ''' <summary>
    ''' These three lists are index-aligned: Load adds each slot's box and buttons in the same 0–5
    ''' order.
    ''' </summary>
    Dim texts As New System.Collections.Generic.List(Of TextBox)
    Dim cmds As New System.Collections.Generic.List(Of Button)
    Dim deletes As New System.Collections.Generic.List(Of Button)

    Private Sub FrmCopiaFile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        texts.Add(TxtFile0)
        texts.Add(TxtFile1)
        texts.Add(TxtFile2)
        texts.Add(TxtFile3)
        texts.Add(TxtFile4)
        texts.Add(TxtFile5)
        cmds.Add(cmdImposta0)
        cmds.Add(cmdImposta1)
        cmds.Add(cmdImposta2)
        cmds.Add(cmdImposta3)
        cmds.Add(cmdImposta4)
        cmds.Add(cmdImposta5)
        deletes.Add(cmdCancella0)
        deletes.Add(cmdCancella1)
        deletes.Add(cmdCancella2)
        deletes.Add(cmdCancella3)
        deletes.Add(cmdCancella4)
        deletes.Add(cmdCancella5)
        chkMostraErrore.Checked = MyEngine.Instance.Progetto.MostraErroreCopia
        Dim i As Integer = 0
        ' Stored paths fill the boxes in order from box 0. Boxes beyond the stored count are left
        ' unchanged.
        For Each sk As String In MyEngine.Instance.Progetto.FilesBackup
            texts(i).Text = sk
            i = i + 1
        Next
    End Sub

    Private Sub cmdImposta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdImposta4.Click, cmdImposta3.Click, cmdImposta2.Click, cmdImposta1.Click, cmdImposta0.Click, cmdImposta5.Click
        Dim indexButton As Short
        Dim saveFileDialog1 As New SaveFileDialog()
        ' The sender's position in cmds is the slot index, e.g. cmdImposta3 gives 3 and edits
        ' TxtFile3.
        indexButton = cmds.IndexOf(TryCast(sender, Button))
        saveFileDialog1.Filter = LM.T("Gara Obterex (*.og4)|*.og4")
        saveFileDialog1.FileName = ""
        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            texts(indexButton).Text = saveFileDialog1.FileName
        End If
    End Sub
    Private Sub cmdCancella_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancella5.Click, cmdCancella4.Click, cmdCancella3.Click, cmdCancella2.Click, cmdCancella1.Click, cmdCancella0.Click
        Dim indexButton As Short = deletes.IndexOf(TryCast(sender, Button))
        ' An empty box is left out of the list when OK saves.
        texts(indexButton).Text = ""
    End Sub

    Private Sub CmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        ' Empty boxes are skipped, so gaps close up: paths in boxes 0 and 2 are saved as two
        ' entries and reload into boxes 0 and 1.
        MyEngine.Instance.Progetto.FilesBackup.Clear()
        For Each sk As TextBox In texts
            If Not String.IsNullOrEmpty(sk.Text) Then
                MyEngine.Instance.Progetto.FilesBackup.Add(sk.Text)
            End If
        Next
        MyEngine.Instance.Progetto.MostraErroreCopia = chkMostraErrore.Checked
        frmMain.Instance.ModificaFile()

    End Sub
    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1090")
    End Sub

End Class
