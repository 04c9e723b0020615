Imports Obterex.Langs

''' <summary>
''' Opzioni → Lingua: the program's language, saved in the language configuration; the dictionary
''' is loaded again at once, the menus follow at the next start.
''' </summary>
Friend Class FrmLingua

    Private Sub FrmLingua_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        cmbProgram.ImageSize = New Size(22, 14)
        For Each ld As LangData In LangConfig.Instance.CurrentConfiguration.Langs
            Dim i As Integer = cmbProgram.Items.Add(New Evnovo.Windows.ComboBoxItem(ld, GetImmagine(ld.Code)))
            If ld.Code = LangConfig.Instance.CurrentConfiguration.Program Then cmbProgram.SelectedIndex = i
        Next
        If cmbProgram.SelectedIndex < 0 AndAlso cmbProgram.Items.Count > 0 Then cmbProgram.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' A flag that can't be loaded gives a blank one, so the language stays listed.
    ''' </summary>
    Private Function GetImmagine(code As String) As Image
        Try
            Return Evnovo.Nations.DatiNazione.GetBandieraNazione(code)
        Catch
        End Try
        Return New Bitmap(22, 14)
    End Function

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim cbi As Evnovo.Windows.ComboBoxItem = TryCast(cmbProgram.SelectedItem, Evnovo.Windows.ComboBoxItem)
        Dim ld As LangData = If(cbi Is Nothing, Nothing, TryCast(cbi.Value, LangData))
        If ld Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una lingua di programma"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        LangConfig.Instance.CurrentConfiguration.Program = ld.Code
        LangConfig.Instance.Save()
        CaricaDizionario()
        DialogResult = DialogResult.OK
    End Sub

End Class
