Partial Class FrmImpostazioni
    Inherits System.Windows.Forms.Form

    Public WithEvents CartellaSalvataggio As System.Windows.Forms.GroupBox
    Public WithEvents chkApriUltimoFile As System.Windows.Forms.CheckBox
    Public WithEvents CartellaSalvataggio2 As System.Windows.Forms.GroupBox
    Public WithEvents OptBackup10 As System.Windows.Forms.RadioButton
    Public WithEvents OptBackup5 As System.Windows.Forms.RadioButton
    Public WithEvents OptBackup2 As System.Windows.Forms.RadioButton
    Public WithEvents OptBackup1 As System.Windows.Forms.RadioButton
    Public WithEvents CartellaSalvataggio1 As System.Windows.Forms.GroupBox
    Public WithEvents OptTempo As System.Windows.Forms.RadioButton
    Public WithEvents OptAuto As System.Windows.Forms.RadioButton
    Public WithEvents OptManuale As System.Windows.Forms.RadioButton
    Public WithEvents CartellaCrono As System.Windows.Forms.GroupBox
    Public WithEvents CmdImposta As System.Windows.Forms.Button
    Public WithEvents TxtPercorso As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CartellaIscrizioni As System.Windows.Forms.GroupBox
    Public WithEvents ChkSocieta As System.Windows.Forms.CheckBox
    Public WithEvents ChkCodiceSocieta As System.Windows.Forms.CheckBox
    Public WithEvents ChkNome As System.Windows.Forms.CheckBox
    Public WithEvents ChkNazione As System.Windows.Forms.CheckBox
    Public WithEvents ChkTessera As System.Windows.Forms.CheckBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CartellaStampe As System.Windows.Forms.GroupBox
    Public WithEvents chkStampaPunteggiGaraChiusa As System.Windows.Forms.CheckBox
    Public WithEvents chkUnaCategoriaPagina As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents OptStampaPDF As System.Windows.Forms.RadioButton
    Public WithEvents OptStampaOLD As System.Windows.Forms.RadioButton
    Public WithEvents ChkStampaGrigliaPDF As System.Windows.Forms.CheckBox
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents chkStampaBandiera As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaDatiCategoria As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaPercorso As System.Windows.Forms.CheckBox
    Public WithEvents ChkAutoOpenFile As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaMinutiMancanti As System.Windows.Forms.CheckBox
    Public WithEvents chkNonStampareCatVuote As System.Windows.Forms.CheckBox
    Public WithEvents chkRicevutaPersonalizzata As System.Windows.Forms.CheckBox
    Public WithEvents chkPercorso As System.Windows.Forms.CheckBox
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents chkAutoCompletamento As System.Windows.Forms.CheckBox
End Class
