Imports System.IO
Imports System.Runtime.InteropServices.CriticalHandle
Imports Evnovo
Imports Evnovo.Nations
Imports Evnovo.UI
Imports Evnovo.UI.Sport
Imports Obterex.Prints
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6


Partial Friend Class frmMain
	Inherits Form

	Public WithEvents Label10 As Label
    Public WithEvents chkPodio As CheckBox
    Public WithEvents chkPodioFlag As CheckBox
    Public WithEvents cmdCategoria As Button
	
	
	'UPGRADE_WARNING: Il gestore di eventi ChkClassifiche.CheckStateChanged è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub ChkClassifiche_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkClassifiche.CheckStateChanged
		File.Classifiche = ChkClassifiche.Checked
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi ChkLogo.CheckStateChanged è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub ChkLogo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkLogo.CheckStateChanged
		File.MostraLogo = ChkLogo.Checked
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi ChkPartenza.CheckStateChanged è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub ChkPartenza_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkPartenza.CheckStateChanged
		File.ListePartenza = ChkPartenza.Checked
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi ChkTitoli.CheckStateChanged è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub ChkTitoli_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTitoli.CheckStateChanged
		File.ColoriInvertitiIntestazione = ChkTitoli.Checked
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi CmbScorrimento.SelectedIndexChanged è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub CmbScorrimento_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbScorrimento.SelectedIndexChanged
		File.TempoScorrimento = Utils.Instance.ConvertTo(CmbScorrimento.Text, 5)
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi CmbSecTot.SelectedIndexChanged è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub CmbSecTot_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSecTot.SelectedIndexChanged
		File.Tempo = Utils.Instance.ConvertTo(CmbSecTot.Text, 5)
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi CmdCarattere.Click è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub CmdCarattere_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCarattere.Click
		dlgCommonDialogFont.ShowEffects = True
		dlgCommonDialogFont.ShowColor = True
		' Each VB6.FontChange call returns a new Font, so the result is assigned back every time.
		' This loads the stored name, size, bold and italic into the dialog before it opens.
		dlgCommonDialogFont.Font = VB6.FontChangeName(dlgCommonDialogFont.Font, Trim(File.Font))
		dlgCommonDialogFont.Font = VB6.FontChangeSize(dlgCommonDialogFont.Font, File.Size)
		dlgCommonDialogFont.Font = VB6.FontChangeBold(dlgCommonDialogFont.Font, File.Bold)
		dlgCommonDialogFont.Font = VB6.FontChangeItalic(dlgCommonDialogFont.Font, File.Corsivo)
		' File.Colore holds the colour as an OLE integer, so it is converted both when loading
		' into the dialog and when saving back.
		dlgCommonDialogFont.Color = ColorTranslator.FromOle(File.Colore)
		' The dialog only offers point sizes from 10 to 160, so any size saved here stays in that
		' range.
		dlgCommonDialogFont.MinSize = 10
		dlgCommonDialogFont.MaxSize = 160
		If dlgCommonDialogFont.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			File.Font = Trim(dlgCommonDialogFont.Font.Name)
			' File.Size is an integer. CInt rounds a fractional size to the nearest even number at
			' .5, so 12.5 becomes 12 and 13.5 becomes 14.
			File.Size = CInt(dlgCommonDialogFont.Font.Size)
			File.Bold = dlgCommonDialogFont.Font.Bold
			File.Corsivo = dlgCommonDialogFont.Font.Italic
			
			File.Colore = ColorTranslator.ToOle(dlgCommonDialogFont.Color)
			
			' The preview label is given the same font and colour, so the operator sees the result
			' before starting the display.
			LblTest.Font = VB6.FontChangeName(LblTest.Font, Trim(File.Font))
            LblTest.Font = VB6.FontChangeBold(LblTest.Font, File.Bold)
            LblTest.Font = VB6.FontChangeItalic(LblTest.Font, File.Corsivo)
			LblTest.Font = VB6.FontChangeSize(LblTest.Font, File.Size)
			LblTest.ForeColor = ColorTranslator.FromOle(File.Colore)
			
		End If
	End Sub
	
	Private Sub CmdGriglia_Click()
		dlgCommonDialogColor.FullOpen = True
		On Error GoTo Nessuno
		If dlgCommonDialogColor.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			File.ColoreSfondo = ColorTranslator.ToOle(dlgCommonDialogColor.Color)
			LblTest.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
		End If
