' Lets the user choose up to five Obterex Reader or crono files, one per text box, and keeps their
' paths in the current race's SportIdent path list. On load the boxes are filled from that list in
' order. OK rebuilds the list from the boxes, tells the main form, and closes.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class FrmImpostaFileSportIdent
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Read from the shared engine on every access, so Load and OK both use whichever race is
    ''' current at that moment.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub

    Private Sub cmdCancella_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancella.Click
        ' The index of the button that raised the event selects which text box to clear.
        Dim Index As Short = cmdCancella.GetIndex(eventSender)
        TxtFile(Index).Text = ""
    End Sub

    Private Sub cmdImposta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdImposta_4.Click, _cmdImposta_3.Click, _cmdImposta_2.Click, _cmdImposta_1.Click, _cmdImposta_0.Click
        ' The browse button's index fills the text box with the same index.
        Dim Index As Short = cmdImposta.GetIndex(eventSender)
        Dim fd As New OpenFileDialog
        fd.Filter = LM.T("File Obterex Reader (*.ord)|*.ord|" &
                         "File Obterex crono (*.oc2)|*.oc2")
        fd.ShowReadOnly = False
        fd.FileName = ""
        ' Cancelling the dialog leaves the text box as it was.
        If fd.ShowDialog <> DialogResult.OK Then Exit Sub
        TxtFile(Index).Text = fd.FileName
        ControlloFile()
    End Sub

    Private Sub CmdImpostaFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImpostaFile.Click
        Exit Sub
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOK.Click
        ' The list is cleared first so it ends up holding only the filled boxes, in box order.
        ' Empty boxes are skipped, so later paths move down: with boxes 0 and 2 filled, the list
        ' has two entries.
        Gara.PercorsiSportIdent.Clear()
        For I As Integer = 0 To 4
            If TxtFile(I).Text <> "" Then Gara.PercorsiSportIdent.Add(TxtFile(I).Text)
        Next
        frmMain.Instance.ModificaFile()
        Me.Close()
    End Sub

    Private Sub ControlloFile()

    End Sub

    Private Sub FrmImpostaFileSportIdent_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        For I As Integer = 0 To Gara.PercorsiSportIdent.Count - 1
            TxtFile(I).Text = Gara.PercorsiSportIdent(I)
        Next
        ControlloFile()
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1056")
    End Sub
End Class
