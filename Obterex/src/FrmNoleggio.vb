' Lets the user edit the four rental fees of the race held by MyEngine.Instance. Load copies each
' fee into its controls. Fees 1 to 3 also carry a minus option, an enable box and a description.
' OK checks that every enabled fee has a description, then writes all values back, recalculates
' fees when athletes exist, marks the file modified and closes.
Imports Obterex.Engine


Partial Friend Class FrmNoleggio
	Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each read goes through MyEngine.Instance, so the form works on whatever race the engine holds
  ''' when the code runs.
  ''' </summary>
  Private ReadOnly Property Gara As Dati.DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  ''' <summary>
  ''' Closes without writing anything back, because only cmdOk_Click changes Gara.
  ''' </summary>
  Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
    Me.Close()
  End Sub

  Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
    ' All checks run before any write, so an early Return leaves every fee unchanged.
    If chkNoleggio1.Checked And String.IsNullOrEmpty(txtNoleggio1.Text) Then
      MsgBox(LM.T("Inserire descrizione Noleggio {0}", 1), MsgBoxStyle.Exclamation, LM.T("Noleggio"))
      Return
    End If
    If chkNoleggio2.Checked And String.IsNullOrEmpty(txtNoleggio2.Text) Then
      MsgBox(LM.T("Inserire descrizione Noleggio {0}", 2), MsgBoxStyle.Exclamation, LM.T("Noleggio"))
      Return
    End If
    If chkNoleggio3.Checked And String.IsNullOrEmpty(txtNoleggio3.Text) Then
      MsgBox(LM.T("Inserire descrizione Noleggio {0}", 3), MsgBoxStyle.Exclamation, LM.T("Noleggio"))
      Return
    End If

    ' Each fee is the whole spinner plus the hundredths spinner divided by 100, e.g. 12 and 50
    ' give 12.5.
    Gara.Noleggi(0).Quota = CDbl(udEuro0.Value) + CDbl(udCent0.Value) / 100
    Gara.Noleggi(1).Quota = CDbl(udEuro1.Value) + CDbl(udCent1.Value) / 100
    Gara.Noleggi(2).Quota = CDbl(udEuro2.Value) + CDbl(udCent2.Value) / 100
    Gara.Noleggi(3).Quota = CDbl(udEuro3.Value) + CDbl(udCent3.Value) / 100

    ' The sign is applied after the amount is built, and fee 0 has no minus option, so it is never
    ' negative.
    If optMeno1.Checked Then Gara.Noleggi(1).Quota = -Gara.Noleggi(1).Quota
    If optMeno2.Checked Then Gara.Noleggi(2).Quota = -Gara.Noleggi(2).Quota
    If optMeno3.Checked Then Gara.Noleggi(3).Quota = -Gara.Noleggi(3).Quota


    ' Descriptions are stored even when the fee is disabled, so they come back if it is
    ' re-enabled.
    Gara.Noleggi(1).Abilita = chkNoleggio1.Checked
    Gara.Noleggi(2).Abilita = chkNoleggio2.Checked
    Gara.Noleggi(3).Abilita = chkNoleggio3.Checked
    Gara.Noleggi(1).Descrizione = txtNoleggio1.Text
    Gara.Noleggi(2).Descrizione = txtNoleggio2.Text
    Gara.Noleggi(3).Descrizione = txtNoleggio3.Text

    ' Recalculation runs only when there are athletes.
    If Gara.Atleti.Count > 0 Then Helpers.Instance.RicalcolaQuote()

    frmMain.Instance.ModificaFile()
    Me.Close()
  End Sub

  Private Sub FrmNoleggio_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    'Carica la traduzione
    LM.Translate(Me, ToolTip1)

    ' The amount is split into whole and hundredths, e.g. 12.5 gives 12 and 50.
    udEuro0.Value = Math.Floor(Gara.Noleggi(0).Quota)
    udCent0.Value = (Gara.Noleggi(0).Quota - udEuro0.Value) * 100


    CaricaQuota(Gara.Noleggi(1).Quota, optMeno1, udEuro1, udCent1)
    CaricaQuota(Gara.Noleggi(2).Quota, optMeno2, udEuro2, udCent2)
    CaricaQuota(Gara.Noleggi(3).Quota, optMeno3, udEuro3, udCent3)

    chkNoleggio1.Checked = Gara.Noleggi(1).Abilita
    chkNoleggio2.Checked = Gara.Noleggi(2).Abilita
    chkNoleggio3.Checked = Gara.Noleggi(3).Abilita

    ' Syncs the panels directly, since CheckedChanged does not fire when Checked is set to the
    ' value it already has.
    CartellaNoleggio1.Enabled = chkNoleggio1.Checked
    CartellaNoleggio2.Enabled = chkNoleggio2.Checked
    CartellaNoleggio3.Enabled = chkNoleggio3.Checked

    txtNoleggio1.Text = Gara.Noleggi(1).Descrizione
    txtNoleggio2.Text = Gara.Noleggi(2).Descrizione
    txtNoleggio3.Text = Gara.Noleggi(3).Descrizione


    lblEuro0.Text = Gara.Valuta
    lblEuro1.Text = Gara.Valuta
    lblEuro2.Text = Gara.Valuta
    lblEuro3.Text = Gara.Valuta

  End Sub

  ''' <summary>
  ''' A negative fee checks the minus option and shows its absolute value, e.g. -3.25 gives 3 and
  ''' 25. This method never unchecks the minus option.
  ''' </summary>
  Private Sub CaricaQuota(ByVal quota As Double, ByVal checkMeno As RadioButton, ByVal controlEuro As DevAge.Windows.Forms.DevAgeNumericUpDown, ByVal controlCent As DevAge.Windows.Forms.DevAgeNumericUpDown)
    If quota < 0 Then
      checkMeno.Checked = True
      quota = -quota
    End If

    controlEuro.Value = Math.Floor(quota)
    controlCent.Value = (quota - controlEuro.Value) * 100
  End Sub

  ''' <summary>
  ''' Keeps the panel enabled only while its box is checked.
  ''' </summary>
  Private Sub chkNoleggio1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoleggio1.CheckedChanged
    CartellaNoleggio1.Enabled = chkNoleggio1.Checked
  End Sub

  Private Sub chkNoleggio2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoleggio2.CheckedChanged
    CartellaNoleggio2.Enabled = chkNoleggio2.Checked
  End Sub

  Private Sub chkNoleggio3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoleggio3.CheckedChanged
    CartellaNoleggio3.Enabled = chkNoleggio3.Checked
  End Sub

  Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
    ' Help opens FileGuida at a fixed topic id.
    Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1038")
  End Sub

End Class
