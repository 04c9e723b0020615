' Edits the shared sub-ranking list held by Elenchi.Instance, using the list box as a working
' copy. Load fills the list box from the shared list. The buttons add, edit, delete, import and
' export entries in the list box only. Export and form closing are the two places that copy the
' list box contents back into the shared list and save it. Import reads entries from a chosen XML
' file and can either append them to the current entries or replace them.
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports System.IO
Imports System.Collections.Generic
Imports Evnovo.Windows
Public Class FrmSottoClassifiche

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmSottoClassifiche_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        Carica()
    End Sub

    ''' <summary>
    ''' Any existing items are cleared first, so calling this again does not duplicate entries.
    ''' </summary>
    Private Sub Carica()
        lstSottoClassifiche.Items.Clear()
        For Each tSottoclass As DatiSottoclassifica In Elenchi.Instance.SottoClassifiche
            lstSottoClassifiche.Items.Add(tSottoclass)
        Next
    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        ' Snapshot of the list box items, taken before the dialog, used to rebuild the shared list
        ' once a file name is chosen.
        Dim classifiche As New List(Of DatiSottoclassifica)
        For Each sottoclass As DatiSottoclassifica In lstSottoClassifiche.Items
            classifiche.Add(sottoclass)
        Next
        Dim dlg As New SaveFileDialog
        dlg.Filter = LM.T("File Xml (*.xml)|*.xml")
        dlg.FileName = "SottoClassifiche.xml"
        If dlg.ShowDialog <> DialogResult.OK Then Return
        Try
            ' The shared list is overwritten before saving, so if the save throws, the shared list
            ' already holds the edited entries.
            Elenchi.Instance.SottoClassifiche.Clear()
            For Each sottoclass As DatiSottoclassifica In classifiche
                Elenchi.Instance.SottoClassifiche.Add(sottoclass)
            Next
            Elenchi.Instance.SalvaSottoclassifiche(dlg.FileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore salvataggio file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("File Xml (*.xml)|*.xml")
        If dlg.ShowDialog <> DialogResult.OK Then Return
        Dim classifiche As List(Of DatiSottoclassifica)
        Try
            ' If loading fails, the method returns before the list box is touched.
            classifiche = Elenchi.Instance.CaricaSottoClassifiche(dlg.FileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore salvataggio file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return
        End Try
        ' The question is asked only when entries already exist. Yes replaces them, No appends the
        ' imported entries after them (duplicates are possible), and Cancel discards what was
        ' loaded.
        If lstSottoClassifiche.Items.Count > 0 Then
            Dim rsl As DialogResult = MessageBox.Show(LM.T("Cancellare le sotto classifiche già inserite?"), LM.T("Sotto Classifiche"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If rsl = DialogResult.Cancel Then Return
            If rsl = DialogResult.Yes Then
                lstSottoClassifiche.Items.Clear()
            End If
        End If
        For Each sottoclass As DatiSottoclassifica In classifiche
            lstSottoClassifiche.Items.Add(sottoclass)
        Next
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        ' Passing Nothing opens the editor for a new entry. The result is added only when the
        ' editor closes with OK.
        Using nSottoClass As New FrmSottoClassifica(Nothing)
            If nSottoClass.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lstSottoClassifiche.Items.Add(nSottoClass.SottoClassifica)
                lstSottoClassifiche.Refresh()
            End If
        End Using
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        If lstSottoClassifiche.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare una sottoclassifica."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim sottoclass As DatiSottoclassifica = TryCast(lstSottoClassifiche.SelectedItem, DatiSottoclassifica)
        If sottoclass Is Nothing Then Return
        ' The selected object itself is handed to the editor, so changes land on the item already
        ' in the list.
        Using modificaSottClass As New FrmSottoClassifica(sottoclass)
            If modificaSottClass.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The same object is removed and reinserted at its index so the list box redraws
                ' its text, and the selection is restored afterwards.
                Dim index As Integer = lstSottoClassifiche.SelectedIndex
                lstSottoClassifiche.Items.RemoveAt(index)
                lstSottoClassifiche.Items.Insert(index, sottoclass)
                lstSottoClassifiche.SelectedItem = sottoclass
            End If
        End Using
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        If lstSottoClassifiche.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare una sottoclassifica."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim sottoclass As DatiSottoclassifica = TryCast(lstSottoClassifiche.SelectedItem, DatiSottoclassifica)
        If sottoclass Is Nothing Then Return
        ' Remove matches the selected object by reference.
        If MessageBox.Show(LM.T("Cancellare la sottoclassifica '{0}'?", sottoclass.Nome), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then lstSottoClassifiche.Items.Remove(sottoclass)
    End Sub

    Private Sub FrmSottoClassifiche_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, however the form is closed, so list box edits always reach the
        ' shared list and are saved through the overload without a path.
        Elenchi.Instance.SottoClassifiche.Clear()
        For Each gar As DatiSottoclassifica In lstSottoClassifiche.Items
            Elenchi.Instance.SottoClassifiche.Add(gar)
        Next
        Elenchi.Instance.SalvaSottoclassifiche()
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        ' Opens help topic 1109 in the help file.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1109")
    End Sub

End Class
