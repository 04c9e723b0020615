Imports Obterex.Prints

''' <summary>
''' ORIS print settings: sport and footer text, the three logos and what the result lists show.
''' The given configuration is changed in place on OK.
''' </summary>
Public Class FrmIOCConfig

    Private ReadOnly Config As IOCPrintConfig

    Public Sub New(config As IOCPrintConfig)
        InitializeComponent()
        Me.Config = config
    End Sub

    Private Sub FrmIOCConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtSport.Text = Config.Sport
        txtFooter.Text = Config.Footer
        txtLogo.Text = NomeFile(Config.Logo)
        txtLogoSport.Text = NomeFile(Config.LogoSport)
        txtLogoSponsor.Text = NomeFile(Config.LogoSponsor)
        chkNomeFile.Checked = Config.PrintNameFile
        chkNonPartiti.Checked = Config.StampaNonPartiti
        chkCategoriaTitolo.Checked = Config.StampaCategoriaTitolo
    End Sub

    ''' <summary>
    ''' A built-in image shows as an empty box.
    ''' </summary>
    Private Function NomeFile(img As IOCImage) As String
        Return If(img.ResImage, "", img.ImageName)
    End Function

    ''' <summary>
    ''' A file name replaces the image; an empty box keeps a built-in image and clears a file.
    ''' </summary>
    Private Sub Imposta(img As IOCImage, txt As TextBox)
        If img.ResImage AndAlso txt.Text = "" Then Return
        img.ResImage = False
        img.ImageName = txt.Text
    End Sub

    Private Sub cmdLogo_Click(sender As Object, e As EventArgs) Handles cmdLogo.Click, cmdLogoSport.Click, cmdLogoSponsor.Click
        Dim txt As TextBox = If(sender Is cmdLogo, txtLogo, If(sender Is cmdLogoSport, txtLogoSport, txtLogoSponsor))
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("Immagini (*.png;*.jpg;*.bmp)|*.png;*.jpg;*.jpeg;*.bmp")
        If dlg.ShowDialog() = DialogResult.OK Then txt.Text = dlg.FileName
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Config.Sport = txtSport.Text
        Config.Footer = txtFooter.Text
        Imposta(Config.Logo, txtLogo)
        Imposta(Config.LogoSport, txtLogoSport)
        Imposta(Config.LogoSponsor, txtLogoSponsor)
        Config.PrintNameFile = chkNomeFile.Checked
        Config.StampaNonPartiti = chkNonPartiti.Checked
        Config.StampaCategoriaTitolo = chkCategoriaTitolo.Checked
        ' The new images are read again at the next print.
        Config.ResetCache()
        DialogResult = DialogResult.OK
    End Sub

End Class
