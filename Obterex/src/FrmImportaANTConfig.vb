' Dialog that edits the ANT import settings of the race held by the engine instance. On load it
' fills the version list and copies the stored settings into the controls. Changing the version
' enables, hides or clears the dependent fields. OK writes every control back, calls the main
' form's ModificaFile and closes. The combo index is stored directly as the version, so item order
' must match ANTVersion.
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class FrmImportaANTConfig

  Public File As String

  Private ReadOnly Property Gara As DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
    Gara.ANT.ImportAutoVersion = cmbVersion.SelectedIndex
    Gara.ANT.DownloadResultsUrl = txtUrlTemp.Text
    Gara.ANT.DownloadPunchesUrl = txtUrlPre.Text
    Gara.ANT.ImportTimeAutoCP = chkImportaTempi.Checked
    Gara.ANT.ControlloPunzDoppia = chkDoppiaRisposta.Checked
    Gara.ANT.ControlloPunzTempo = chkControllaTempo.Checked
    frmMain.ModificaFile()


    Me.Close()
  End Sub

  Private Sub FrmImportaANTConfig_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    LM.Translate(Me)

    cmbVersion.Items.Add("4.8")
    cmbVersion.Items.Add("4.9")
    cmbVersion.Items.Add("4.10")
    ' Setting the index raises SelectedIndexChanged, so enabled and visible states are applied
    ' here, before the text boxes are filled below.
    cmbVersion.SelectedIndex = Gara.ANT.ImportAutoVersion
    txtUrlTemp.Text = Gara.ANT.DownloadResultsUrl
    txtUrlPre.Text = Gara.ANT.DownloadPunchesUrl
    chkImportaTempi.Checked = Gara.ANT.ImportTimeAutoCP
    chkDoppiaRisposta.Checked = Gara.ANT.ControlloPunzDoppia
    chkControllaTempo.Checked = Gara.ANT.ControlloPunzTempo
    If String.IsNullOrEmpty(txtUrlTemp.Text) Then txtUrlTemp.Text = "http://"
    ' The punches URL gets a default only for 4.9, the one version where that box is enabled.
    If String.IsNullOrEmpty(txtUrlPre.Text) AndAlso Gara.ANT.ImportAutoVersion = ANTVersion.v49 Then txtUrlPre.Text = "http://"
  End Sub

  Private Sub cmbVersion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbVersion.SelectedIndexChanged
    ' True for 4.9 and 4.10, because the index is compared with the enum values.
    Dim bNewVersion = cmbVersion.SelectedIndex >= ANTVersion.v49
    Dim bOld As Boolean = (cmbVersion.SelectedIndex = ANTVersion.v48)
    Dim b49 As Boolean = (cmbVersion.SelectedIndex = ANTVersion.v49)
    Dim bNew As Boolean = (cmbVersion.SelectedIndex = ANTVersion.v410)
    lblPre.Enabled = b49
    txtUrlPre.Enabled = b49
    ' Only 4.10 shows lblRisultati; every other version shows lblRisultatiTempo.
    lblRisultati.Visible = bNewVersion AndAlso Not b49
    lblRisultatiTempo.Visible = Not lblRisultati.Visible
    chkImportaTempi.Enabled = bNewVersion
    ' Clearing the box means OK saves an empty punches URL for every version except 4.9.
    If Not b49 Then txtUrlPre.Text = ""
    If (bOld) Then
      chkImportaTempi.Checked = False
    End If

    ' The duplicate-punch and time checks are offered only for 4.10.
    chkControllaTempo.Enabled = bNew
    chkDoppiaRisposta.Enabled = bNew
  End Sub

  Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    ' Raised by F1; opens a fixed topic in the FileGuida help file.
    Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1181")
  End Sub
End Class
