' Dialog for editing two backup paths and a show-error flag on the file passed to the constructor.
' On load it copies the file's current values into two text boxes and a checkbox. It also fills
' parallel lists of text boxes and buttons, so one handler serves each pair of buttons by list
' position. Only the OK handler writes the values back to the file.
Imports Obterex.Engine.Dati

Public Class FrmCopiaFile
    Private mFile As FileReader
    Private texts As List(Of TextBox) = New List(Of TextBox)
    Private cmds As List(Of Button) = New List(Of Button)
    Private deletes As List(Of Button) = New List(Of Button)

    Public Sub New(ByVal file As FileReader)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mFile = file
    End Sub
    Private Sub FrmCopiaFile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        ' The file passed to the constructor must be a FileCallero, or this cast throws.
        chkMostraErrore.Checked = CType(mFile, FileCallero).AvvisaErroreBackup

        ' The order of these Add calls defines the mapping: buttons at position 0 act on TxtFile0,
        ' and buttons at position 1 act on TxtFile1.
        texts.Add(TxtFile0)
        texts.Add(TxtFile1)
        cmds.Add(cmdImposta0)
        cmds.Add(cmdImposta1)
        deletes.Add(cmdCancella0)
        deletes.Add(cmdCancella1)
        TxtFile0.Text = CType(mFile, FileCallero).Backup1
        TxtFile1.Text = CType(mFile, FileCallero).Backup2
    End Sub
    Private Sub cmdImposta_Click(sender As Object, e As EventArgs) Handles cmdImposta1.Click, cmdImposta0.Click
        ' The sender's position in cmds picks the matching text box, so cmdImposta1 gives 1 and
        ' therefore TxtFile1.
        Dim index As Integer = cmds.IndexOf(TryCast(sender, Button))
        Dim FileNome As String = SelezionaFile()
        ' An empty result means the dialog was cancelled, so the existing path is kept.
        If Not String.IsNullOrEmpty(FileNome) Then
            texts(index).Text = FileNome
        End If
    End Sub
    Private Function SelezionaFile() As String
        ' A save dialog lets the user choose a path for a file that does not exist yet.
        Dim fd As New SaveFileDialog
        fd.Filter = LM.T("File Obterex Reader (*.ord)|*.ord")
        fd.FileName = ""
        If fd.ShowDialog() = DialogResult.OK Then
            Return fd.FileName
        Else
            Return ""
        End If
    End Function
    Private Sub cmdCancella_Click(sender As Object, e As EventArgs) Handles cmdCancella1.Click, cmdCancella0.Click
        Dim index As Integer = deletes.IndexOf(TryCast(sender, Button))
        ' An emptied box is later stored as an empty backup path when OK is pressed.
        texts(index).Text = ""
    End Sub
    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles CmdOK.Click
        CType(mFile, FileCallero).Backup1 = TxtFile0.Text
        CType(mFile, FileCallero).Backup2 = TxtFile1.Text
        CType(mFile, FileCallero).AvvisaErroreBackup = chkMostraErrore.Checked
    End Sub
    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

    End Sub
End Class
