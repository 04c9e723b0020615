' Lets the user pick a program language and a print language from two image combo boxes, each
' entry shown with a flag. On load the form translates itself and fills both lists from the
' current language configuration, selecting the configured codes or else the first entry. On OK it
' reads the chosen LangData from each list, stores both codes, saves the configuration, calls
' CaricaDizionario and closes with DialogResult OK.
Imports Obterex.Langs
Imports Evnovo.Nations

Public Class FrmLingua

    Private Sub FrmLingua_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        CaricaLingue()
    End Sub

    Private Sub CaricaLingue()
        ' The size matches the 22x14 blank bitmap that GetImmagine returns when no flag is found,
        ' so every row is laid out the same way.
        cmbProgram.ImageSize = New Size(22, 14)
        cmbStampe.ImageSize = New Size(22, 14)
        Dim k As Integer = 0
        ' k is the index of the item just added, so the row whose code equals Program becomes
        ' selected. If several rows match, the last one wins.
        For Each ld As LangData In LangConfig.Instance.CurrentConfiguration.Langs
            cmbProgram.Items.Add(New Evnovo.Windows.ComboBoxItem(ld, GetImmagine(ld.Code)))
            If LangConfig.Instance.CurrentConfiguration.Program = ld.Code Then
                cmbProgram.SelectedIndex = k
            End If
            k = k + 1
        Next

        k = 0
        For Each ld As LangData In LangConfig.Instance.CurrentConfiguration.PrintLangs
            cmbStampe.Items.Add(New Evnovo.Windows.ComboBoxItem(ld, GetImmagine(ld.Code)))
            If LangConfig.Instance.CurrentConfiguration.Print = ld.Code Then
                cmbStampe.SelectedIndex = k
            End If
            k = k + 1
        Next
        ' Falls back to the first entry when the configured code does not appear in the list.
        If cmbProgram.SelectedIndex < 0 Then cmbProgram.SelectedIndex = 0
        If cmbStampe.SelectedIndex < 0 Then cmbStampe.SelectedIndex = 0

    End Sub

    Private Function GetImmagine(ByVal code As String) As Image
        Try
            ' Any exception from the flag lookup is swallowed, and a blank 22x14 image is used
            ' instead.
            Return DatiNazione.GetBandieraNazione(code)
        Catch
        End Try
        Return New Bitmap(22, 14)

    End Function

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim ldProgram As LangData = GetCode(cmbProgram)
        Dim ldPrint As LangData = GetCode(cmbStampe)
        If ldProgram Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una lingua di programma"), "", MessageBoxButtons.OK,MessageBoxIcon.Exclamation)
            Return
        End If
        If ldPrint Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una lingua per le stampe"), "", MessageBoxButtons.OK,MessageBoxIcon.Exclamation)
            Return
        End If
        ' Both selections are checked before either code is written, so a failed check leaves the
        ' configuration unchanged.
        LangConfig.Instance.CurrentConfiguration.Program = ldProgram.Code
        LangConfig.Instance.CurrentConfiguration.Print = ldPrint.Code
        LangConfig.Instance.Save()
        CaricaDizionario()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Function GetCode(ByVal cmb As Evnovo.Windows.ImagedComboBox) As LangData
        ' Returns Nothing when nothing is selected, or when the item or its value is not of the
        ' expected type. cmdOk_Click reports that case to the user.
        Dim cbi As Evnovo.Windows.ComboBoxItem = TryCast(cmb.SelectedItem, Evnovo.Windows.ComboBoxItem)
        If cbi Is Nothing Then Return Nothing
        Return TryCast(cbi.Value, LangData)
    End Function

    Private Sub FrmLingua_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

    End Sub
End Class
