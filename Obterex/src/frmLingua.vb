' Lets the user choose two languages, one for the program and one for printing, from the
' configured language lists, and saves the choice. On load, the form is passed to LM.Translate.
' CaricaLingue then fills both image combo boxes with ComboBoxItem entries, each pairing a
' LangData with a flag image, and preselects the entry whose Code matches the current
' configuration. Changing a selection shows that language's author label only when an author is
' set. cmdOk_Click reads both selections back through GetCode, writes their codes into LangConfig,
' saves it, calls CaricaDizionari and sets DialogResult to OK.
Imports Evnovo.Windows
Imports Evnovo.Nations
Imports Obterex.Langs

Public Class FrmLingua

    Private Sub FrmLingua_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        CaricaLingue()
    End Sub

    Private Sub CaricaLingue()
        cmbProgram.ImageSize = New Size(22, 14)
        cmbStampe.ImageSize = New Size(22, 14)

        Dim i As Integer = 0
        For Each lang As LangData In LangConfig.Instance.CurrentConfiguration.Langs
            cmbProgram.Items.Add(New ComboBoxItem(lang, GetImmagine(lang.Code)))
            ' i is the position of the item just added, so a matching code selects that item;
            ' setting SelectedIndex also raises SelectedIndexChanged, which updates the author
            ' label.
            If LangConfig.Instance.CurrentConfiguration.Program = lang.Code Then cmbProgram.SelectedIndex = i
            i += 1
        Next

        i = 0
        For Each lang As LangData In LangConfig.Instance.CurrentConfiguration.PrintLangs
            cmbStampe.Items.Add(New ComboBoxItem(lang, GetImmagine(lang.Code)))
            If LangConfig.Instance.CurrentConfiguration.Print = lang.Code Then cmbStampe.SelectedIndex = i
            i += 1
        Next

        ' When the saved code matched no entry, the index is still unset, so the first entry is
        ' chosen.
        If cmbProgram.SelectedIndex < 0 Then cmbProgram.SelectedIndex = 0
        If cmbStampe.SelectedIndex < 0 Then cmbStampe.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Any exception from the flag lookup is swallowed, and a blank 22x14 bitmap matching the combo
    ''' image size is returned instead.
    ''' </summary>
    Private Function GetImmagine(ByVal code As String) As Image
        Try
            Return DatiNazione.GetBandieraNazione(code)
        Catch
        End Try
        Return New Bitmap(22, 14)
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim prg = GetCode(cmbProgram)
        Dim stampa = GetCode(cmbStampe)

        ' GetCode returns Nothing when nothing is selected or the item's value is not a LangData,
        ' so the method warns and leaves the configuration untouched.
        If prg Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una lingua di programma"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If stampa Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una lingua per le stampe"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        LangConfig.Instance.CurrentConfiguration.Program = prg.Code
        LangConfig.Instance.CurrentConfiguration.Print = stampa.Code
        LangConfig.Instance.Save()

        CaricaDizionari(False, True)

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Function GetCode(ByVal cmb As ImagedComboBox) As LangData
        Dim item As ComboBoxItem = TryCast(cmb.SelectedItem, ComboBoxItem)
        If item Is Nothing Then Return Nothing
        Return TryCast(item.Value, LangData)
    End Function

    Private Sub FrmLingua_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1032")
    End Sub

    Private Sub cmbProgram_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProgram.SelectedIndexChanged
        Dim lang As ComboBoxItem = cmbProgram.SelectedItem
        ' The label is hidden for a null or empty author, but its text is still set.
        lblAuthorProgram.Visible = Not String.IsNullOrEmpty(lang.Value.Author)
        lblAuthorProgram.Text = LM.T("Autore: {0}", lang.Value.Author)
    End Sub

    Private Sub cmbStampe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStampe.SelectedIndexChanged
        Dim lang As ComboBoxItem = cmbStampe.SelectedItem
        lblAuthorStampe.Visible = Not String.IsNullOrEmpty(lang.Value.Author)
        lblAuthorStampe.Text = LM.T("Autore: {0}", lang.Value.Author)
    End Sub
End Class
