' Lets the user edit two backup file paths and a flag for warning on backup errors, all held in
' the given FileCallero. Load copies the values into the controls and fills three lists in the
' same order, so each pair of buttons maps by position to its text box. Values go back only when
' OK is clicked.
Imports Obterex.Engine.Dati

Public Class FrmCopiaFile

    Private File As FileCallero

    Public Sub New(ByVal fileDati As FileCallero)
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Me.File = fileDati
        'Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Private Sub FrmCopiaFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Me.chkMostraErrore.Checked = File.AvvisaErroreBackup
        ' Each list's order must match the others: index 0 is the first backup and index 1 is the
        ' second.
        texts.Add(TxtFile0)
        texts.Add(TxtFile1)
        cmds.Add(cmdImposta0)
        cmds.Add(cmdImposta1)
        deletes.Add(cmdCancella0)
        deletes.Add(cmdCancella1)
        TxtFile0.Text = File.Backup1
        TxtFile1.Text = File.Backup2
    End Sub

    Private texts As New List(Of TextBox)
    Private cmds As New List(Of Button)
    Private deletes As New List(Of Button)
    Private Sub cmdImposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImposta1.Click, cmdImposta0.Click
        ' The sender's position in cmds selects the text box at that same position in texts.
        Dim i As Int16 = CShort(cmds.IndexOf(TryCast(sender, Button)))
        Dim path As String = SelezionaFile()
        ' On cancel the dialog gives an empty string, so the existing path is kept.
        If Not String.IsNullOrEmpty(path) Then
            texts(i).Text = path
        End If
    End Sub

    Private Function SelezionaFile() As String

        Dim finestra As New SaveFileDialog()
        finestra.Filter = LM.T("File Obterex Si-Card (*.osc)|*.osc")
        finestra.FileName = ""
        If finestra.ShowDialog <> Windows.Forms.DialogResult.OK Then Return ""
        Return finestra.FileName
    End Function

    Private Sub cmdCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancella0.Click, cmdCancella1.Click
        ' The sender's position in deletes selects the text box to clear.
        Dim i As Int16 = CShort(deletes.IndexOf(TryCast(sender, Button)))
        texts(i).Text = ""

    End Sub

    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        File.Backup1 = TxtFile0.Text
        File.Backup2 = TxtFile1.Text
        File.AvvisaErroreBackup = chkMostraErrore.Checked
    End Sub


    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    End Sub
End Class
