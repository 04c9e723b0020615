' Lists the configured plugins and lets the user add, edit or delete them. Load copies
' PluginManager's list into the ListBox, and each change then goes only to the ListBox items,
' using FrmPlugin for add and edit. On closing, the ListBox contents replace the manager's list,
' the two plugin menus of the main form are rebuilt, and the configuration is saved. Every close
' commits the changes.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmPlugins
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dati della gara
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub FrmPlugins_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each p As DatiPlugin In Plugins.PluginManager.Instance.Plugins
            lstPlugins.Items.Add(p)
        Next
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        ' Passing Nothing makes FrmPlugin create a fresh DatiPlugin, which is added only when the
        ' dialog returns OK.
        Dim frm As New FrmPlugin(Nothing)
        If frm.ShowDialog = DialogResult.OK Then
            lstPlugins.Items.Add(frm.Plugin)
            lstPlugins.Refresh()
        End If
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        If lstPlugins.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare un plugin."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim p As DatiPlugin = TryCast(lstPlugins.SelectedItem, DatiPlugin)
        If p Is Nothing Then Exit Sub
        Dim frm As New FrmPlugin(p)
        If frm.ShowDialog = DialogResult.OK Then
            ' FrmPlugin has already changed p in place; removing it and inserting the same object
            ' at the same index makes the ListBox redraw its text, and the item is then selected
            ' again.
            Dim Indice As Integer = lstPlugins.SelectedIndex
            lstPlugins.Items.RemoveAt(Indice)
            lstPlugins.Items.Insert(Indice, p)
            lstPlugins.SelectedIndex = Indice
        End If
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        If lstPlugins.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare un plugin."), LM.T("Elimina"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim p As DatiPlugin = TryCast(lstPlugins.SelectedItem, DatiPlugin)
        If p Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Cancellare il plugin selezionato?"), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        lstPlugins.Items.Remove(p)
        lstPlugins.Refresh()
    End Sub

    Private Sub FrmPlugins_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing and then adding in list order makes the manager's list match the ListBox
        ' exactly, including order and deletions.
        Plugins.PluginManager.Instance.Plugins.Clear()
        For Each l As DatiPlugin In lstPlugins.Items
            Plugins.PluginManager.Instance.Plugins.Add(l)
        Next
        ' Both plugin menus are rebuilt from the new list before the configuration is saved.
        Plugins.PluginManager.Instance.UpdateMenu(frmMain.Instance.mnuUtilitaPlugins)
        Plugins.PluginManager.Instance.UpdateMenu(frmMain.Instance.mnuMDPlugins)
        Plugins.PluginManager.Instance.SalvaConfig()
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1120")
    End Sub
End Class
