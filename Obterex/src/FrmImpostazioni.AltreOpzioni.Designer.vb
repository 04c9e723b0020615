Partial Class FrmImpostazioni
    Inherits System.Windows.Forms.Form

    Public WithEvents chkStampaFirmaSocieta As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaParzialiStaffette As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaPuntiParzialiGSS As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaDecimi As System.Windows.Forms.CheckBox
    Public WithEvents chkStessoMinutoStessaPagina As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaClassificaLudica As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaSoloIscrittiTutteLeGare As System.Windows.Forms.CheckBox
    Public WithEvents chkIscrizioneSceltaAuto As System.Windows.Forms.CheckBox
    Public WithEvents chkCotrolloEta As System.Windows.Forms.CheckBox
    Public WithEvents optBackup20 As System.Windows.Forms.RadioButton
    Public WithEvents optBackup50 As System.Windows.Forms.RadioButton
    Public WithEvents chkStampaTotIscritti As System.Windows.Forms.CheckBox
    Public WithEvents chkStampaNazioneElencoSocieta As System.Windows.Forms.CheckBox
End Class
