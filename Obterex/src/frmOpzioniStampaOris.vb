' Dialog that edits the print options held in the current competition's StampaOris settings. On
' load it creates those settings if they are missing, fills the header-mode list and copies each
' stored value into its control. While the dialog is open, the two temperature boxes show a
' Fahrenheit equivalent, and the two entry-list checkboxes clear each other. cmdOk_Click writes
' every control back and confirms the dialog.
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Obterex.Engine

Public Class FrmOpzioniStampaOris

    ''' <summary>
    ''' The getter reads the engine instance on each access, so the form always works on whichever
    ''' competition is current.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmOpzioniStampaOris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        ' The new default object stays attached to the competition even if the dialog is then
        ' cancelled.
        If Gara.StampaOris Is Nothing Then Gara.StampaOris = New DatiStampaOris

        ' The list order must match the numeric values of IOCHeaderSpecification, because the
        ' index is set from the stored value and cast back on OK; for example, "Revised" is index
        ' 2 and enum value 2.
        cmbHeaderMode.Items.Clear()
        cmbHeaderMode.Items.Add("None")
        cmbHeaderMode.Items.Add("Test Report")
        cmbHeaderMode.Items.Add("Revised")

        With Gara.StampaOris
            cmbCondizioni.Text = .Condizioni
            cmbCondizioniNeve.Text = .CondizioniNeve
            chkStampaMeteo.Checked = .StampaMeteo
            chkStampaNote.Checked = .StampaNote
            ' A stored value outside the control's Minimum to Maximum range makes this assignment
            ' throw ArgumentOutOfRangeException.
            udTemperaturaNeve.Value = .TemperaturaNeve
            udTemperaturaAria.Value = .TemperaturaAria
            txtNote.Text = .Note
            chkCardBackup.Checked = .StampaCardBackup
            chkStampaBibRelay.Checked = .StampaBibRelay
            chkStampaPettorale.Checked = .StampaBibEntryList
            chkNeve.Checked = .StampaMeteoNeve
            chkStampaIofId.Checked = .StampaIofId
            chkStampaDataOra.Checked = .StampaDataOra
            chkStampaCategoriaEntrylist.Checked = .StampaCategoriaEntryList
            cmbHeaderMode.SelectedIndex = .HeaderSpecification
            dtHeader.Value = .HeaderSpecificationDate
        End With
    End Sub

    Private Sub udTemperaturaStart_ValueChanged(sender As Object, e As EventArgs) Handles udTemperaturaNeve.ValueChanged
        lblStartF.Text = Convert(CType(sender, NumericUpDown))
    End Sub

    ''' <summary>
    ''' Converts Celsius to rounded Fahrenheit as C × 1.8 + 32; for example, -5 becomes 23 °F and 20
    ''' becomes 68 °F.
    ''' </summary>
    Private Function Convert(ud As NumericUpDown) As String
        If ud Is Nothing Then Return "- °F"
        Return String.Format("{0} °F", Math.Round(System.Convert.ToDouble(ud.Value) * 1.8 + 32))
    End Function

    Private Sub udTemperaturaFinish_ValueChanged(sender As Object, e As EventArgs) Handles udTemperaturaAria.ValueChanged
        lblFinishF.Text = Convert(CType(sender, NumericUpDown))
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click


        With Gara.StampaOris
            .StampaMeteo = chkStampaMeteo.Checked
            .StampaNote = chkStampaNote.Checked
            .Condizioni = cmbCondizioni.Text
            .CondizioniNeve = cmbCondizioniNeve.Text
            ' ToInt32 rounds any fractional value to the nearest integer.
            .TemperaturaNeve = System.Convert.ToInt32(udTemperaturaNeve.Value)
            .TemperaturaAria = System.Convert.ToInt32(udTemperaturaAria.Value)
            .Note = txtNote.Text
            .StampaCardBackup = chkCardBackup.Checked
            .StampaBibRelay = chkStampaBibRelay.Checked
            .StampaBibEntryList = chkStampaPettorale.Checked
            .StampaMeteoNeve = chkNeve.Checked
            .StampaIofId = chkStampaIofId.Checked
            .StampaDataOra = chkStampaDataOra.Checked
            .StampaCategoriaEntryList = chkStampaCategoriaEntrylist.Checked
            ' When no item is selected, SelectedIndex is -1 and that value is stored as is.
            .HeaderSpecification = CType(cmbHeaderMode.SelectedIndex, IOCHeaderSpecification)
            .HeaderSpecificationDate = dtHeader.Value
        End With
        ' Setting DialogResult closes a modal dialog and reports OK to the caller.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub chkNeve_CheckedChanged(sender As Object, e As EventArgs) Handles chkNeve.CheckedChanged

    End Sub

    Private Sub chkStampaMeteo_CheckedChanged(sender As Object, e As EventArgs) Handles chkStampaMeteo.CheckedChanged

    End Sub

    ''' <summary>
    ''' Unchecking the other box re-enters its handler, but that handler acts only on a checked box,
    ''' so the two handlers cannot loop.
    ''' </summary>
    Private Sub chkStampaPettorale_CheckedChanged(sender As Object, e As EventArgs) Handles chkStampaPettorale.CheckedChanged
        If chkStampaPettorale.Checked Then chkStampaCategoriaEntrylist.Checked = False
    End Sub

    Private Sub chkStampaCategoriaEntrylist_CheckedChanged(sender As Object, e As EventArgs) Handles chkStampaCategoriaEntrylist.CheckedChanged
        If chkStampaCategoriaEntrylist.Checked Then chkStampaPettorale.Checked = False
    End Sub
End Class
