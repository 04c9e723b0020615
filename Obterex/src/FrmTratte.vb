''' <summary>
''' A dialog for editing the race's TratteMinime list. On load it copies the entries into lstTratte.
''' Add, edit and delete work only on that list box, using FrmTratta dialogs and confirmations. On
''' closing, the list box contents replace Gara.TratteMinime. The Modifica flag records whether any
''' change was confirmed.
''' </summary>
Public Class FrmTratte

    ''' <summary>
    ''' Set by every confirmed add, edit or delete and never cleared, so FormClosing can tell
    ''' whether anything changed.
    ''' </summary>
    Private Modifica As Boolean = False
    ''' <summary>
    ''' Read from MyEngine.Instance on each access, so every handler works on the engine's current
    ''' race.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

#Region "Form Functions"
    Private Sub FrmTratte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        For Each tratta In Gara.TratteMinime
            lstTratte.Items.Add(tratta)
        Next
    End Sub

#End Region

#Region "Command Buttons"
    Private Sub cmdAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiungi.Click
        ' Passing Nothing here, unlike the existing entry passed in cmdModifica, and reading
        ' frm.Tratta after OK is how a new entry is obtained.
        Dim frm As New FrmTratta(Nothing)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lstTratte.Items.Add(frm.Tratta)
            lstTratte.Refresh()
            Modifica = True
        End If
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If lstTratte.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare una tratta."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim tratta = TryCast(lstTratte.SelectedItem, Engine.Dati.DatiTrattaMinima)
        If tratta Is Nothing Then Exit Sub

        Dim frm As New FrmTratta(tratta)
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim indice As Integer = lstTratte.SelectedIndex
            ' The same object is removed and reinserted at its index so the list box redraws its
            ' changed text; the selection is then restored.
            lstTratte.Items.RemoveAt(indice)
            lstTratte.Items.Insert(indice, tratta)
            lstTratte.SelectedIndex = indice
            Modifica = True
        End If
    End Sub

    Private Sub cmdElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdElimina.Click
        If lstTratte.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare una tratta."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim tratta = TryCast(lstTratte.SelectedItem, Engine.Dati.DatiTrattaMinima)
        If tratta Is Nothing Then Exit Sub

        If MessageBox.Show(LM.T("Cancellare la tratta selezionata?"), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            lstTratte.Items.Remove(tratta)
            lstTratte.Refresh()
            Modifica = True
        End If
    End Sub

    Private Sub FrmTratte_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Rebuilt on every close, whatever Modifica says, so the list box order becomes the stored
        ' order and ModificaFile is always called.
        Gara.TratteMinime.Clear()
        For Each tratta As Engine.Dati.DatiTrattaMinima In lstTratte.Items
            Gara.TratteMinime.Add(tratta)
        Next

        frmMain.Instance.ModificaFile()

        ' The warning appears only if something changed and the race state is Partenza or later.
        If Gara.StatoGara >= Engine.Enums.TypeStatoGara.Partenza AndAlso Modifica Then
            MessageBox.Show(LM.T("NB: Per rendere effettive le modifiche occorre ricaricare gli scarichi."), LM.T("Tempo Mimino Tratte"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
    End Sub

#End Region

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

    End Sub

End Class
