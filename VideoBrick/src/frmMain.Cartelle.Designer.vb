Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents CartellaLogo As System.Windows.Forms.GroupBox
    Public WithEvents ChkLogo As System.Windows.Forms.CheckBox
    Public WithEvents CmdLogo As System.Windows.Forms.Button
    Public WithEvents ImgLogo As System.Windows.Forms.PictureBox
    Public WithEvents CartellaOpzioni As System.Windows.Forms.GroupBox
    Public WithEvents chkStaffette As System.Windows.Forms.CheckBox
    Public WithEvents cmdCategorie As System.Windows.Forms.Button
    Public WithEvents chkAbilitaScorrimento As System.Windows.Forms.CheckBox
    Public WithEvents CmbScorrimento As System.Windows.Forms.ComboBox
    Public WithEvents ChkTitoli As System.Windows.Forms.CheckBox
    Public WithEvents CmbSecTot As System.Windows.Forms.ComboBox
    Public WithEvents ChkClassifiche As System.Windows.Forms.CheckBox
    Public WithEvents ChkPartenza As System.Windows.Forms.CheckBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents CartellaFileGara As System.Windows.Forms.GroupBox
    Public WithEvents TxtFileGara As System.Windows.Forms.TextBox
    Public WithEvents CmdFileGara As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents txtWebServer As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents optScorriUnaRiga As System.Windows.Forms.CheckBox
End Class