Nessuno: 
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi CmdFileGara.Click è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub CmdFileGara_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFileGara.Click
		
		' The open dialog is shared by the race file, logo and sponsor pickers. Clearing the name
		' stops a previous pick from showing up as the default.
		dlgCommonDialogOpen.FileName = ""
		' The translated filter must keep the "description|pattern" form, or setting Filter
		' throws.
		dlgCommonDialogOpen.Filter = LM.T("Gara Obterex (*.og4)|*.og4")
		dlgCommonDialogOpen.ShowReadOnly = False
		
        If dlgCommonDialogOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtFileGara.Text = dlgCommonDialogOpen.FileName
            File.NomeGara = dlgCommonDialogOpen.FileName

		End If
	End Sub
	
	'UPGRADE_WARNING: Il gestore di eventi CmdLogo.Click è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
	Private Sub CmdLogo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLogo.Click
        dlgCommonDialogOpen.FileName = ""
		dlgCommonDialogOpen.Filter = LM.T("File Immagine (*.jpg,*.gif,*.bmp)|*.jpg;*.gif;*.bmp")
		
		dlgCommonDialogOpen.ShowReadOnly = False
		
        If dlgCommonDialogOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

			dlgCommonDialogSave.FileName = dlgCommonDialogOpen.FileName 
			On Error GoTo erroreLogo
			' The path is stored before loading so the error handler below can clear it. File.Logo
			' never keeps a path whose image failed to load.
			File.Logo = dlgCommonDialogOpen.FileName
            Dim vecchioLogo As Drawing.Image = ImgLogo.Image
            ImgLogo.Image = Drawing.Image.FromFile(File.Logo)
            If vecchioLogo IsNot Nothing Then vecchioLogo.Dispose()
            ' Leaving here keeps the success path from running into the error handler below.
            Exit Sub
erroreLogo: 
			MsgBox(LM.T("Formato non riconosciuto o file dannegiato."), MsgBoxStyle.Critical, LM.T("Errore"))
			File.Logo = ""
			ImgLogo.Image = Nothing
		End If
	End Sub

    Private Sub CmdSfondo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSfondo.Click
        dlgCommonDialogColor.FullOpen = True
        ' The dialog opens on the current background so that Cancel or OK with no change keeps the
        ' same colour.
        dlgCommonDialogColor.Color = ColorTranslator.FromOle(File.ColoreSfondo)
        If dlgCommonDialogColor.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            File.ColoreSfondo = ColorTranslator.ToOle(dlgCommonDialogColor.Color)
            LblTest.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
            ' Marks the settings as changed.
            File.FileModificato = True

        End If
    End Sub

    Private Sub SelezionaFileSponsor(ByVal sponsor As DatiSponsor)
        dlgCommonDialogOpen.FileName = ""
        dlgCommonDialogOpen.Filter = LM.T("File Immagine (*.jpg,*.gif,*.bmp, *png)|*.jpg;*.gif;*.bmp;*.png")
        dlgCommonDialogOpen.ShowReadOnly = False
        ' Unlike the logo picker, this filter also accepts PNG.
        If dlgCommonDialogOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                ' The image is loaded before the text box or sponsor.File are updated. If the load
                ' fails, sponsor.File and the shown image keep their previous values and only the
                ' text box is cleared. Image.FromFile keeps the file locked while the image is in
                ' use.
                Dim vecchiaImmagine As System.Drawing.Image = ImageSponsor.Image
                ImageSponsor.Image = System.Drawing.Image.FromFile(dlgCommonDialogOpen.FileName)
                If vecchiaImmagine IsNot Nothing AndAlso vecchiaImmagine IsNot SponsorObterex Then vecchiaImmagine.Dispose()
                txtFileSponsor.Text = dlgCommonDialogOpen.FileName
                sponsor.File = dlgCommonDialogOpen.FileName
            Catch ex As Exception
                txtFileSponsor.Text = ""
                MsgBox(LM.T("Formato non riconosciuto o file danneggiato."), MsgBoxStyle.Critical, LM.T("Errore"))
            End Try
        End If
    End Sub

    'UPGRADE_WARNING: Il gestore di eventi CmdVisual.Click è in grado di generare un numero indefinito di chiamate durante l'inizializzazione   del componente
    Private Sub CmdVisual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdVisual.Click
        ' The automatic or manual mode chosen in the settings decides which display is started.
        If File.ModAutomatica Then
            VisualAuto()
        Else
            VisualManual()
        End If
    End Sub


End Class
