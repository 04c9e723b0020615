Partial Class frmModificaAtleti
    Inherits System.Windows.Forms.Form

    Public WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Public WithEvents cmdCerca As System.Windows.Forms.Button
    Public WithEvents ChkQuotaManuale As System.Windows.Forms.CheckBox
    Public WithEvents Cmd0 As System.Windows.Forms.Button
    Public WithEvents CmdCalcola As System.Windows.Forms.Button
    Public WithEvents _ChkNoleggio_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkNoleggio_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkNoleggio_1 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkNoleggio_0 As System.Windows.Forms.CheckBox
    Public WithEvents TxtCard As System.Windows.Forms.TextBox
    Public WithEvents CmbNazione As System.Windows.Forms.ComboBox
    Public WithEvents TxtTessera As System.Windows.Forms.TextBox
    Public WithEvents CmdElencoSocieta As System.Windows.Forms.Button
    Public WithEvents CmdCancellaSocieta As System.Windows.Forms.Button
    Public WithEvents CmbCategoria As System.Windows.Forms.ComboBox
    Public WithEvents TxtPettorale As System.Windows.Forms.TextBox
    Public WithEvents TxtCodiceSocieta As System.Windows.Forms.TextBox
    Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
    Public WithEvents TxtNome As System.Windows.Forms.TextBox
    Public WithEvents CmdSalva As System.Windows.Forms.Button
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents lblPercorso As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblPettorale As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ChkNoleggio As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
End Class
