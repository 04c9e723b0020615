' Lets the user choose, for two export groups, an Open category and two Para categories (D and H)
' of the current race. It also sets whether each group is enabled and how the ranking is computed,
' then prints the Trail GSS rankings. Load fills six combos from the race's categories and
' restores the saved names. Salva writes the choices back to the race as category names, both on
' print and whenever the form closes.
Imports Obterex.Engine.Dati

Public Class FrmStampaTrailGSS
    ''' <summary>
    ''' Read from the engine on every access, so loading and saving always use the engine's current
    ''' race.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Private Sub FrmStampaTrailGSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' The blank first entry stands for "no category": GetValue turns it into "", and the print
        ' check treats SelectedIndex 0 (or -1) as unset.
        Me.cmbOpen1.Items.Add("")
        Me.cmbParaD1.Items.Add("")
        Me.cmbParaH1.Items.Add("")
        Me.cmbOpen2.Items.Add("")
        Me.cmbParaD2.Items.Add("")
        Me.cmbParaH2.Items.Add("")
        For Each cat As DatiCategoria In Gara.Categorie.Values
            Me.cmbOpen1.Items.Add(cat)
            Me.cmbParaD1.Items.Add(cat)
            Me.cmbParaH1.Items.Add(cat)
            Me.cmbOpen2.Items.Add(cat)
            Me.cmbParaD2.Items.Add(cat)
            Me.cmbParaH2.Items.Add(cat)
        Next
        ' Stored names are matched against Nome; a name with no match leaves that combo
        ' unselected, and closing then saves it back as "".
        For Each cat As DatiCategoria In Gara.Categorie.Values
            If cat.Nome = Gara.TGSSOpen1 Then Me.cmbOpen1.SelectedItem = cat
            If cat.Nome = Gara.TGSSParaD1 Then Me.cmbParaD1.SelectedItem = cat
            If cat.Nome = Gara.TGSSParaH1 Then Me.cmbParaH1.SelectedItem = cat
            If cat.Nome = Gara.TGSSOpen2 Then Me.cmbOpen2.SelectedItem = cat
            If cat.Nome = Gara.TGSSParaD2 Then Me.cmbParaD2.SelectedItem = cat
            If cat.Nome = Gara.TGSSParaH2 Then Me.cmbParaH2.SelectedItem = cat
        Next
        Me.chkEsporta1.Checked = Gara.TGSSEnable1
        Me.chkEsporta2.Checked = Gara.TGSSEnable2
        ' The ranking-type choice is shown only when the options' Extra list contains this code;
        ' otherwise "best positions" is forced.
        If MyEngine.Instance.Opzioni.Extra.Contains(281979) Then
            Me.optMiglioriPosizioni.Checked = Gara.TGSSClassificaPunti
            Me.optMigliorPunteggio.Checked = Not Gara.TGSSClassificaPunti
            Me.GroupTipo.Visible = True
        Else
            Me.optMiglioriPosizioni.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including after printing, so edits are kept even when nothing is
    ''' printed.
    ''' </summary>
    Private Sub FrmStampaTrailGSS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Salva()
    End Sub
    Private Sub Salva()
        Gara.TGSSOpen1 = GetValue(Me.cmbOpen1.SelectedItem)
        Gara.TGSSParaD1 = GetValue(Me.cmbParaD1.SelectedItem)
        Gara.TGSSParaH1 = GetValue(Me.cmbParaH1.SelectedItem)
        Gara.TGSSOpen2 = GetValue(Me.cmbOpen2.SelectedItem)
        Gara.TGSSParaD2 = GetValue(Me.cmbParaD2.SelectedItem)
        Gara.TGSSParaH2 = GetValue(Me.cmbParaH2.SelectedItem)
        Gara.TGSSEnable1 = Me.chkEsporta1.Checked
        Gara.TGSSEnable2 = Me.chkEsporta2.Checked
        Gara.TGSSClassificaPunti = Me.optMiglioriPosizioni.Checked
    End Sub

    ''' <summary>
    ''' Returns the category's Nome, or "" for the blank entry or no selection.
    ''' </summary>
    Private Function GetValue(ByVal selectedItem As Object) As String
        Dim cat As DatiCategoria = TryCast(selectedItem, DatiCategoria)
        If cat IsNot Nothing Then Return cat.Nome
        Return ""
    End Function

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        ' Each checked group needs an Open category plus at least one of ParaH/ParaD, e.g. Open
        ' and ParaD set with ParaH blank passes.
        If Not Me.chkEsporta1.Checked And Not Me.chkEsporta2.Checked Then
            MessageBox.Show(LM.T("Selezionare un gruppo da stampare"), "CS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Me.chkEsporta1.Checked Then
            If Me.cmbOpen1.SelectedIndex < 1 OrElse (Me.cmbParaH1.SelectedIndex < 1 AndAlso Me.cmbParaD1.SelectedIndex < 1) Then
                MessageBox.Show(LM.T("Selezionare le categorie da stampare"), "CS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        If Me.chkEsporta2.Checked Then
            If Me.cmbOpen2.SelectedIndex < 1 OrElse (Me.cmbParaH2.SelectedIndex < 1 AndAlso Me.cmbParaD2.SelectedIndex < 1) Then
                MessageBox.Show(LM.T("Selezionare le categorie da stampare"), "CS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' Saves first so the race holds the current choices before printing; Close then calls
        ' Salva again.
        Salva()
        StampePdf.Instance.StampaClassificheTrailGSS(Me.chkEsporta1.Checked, Me.chkEsporta2.Checked, optMiglioriPosizioni.Checked)
        Me.Close()
    End Sub
End Class
