' Provides a dialog for editing one plugin entry: library path, class name and menu description.
' The constructor fills the text boxes from the given DatiPlugin, or from a new one when Nothing
' is passed, and keeps that same object in Plugin. Salva checks that all three fields are filled
' in and then writes them back into that object, so the caller's instance is changed in place.
' ChiusoDaUtente tells FormClosing whether OK or Cancel closed the form; any other close asks
' whether to save.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmPlugin
    Inherits System.Windows.Forms.Form


    Public Plugin As DatiPlugin
    Private Societa As ElencoSocieta
    ''' <summary>
    ''' Set to True by the OK and Cancel handlers so that FormClosing skips its save prompt.
    ''' </summary>
    Private ChiusoDaUtente As Boolean = False

    ''' <summary>
    ''' Dati della gara
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New(plugin As DatiPlugin)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        If plugin Is Nothing Then plugin = New DatiPlugin
        txtDll.Text = plugin.Dll
        txtClasse.Text = plugin.Classe
        txtDescrizione.Text = plugin.Descrizione
        ' Assigned after filling the boxes, so a caller that passed Nothing reads the new instance
        ' back through Plugin after OK.
        Me.Plugin = plugin
    End Sub

    ''' <summary>
    ''' Salva le scelte effettuate.
    ''' </summary>
    Private Function Salva() As Boolean
        ' The checks run in order (dll, class, description), and the first empty field stops the
        ' save with False before Plugin is touched; text made only of spaces still passes.
        If String.IsNullOrEmpty(txtDll.Text) Then
            MessageBox.Show(LM.T("Selezionare una dll."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If String.IsNullOrEmpty(txtClasse.Text) Then
            MessageBox.Show(LM.T("Inserire il namespace della classe."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If String.IsNullOrEmpty(txtDescrizione.Text) Then
            MessageBox.Show(LM.T("Inserire la descrizione per il menù."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Reached only when all three checks pass, so Plugin never holds a partial update.
        Plugin.Dll = txtDll.Text
        Plugin.Descrizione = txtDescrizione.Text
        Plugin.Classe = txtClasse.Text
        Return True
    End Function

    Private Sub FrmPlugin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Asks only on a close not started by OK or Cancel; No closes without saving, and Yes with
        ' an invalid field cancels the close.
        If Not ChiusoDaUtente AndAlso MessageBox.Show(LM.T("Salvare le modifiche?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Chiusura non richiesta ma forzata dall'utente (tasto chiudi)
            If Not Salva() Then e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' If validation fails the dialog stays open; the flag is set before DialogResult closes the
    ''' form so FormClosing does not ask again.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Not Salva() Then Exit Sub
        ChiusoDaUtente = True
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        ChiusoDaUtente = True
    End Sub

    Private Sub cmdDll_Click(sender As Object, e As EventArgs) Handles cmdDll.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog
        ofd.Filter = LM.T("File .NET (*.dll,*.exe)|*.dll;*.exe")
        ' The path is replaced only when the user confirms the file dialog.
        If ofd.ShowDialog = DialogResult.OK Then
            txtDll.Text = ofd.FileName
        End If
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1120")
    End Sub

    Private Sub FrmPlugin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
