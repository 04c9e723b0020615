' Edits the race's list of crossings through a list box that serves as a working copy: loading
' fills it from the shared race data, the add, edit and delete buttons change only list items
' (adding and editing through the FrmAttraversamento dialog), and closing writes the whole list
' back. The Modifica flag records whether any of these succeeded, so closing can warn that changes
' need a reload once the race has started.
Imports Obterex.Engine

Public Class FrmAttraversamenti

    ''' <summary>
    ''' Set only after a confirmed add, edit or delete, and read only at closing to decide whether
    ''' to show the reload notice.
    ''' </summary>
    Private Modifica As Boolean = False

    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmAttraversamenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each Attraversamento In Gara.Attraversamenti
            lstAttraversamenti.Items.Add(Attraversamento)
        Next
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        ' Passing Nothing opens the dialog for a new crossing, whose result is read back from
        ' frm.Attraversamento.
        Dim frm As New FrmAttraversamento(Nothing)
        If frm.ShowDialog = DialogResult.OK Then
            lstAttraversamenti.Items.Add(frm.Attraversamento)
            lstAttraversamenti.Refresh()
            Modifica = True
        End If
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        If lstAttraversamenti.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare un attraversamento."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim att As Dati.DatiAttraversamento = TryCast(lstAttraversamenti.SelectedItem, Dati.DatiAttraversamento)
        If att Is Nothing Then Return
        Dim frm As New FrmAttraversamento(att)
        If frm.ShowDialog = DialogResult.OK Then
            ' The same att object is removed and reinserted at its index so the list box redraws
            ' its text, then the selection is restored.
            Dim idx As Integer = lstAttraversamenti.SelectedIndex
            lstAttraversamenti.Items.RemoveAt(idx)
            lstAttraversamenti.Items.Insert(idx, att)
            lstAttraversamenti.SelectedIndex = idx
            Modifica = True
        End If
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        If lstAttraversamenti.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare un attraversamento."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim att As Dati.DatiAttraversamento = TryCast(lstAttraversamenti.SelectedItem, Dati.DatiAttraversamento)
        If att Is Nothing Then Return
        Dim ret = MessageBox.Show(LM.T("Cancellare l'attraversamento selezionato?"), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ret = DialogResult.Yes Then
            lstAttraversamenti.Items.Remove(att)
            lstAttraversamenti.Refresh()
            Modifica = True
        End If
    End Sub

    Private Sub FrmAttraversamenti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, even without edits, so the race list always ends up in the list
        ' box's current order.
        Gara.Attraversamenti.Clear()
        Dim att As Dati.DatiAttraversamento
        For Each it In lstAttraversamenti.Items
            att = it
            Gara.Attraversamenti.Add(att)
        Next
        frmMain.Instance.ModificaFile()
        ' Edits made before the race reaches the Partenza state need no reload notice.
        If Gara.StatoGara >= Enums.TypeStatoGara.Partenza AndAlso Modifica Then
            MessageBox.Show(LM.T("NB: Per rendere effettive le modifiche occorre ricaricare gli scarichi."), LM.T("Attraversamenti"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1108")
    End Sub

End Class
