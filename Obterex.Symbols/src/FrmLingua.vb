' Lets the user pick the language for the program and the language for printouts. On load it
' translates the form and fills two image combo boxes with flag images from the current language
' configuration, preselecting the saved codes or else the first entry. On OK it reads both
' selections back and warns and stops if either is missing. Otherwise it writes both codes to the
' configuration, saves it, reloads the dictionary and closes with an OK result.
Imports Obterex.Engine.Dati
Imports Obterex.Engine

Public Class FrmLingua
    Private Sub FrmLingua_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        CaricaLingue()
    End Sub
    Private Sub CaricaLingue()
        ' Both combos show 22x14 images, the same size as the blank bitmap GetImmagine falls back
        ' to.
        cmbProgram.ImageSize = New Drawing.Size(22, 14)
        cmbStampe.ImageSize = New Drawing.Size(22, 14)

        ' The counter follows the loop by hand because For Each gives no index; it matches the
        ' Items position because each pass adds exactly one item.
        Dim i As Integer = 0
        For Each l As Langs.LangData In Langs.LangConfig.Instance.CurrentConfiguration.Langs
            Me.cmbProgram.Items.Add(New Evnovo.Windows.ComboBoxItem(l, GetImmagine(l.Code)))
            If Langs.LangConfig.Instance.CurrentConfiguration.Program = l.Code Then
                cmbProgram.SelectedIndex = i
            End If
            i += 1
        Next
        i = 0
        For Each l As Langs.LangData In Langs.LangConfig.Instance.CurrentConfiguration.PrintLangs
            Me.cmbStampe.Items.Add(New Evnovo.Windows.ComboBoxItem(l, GetImmagine(l.Code)))
            If Langs.LangConfig.Instance.CurrentConfiguration.Print = l.Code Then
                cmbStampe.SelectedIndex = i
            End If
            i += 1
        Next
        ' If no entry matched the saved code, the first entry is selected instead.
        If cmbProgram.SelectedIndex < 0 Then cmbProgram.SelectedIndex = 0
        If cmbStampe.SelectedIndex < 0 Then cmbStampe.SelectedIndex = 0
    End Sub
    Private Function GetImmagine(ByVal code As String) As Drawing.Image
        ' Any exception from the flag lookup is swallowed, so a code with no flag gets a blank
        ' image instead of stopping the list.
        Try
            Return Evnovo.Nations.DatiNazione.GetBandieraNazione(code)
        Catch
        End Try
        Return New Drawing.Bitmap(22, 14)
    End Function
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim l As Langs.LangData = GetCode(cmbProgram)
        Dim lp As Langs.LangData = GetCode(cmbStampe)
        ' Both checks run before anything is written, so the configuration is left untouched when
        ' either choice is missing.
        If l Is Nothing Then
            MessageBox.Show(Module1.LM.T("Selezionare una lingua di programma"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If lp Is Nothing Then
            MessageBox.Show(Module1.LM.T("Selezionare una lingua per le stampe"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Langs.LangConfig.Instance.CurrentConfiguration.Program = l.Code
        Langs.LangConfig.Instance.CurrentConfiguration.Print = lp.Code
        Langs.LangConfig.Instance.Save()

        ' The dictionary is reloaded only after the new codes have been saved.
        Module1.CaricaDizionario()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Returns Nothing if nothing is selected or the item's value is not a LangData; cmdOk_Click
    ''' treats both cases as no choice.
    ''' </summary>
    Private Function GetCode(ByVal cmb As Evnovo.Windows.ImagedComboBox) As Langs.LangData
        Dim it As Evnovo.Windows.ComboBoxItem = TryCast(cmb.SelectedItem, Evnovo.Windows.ComboBoxItem)
        If it Is Nothing Then Return Nothing
        Return TryCast(it.Value, Langs.LangData)
    End Function
    Private Sub FrmLingua_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

    End Sub
End Class
