Partial Friend Class FrmPunti
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents _ImgPunto_14 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_13 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_13 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_12 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_12 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_11 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_11 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_10 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_10 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_9 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_9 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_8 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_8 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_7 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_7 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_6 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_6 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_5 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_5 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_4 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_4 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_3 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_3 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_2 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_2 As System.Windows.Forms.PictureBox
    Public WithEvents _LblPunto_1 As System.Windows.Forms.Label
    Public WithEvents _ImgPunto_1 As System.Windows.Forms.PictureBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents ChkObbligatorio As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents ImgPunto As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents LblPunto As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents TxtPunteggio As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents TxtPunto As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#End Region
End Class
