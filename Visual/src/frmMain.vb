' Settings window for a results display: each control's change handler writes its value straight
' into the FileVisual object held in File, and CaricaDati does the reverse, pushing a new or
' loaded settings object into the controls, whose handlers then write the same values back. The
' File menu creates, opens and saves that object through the path in StrPercorsoFile, and
' FileModificato decides whether to ask before discarding changes. Sponsors are edited as the same
' DatiSponsor objects that File.Sponsors holds, listed in ListSponsor. CmdVisual_Click checks the
' settings, builds a styled FrmVisual around the same object and tracks it until it closes.
Imports Evnovo.Image
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Langs
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Class frmMain
    ''' <summary>
    ''' Settings object that every handler in this form reads and writes; mnuFileNew replaces it
    ''' with a fresh instance, so code must read it through this field rather than keep a copy.
    ''' </summary>
    Public File As New FileVisual
    ''' <summary>
    ''' Built-in sponsor image loaded from the assembly resources in frmMain_Load; it is shown for
    ''' every sponsor whose File is "Default" and stays Nothing if the resource cannot be read.
    ''' </summary>
    Public Shared SponsorObterex As Bitmap
    ''' <summary>
    ''' Path of the settings file last opened or saved; an empty value makes Save go through Save
    ''' As.
    ''' </summary>
    Private StrPercorsoFile As String
    ''' <summary>
    ''' Display window currently open, or Nothing; cmdChiudi uses it to close the window and
    ''' FormVisualClosed clears it.
    ''' </summary>
    Private FormVisual As FrmVisual

    ''' <summary>
    ''' These handlers copy each control's state into File as soon as it changes, so File always
    ''' mirrors the form and there is no separate apply step before saving or showing the display.
    ''' </summary>
    Private Sub ChkClassifiche_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkClassifiche.CheckStateChanged
        File.Classifiche = ChkClassifiche.Checked
    End Sub
    Private Sub ChkGriglia_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkGriglia.CheckStateChanged
        File.MostraGriglia = ChkGriglia.Checked
    End Sub
    Private Sub ChkLogo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkLogo.CheckStateChanged
        File.MostraLogo = ChkLogo.Checked
    End Sub
    Private Sub ChkPartenza_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkPartenza.CheckStateChanged
        File.ListePartenza = ChkPartenza.Checked
    End Sub
    Private Sub ChkTitoli_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTitoli.CheckStateChanged
        File.ColoriInvertitiIntestazione = ChkTitoli.Checked
    End Sub
    ''' <summary>
    ''' The text of the selected item is converted to a number through ConvertTo and stored, so the
    ''' combo's listed values (1 to 5 here, 5 to 150 for CmbSecTot) are what File receives.
    ''' </summary>
    Private Sub CmbScorrimento_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbScorrimento.SelectedIndexChanged
        File.TempoScorrimento = Evnovo.Utils.Instance.ConvertTo(CmbScorrimento.Text, 5)

    End Sub
    Private Sub CmbSecTot_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSecTot.SelectedIndexChanged
        File.Tempo = Evnovo.Utils.Instance.ConvertTo(CmbSecTot.Text, 5)

    End Sub

    Private Sub chkNoLudiche_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoLudiche.CheckedChanged
        File.NoLudiche = chkNoLudiche.Checked
    End Sub

    Private Sub CmdCarattere_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCarattere.Click
        dlgCommonDialogFont.ShowEffects = True
        dlgCommonDialogFont.ShowColor = True
        ' Each VB6.FontChange call returns a new Font with one attribute changed, so the four
        ' calls are chained to preload the dialog with the stored name, size, weight and style.
        dlgCommonDialogFont.Font = VB6.FontChangeName(dlgCommonDialogFont.Font, Trim(File.Font))
        dlgCommonDialogFont.Font = VB6.FontChangeSize(dlgCommonDialogFont.Font, File.Size)
        dlgCommonDialogFont.Font = VB6.FontChangeBold(dlgCommonDialogFont.Font, File.Bold)
        dlgCommonDialogFont.Font = VB6.FontChangeItalic(dlgCommonDialogFont.Font, File.Corsivo)
        ' Colours are kept in File as OLE integers and converted to and from Color at each use.
        dlgCommonDialogFont.Color = ColorTranslator.FromOle(File.Colore)
        ' The dialog only offers sizes from 10 to 160 points.
        dlgCommonDialogFont.MinSize = 10
        dlgCommonDialogFont.MaxSize = 160

        ' Cancelling leaves both File and the preview label as they were.
        If dlgCommonDialogFont.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Return
        End If
        File.Font = Trim(dlgCommonDialogFont.Font.Name)
        ' The point size is stored as an integer; CInt rounds half to even, so a chosen 12.5 is
        ' stored as 12 and 13.5 as 14.
        File.Size = CInt(dlgCommonDialogFont.Font.Size)
        File.Bold = dlgCommonDialogFont.Font.Bold
        File.Corsivo = dlgCommonDialogFont.Font.Italic
        File.Colore = ColorTranslator.ToOle(dlgCommonDialogFont.Color)
        ' LblTest is the preview of the chosen font and colours; it is rebuilt from File so it
        ' shows exactly what was stored.
        LblTest.Font = VB6.FontChangeName(LblTest.Font, Trim(File.Font))
        LblTest.Font = VB6.FontChangeBold(LblTest.Font, File.Bold)
        LblTest.Font = VB6.FontChangeItalic(LblTest.Font, File.Corsivo)
        LblTest.Font = VB6.FontChangeSize(LblTest.Font, File.Size)
        LblTest.ForeColor = ColorTranslator.FromOle(File.Colore)
    End Sub
    ''' <summary>
    ''' Same colour change as CmdSfondo_Click, but the dialog is not preset to the current colour
    ''' and FileModificato is not set; any exception jumps to L0 and the method returns quietly.
    ''' </summary>
    Private Sub CmdGriglia_Click()
        dlgCommonDialogColor.FullOpen = True
        On Error GoTo L0
        If dlgCommonDialogColor.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        File.ColoreSfondo = ColorTranslator.ToOle(dlgCommonDialogColor.Color)
        LblTest.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        Exit Sub
L0:
        Return
    End Sub
    Private Sub CmdFileGara_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFileGara.Click
        ' The file name is cleared so the dialog does not offer the previous selection, and the
        ' filter text goes through LM.T so its description is translated.
        dlgCommonDialogOpen.FileName = ""
        dlgCommonDialogOpen.Filter = LM.T("Gara Obterex (*.og4)|*.og4")
        dlgCommonDialogOpen.ShowReadOnly = False
        If dlgCommonDialogOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        TxtFileGara.Text = dlgCommonDialogOpen.FileName
        ' This path is what CmdVisual_Click requires when the results are read from a file.
        File.NomeGara = dlgCommonDialogOpen.FileName
    End Sub
    Private Sub CmdLogo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdLogo.Click
        dlgCommonDialogOpen.FileName = ""
        dlgCommonDialogOpen.Filter = LM.T("File Immagine (*.jpg,*.gif,*.bmp)|*.jpg;*.gif;*.bmp")
        dlgCommonDialogOpen.ShowReadOnly = False
        If dlgCommonDialogOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        dlgCommonDialogSave.FileName = dlgCommonDialogOpen.FileName
        On Error GoTo L0
        File.Logo = dlgCommonDialogOpen.FileName
        ' The previous image is disposed only after the new one has loaded, so the picture box
        ' never holds a disposed image; Image.FromFile keeps its file locked until the image is
        ' disposed.
        Dim vecchioLogo As Drawing.Image = ImgLogo.Image
        ImgLogo.Image = Drawing.Image.FromFile(File.Logo)
        If vecchioLogo IsNot Nothing Then vecchioLogo.Dispose()
        Return
L0:
        ' On any failure the logo path is cleared, so File never keeps a path whose image could
        ' not be loaded.
        MsgBox(LM.T("Formato non riconosciuto o file dannegiato."), MsgBoxStyle.Critical, LM.T("Errore"))
        File.Logo = ""
        ImgLogo.Image = Nothing
    End Sub
    Private Sub CmdSfondo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSfondo.Click
        dlgCommonDialogColor.FullOpen = True
        dlgCommonDialogColor.Color = ColorTranslator.FromOle(File.ColoreSfondo)
        If dlgCommonDialogColor.ShowDialog <> Windows.Forms.DialogResult.OK Then Return
        File.ColoreSfondo = ColorTranslator.ToOle(dlgCommonDialogColor.Color)
        LblTest.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        File.FileModificato = True
    End Sub

    ''' <summary>
    ''' Loads the chosen image into the preview first; the text box and sponsor.File change only
    ''' after that load succeeds, so an unreadable file leaves the sponsor's stored path untouched.
    ''' </summary>
    Private Sub SelezionaFileSponsor(sponsor As DatiSponsor)
        dlgCommonDialogOpen.FileName = ""
        dlgCommonDialogOpen.Filter = LM.T("File Immagine (*.jpg,*.gif,*.bmp, *png)|*.jpg;*.gif;*.bmp;*.png")
        dlgCommonDialogOpen.ShowReadOnly = False
        If dlgCommonDialogOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        Try
            Dim vecchiaImmagine As Drawing.Image = ImageSponsor.Image
            ImageSponsor.Image = Drawing.Image.FromFile(dlgCommonDialogOpen.FileName)
            ' The shared built-in image is not disposed, because CaricaSponsor hands the same
            ' instance to every "Default" sponsor.
            If vecchiaImmagine IsNot Nothing AndAlso vecchiaImmagine IsNot SponsorObterex Then vecchiaImmagine.Dispose()
            txtFileSponsor.Text = dlgCommonDialogOpen.FileName
            sponsor.File = dlgCommonDialogOpen.FileName
        Catch ex As Exception
            txtFileSponsor.Text = ""
            MsgBox(LM.T("Formato non riconosciuto o file dannegiato."), MsgBoxStyle.Critical, LM.T("Errore"))
        End Try
    End Sub
    Private Sub CmdVisual_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdVisual.Click

        ' Checks run in a fixed order and the first failing one shows its message and stops, so
        ' the display window is opened only when every check passes.
        If File.UsaFile = True Then
            If String.IsNullOrEmpty(File.NomeGara) Then
                MsgBox(LM.T("Non è stato selezionato il file gara."), MsgBoxStyle.Exclamation, LM.T("Errore"))
                Return
            End If
        Else
            If String.IsNullOrEmpty(File.Http) Then
                MsgBox(LM.T("Non è stato selezionato l'indirizzo del webserver."), MsgBoxStyle.Exclamation, LM.T("Errore"))
                Return
            End If
        End If
        ' "Default" marks the built-in image, so only real paths are checked on disk; the first
        ' missing one stops the launch and names both the path and the sponsor.
        For Each sponsor As DatiSponsor In File.Sponsors
            If sponsor.File <> "Default" AndAlso Not IO.File.Exists(sponsor.File) Then
                MsgBox(LM.T("Manca File {0} Sponsor '{1}'", sponsor.File, sponsor.Nome), MsgBoxStyle.Exclamation, LM.T("Errore"))
                Return
            End If
        Next


        ' The two sponsor mode choices are required only when at least one sponsor exists.
        If File.Sponsors.Count > 0 Then
            If OptCategoria.Checked = False And OptCiclo.Checked = False Then
                MsgBox(LM.T("Selezionare modalità di visualizzazione sponsor"), MsgBoxStyle.Exclamation, LM.T("Errore"))
                Exit Sub
            End If
            If OptTutti.Checked = False And OptAlternati.Checked = False Then
                MsgBox(LM.T("Selezionare la modalità di sequenza sponsor"), MsgBoxStyle.Exclamation, LM.T("Errore"))
                Exit Sub
            End If
        End If

        ' CheckState 0 is Unchecked, so at least one of start lists and rankings must be selected.
        If ChkPartenza.CheckState = 0 And ChkClassifiche.CheckState = 0 Then
            MsgBox(LM.T("Selezionare Liste di Partenza e/o Classifiche."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        ' The combo text is empty when the stored time matched none of the listed values and
        ' CaricaCmb set the index to -1.
        If CmbSecTot.Text = "" Then
            MsgBox(LM.T("Selezionare tempo di visualizzazione categorie."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If CmbScorrimento.Text = "" Then
            MsgBox(LM.T("Selezionare tempo di scorrimento."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If

        ' FrmVisual receives the same FileVisual instance, not a copy, so later edits in this form
        ' reach the open display until File is replaced.
        Dim frm As New FrmVisual(Me.File)

        frm.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        frm.Griglia.BackgroundColor = ColorTranslator.FromOle(File.ColoreSfondo)

        frm.LblVisual.Font = VB6.FontChangeName(frm.LblVisual.Font, File.Font)
        frm.LblVisual.Font = VB6.FontChangeSize(frm.LblVisual.Font, File.Size)
        frm.LblVisual.Font = VB6.FontChangeBold(frm.LblVisual.Font, File.Bold)
        frm.LblVisual.Font = VB6.FontChangeItalic(frm.LblVisual.Font, File.Corsivo)
        frm.LblVisual.ForeColor = ColorTranslator.FromOle(File.Colore)
        frm.LblVisual.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        frm.lblTitolo.ForeColor = frm.LblVisual.ForeColor
        frm.lblTitolo.BackColor = frm.LblVisual.BackColor
        frm.lblDescrizione.ForeColor = frm.LblVisual.ForeColor
        frm.lblDescrizione.BackColor = frm.LblVisual.BackColor

        ' The grid, its cells and its headers all take the label's font, so the whole display uses
        ' the one font chosen in CmdCarattere_Click.
        frm.Griglia.Font = frm.LblVisual.Font
        frm.Griglia.DefaultCellStyle.ForeColor = ColorTranslator.FromOle(File.Colore)
        frm.Griglia.DefaultCellStyle.Font = frm.LblVisual.Font
        frm.Griglia.DefaultCellStyle.ForeColor = ColorTranslator.FromOle(File.Colore)
        frm.Griglia.DefaultCellStyle.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        ' Selection colours equal the normal ones, so a selected cell looks the same as any other
        ' on the display.
        frm.Griglia.DefaultCellStyle.SelectionForeColor = frm.Griglia.DefaultCellStyle.ForeColor
        frm.Griglia.DefaultCellStyle.SelectionBackColor = frm.Griglia.DefaultCellStyle.BackColor

        ' When grid lines are off they are drawn in the background colour, which hides them
        ' without changing the grid's layout.
        If ChkGriglia.Checked = True Then
            frm.Griglia.GridColor = ColorTranslator.FromOle(File.Colore)
        Else
            frm.Griglia.GridColor = ColorTranslator.FromOle(File.ColoreSfondo)
        End If
        frm.Griglia.ForeColor = ColorTranslator.FromOle(File.Colore)
        frm.Griglia.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)

        frm.Griglia.ColumnHeadersDefaultCellStyle.Font = frm.LblVisual.Font
        ' With ChkTitoli checked the column headers swap text and background colours; otherwise
        ' they match the cells.
        If ChkTitoli.Checked Then
            frm.Griglia.ColumnHeadersDefaultCellStyle.BackColor = ColorTranslator.FromOle(File.Colore)
            frm.Griglia.ColumnHeadersDefaultCellStyle.ForeColor = ColorTranslator.FromOle(File.ColoreSfondo)
        Else
            frm.Griglia.ColumnHeadersDefaultCellStyle.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
            frm.Griglia.ColumnHeadersDefaultCellStyle.ForeColor = ColorTranslator.FromOle(File.Colore)
        End If
        frm.Griglia.BackgroundColor = ColorTranslator.FromOle(File.ColoreSfondo)

        ' CmdVisual is hidden while a display is open, so only one FrmVisual exists at a time;
        ' FormVisualClosed restores the buttons when it closes, however it is closed.
        FormVisual = frm
        CmdVisual.Visible = False
        AddHandler FormVisual.FormClosed, New FormClosedEventHandler(AddressOf FormVisualClosed)
        frm.Show()
        cmdChiudi.Visible = True
    End Sub

    ''' <summary>
    ''' Runs on FormClosed of the display window: shows the launch button again, hides the close
    ''' button and drops the reference.
    ''' </summary>
    Private Sub FormVisualClosed(sender As Object, e As EventArgs)
        CmdVisual.Visible = True
        cmdChiudi.Visible = False
        FormVisual = Nothing

    End Sub
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The listed values are exactly the cases handled in CaricaCmb; adding an entry here needs
        ' a matching case there, or the stored value will not be selected.
        CmbSecTot.Items.Clear()
        CmbSecTot.Items.Add("5")
        CmbSecTot.Items.Add("10")
        CmbSecTot.Items.Add("15")
        CmbSecTot.Items.Add("30")
        CmbSecTot.Items.Add("45")
        CmbSecTot.Items.Add("60")
        CmbSecTot.Items.Add("90")
        CmbSecTot.Items.Add("120")
        CmbSecTot.Items.Add("150")

        CmbScorrimento.Items.Clear()
        CmbScorrimento.Items.Add("1")
        CmbScorrimento.Items.Add("2")
        CmbScorrimento.Items.Add("3")
        CmbScorrimento.Items.Add("4")
        CmbScorrimento.Items.Add("5")

        ' Translation runs before any data is loaded, so the texts set afterwards by CaricaDati
        ' are not overwritten.
        LM.Translate(Me)
        LM.Translate(MainMenu1)

        ' The whole command line is taken as one path after every double quote is removed, so a
        ' quoted path such as "C:\a b\x.ov2" opens directly.
        Dim s As String = Command()

        If Len(s) > 0 Then
            s = s.Replace("""", "")
            Apri(s)
        Else
            ' Without an argument the form starts from the empty File created with the field, adds
            ' the default sponsor and fills the controls.
            FileNuovo()
            CaricaDati()
        End If

        ' A failure to read the embedded image is ignored and leaves SponsorObterex as Nothing.
        Try
            SponsorObterex = ImgLib.GetResImage(Me.GetType.Assembly, "Visual.Obterex.png")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' The help file name is relative, so it is looked up from the process's current directory; any
    ''' error shows a message instead.
    ''' </summary>
    Public Sub MnuGuida_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuGuida.Click
        On Error GoTo L0
        Help.ShowHelp(Me, "Obterex.chm")
        Exit Sub
L0:
        MsgBox(LM.T("Errore nella visualizzazione della guida"), MsgBoxStyle.Critical, LM.T("Errore"))
    End Sub
    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        VB6.ShowForm(frmAbout, 1, Me)
    End Sub
    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub
    Public Sub mnuFileSaveAs_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileSaveAs.Click
        dlgCommonDialogSave.FileName = ""
        dlgCommonDialogSave.Filter = LM.T("File Obterex Visual (*.ov2)|*.ov2")
        dlgCommonDialogSave.OverwritePrompt = True
        If dlgCommonDialogSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
        dlgCommonDialogOpen.FileName = dlgCommonDialogSave.FileName
        StrPercorsoFile = dlgCommonDialogOpen.FileName
        SalvaFile(StrPercorsoFile)

    End Sub
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        ' With no known path, Save behaves as Save As; the same handler is called directly so the
        ' dialog and path handling live in one place.
        If StrPercorsoFile = "" Then
            mnuFileSaveAs_Click(mnuFileSaveAs, New System.EventArgs())
        Else
            SalvaFile(StrPercorsoFile)
        End If

    End Sub
    ''' <summary>
    ''' Closes the settings file as File › Nuovo does (asking to save changes) and forgets its path,
    ''' so that Save asks for a new one. Cancel keeps the file open.
    ''' </summary>
    Public Sub mnuFileClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileClose.Click
        ' mnuFileNew replaces File only when the reset actually runs, so comparing references
        ' tells whether the user cancelled, and only then is the path left as it was.
        Dim aperto As FileVisual = File
        mnuFileNew_Click(mnuFileNew, New System.EventArgs())
        If File IsNot aperto Then StrPercorsoFile = ""
    End Sub
    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        dlgCommonDialogOpen.FileName = ""
        dlgCommonDialogOpen.Filter = LM.T("File Obterex Visual (*.ov2)|*.ov2")
        dlgCommonDialogOpen.ShowReadOnly = False

        If dlgCommonDialogOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        StrPercorsoFile = dlgCommonDialogOpen.FileName
        Apri(StrPercorsoFile)

    End Sub
    Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click
        Dim intResp As Short

        ' The answer starts as No (7), so settings without unsaved changes are reset without a
        ' prompt.
        intResp = 7
        If File.FileModificato Then intResp = CShort(MsgBox(LM.T("Salvare le modifiche?"), MsgBoxStyle.YesNoCancel, LM.T("Salva")))

        ' After a save that went through, the answer is turned into No so the reset below still
        ' runs. Cancel (2), or a Save As that was cancelled, falls through both checks and leaves
        ' the current settings untouched.
        If intResp = 6 Then
            mnuFileSave_Click(Me.mnuFileSave, New System.EventArgs())
            If Not File.FileModificato Then intResp = 7
        End If
        If intResp = 7 Then
            ' A fresh FileVisual replaces the settings object that every handler in this form
            ' writes to; its path is forgotten, so that Save asks for a new one.
            File = New FileVisual
            StrPercorsoFile = ""
            FileNuovo()
            CaricaDati()
        End If
    End Sub
    ''' <summary>
    ''' Appends the built-in sponsor, using the "Default" marker and 15 as its time, to the current
    ''' File.Sponsors; callers run it on a fresh FileVisual, since calling it again would add a
    ''' second copy.
    ''' </summary>
    Public Sub FileNuovo()

        Dim sp As New DatiSponsor
        sp.Nome = "Obterex"
        sp.File = "Default"
        sp.Tempo = 15
        File.Sponsors.Add(sp)

    End Sub
    ''' <summary>
    ''' Maps stored times to combo positions, e.g. Tempo 45 selects index 4 ("45") and
    ''' TempoScorrimento 3 selects index 2; changing the index also runs the combo's handler, which
    ''' writes the selected text back to File.
    ''' </summary>
    Public Sub CaricaCmb()
        Select Case File.Tempo
            Case 5
                CmbSecTot.SelectedIndex = 0
            Case 10
                CmbSecTot.SelectedIndex = 1
            Case 15
                CmbSecTot.SelectedIndex = 2
            Case 30
                CmbSecTot.SelectedIndex = 3
            Case 45
                CmbSecTot.SelectedIndex = 4
            Case 60
                CmbSecTot.SelectedIndex = 5
            Case 90
                CmbSecTot.SelectedIndex = 6
            Case 120
                CmbSecTot.SelectedIndex = 7
            Case 150
                CmbSecTot.SelectedIndex = 8
            Case Else
                ' Index -1 clears the selection and the text, which CmdVisual_Click then refuses
                ' until a value is picked.
                CmbSecTot.SelectedIndex = -1
        End Select

        Select Case File.TempoScorrimento
            Case 1
                CmbScorrimento.SelectedIndex = 0
            Case 2
                CmbScorrimento.SelectedIndex = 1
            Case 3
                CmbScorrimento.SelectedIndex = 2
            Case 4
                CmbScorrimento.SelectedIndex = 3
            Case 5
                CmbScorrimento.SelectedIndex = 4
            Case Else
                CmbScorrimento.SelectedIndex = -1
        End Select
    End Sub
    ''' <summary>
    ''' FileModificato is cleared only after File.SalvaFile returns; if saving throws, the flag
    ''' stays set, and mnuFileNew reads that flag to know whether the save went through.
    ''' </summary>
    Private Sub SalvaFile(ByRef StrPercorsoFile As String)
        File.SalvaFile(StrPercorsoFile)
        File.FileModificato = False

    End Sub

    ''' <summary>
    ''' The menu item reuses the button handler, so the same checks and setup apply.
    ''' </summary>
    Public Sub MnuVisualizzaPartenza_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaPartenza.Click
        CmdVisual_Click(Me.CmdVisual, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Both sequence handlers store OptTutti's state, so a change to either button gives the same
    ''' result.
    ''' </summary>
    Private Sub OptAlternati_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAlternati.CheckedChanged
        File.SequenzaTutti = OptTutti.Checked

    End Sub
    Private Sub OptCategoria_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptCategoria.CheckedChanged


    End Sub
    Private Sub OptCiclo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptCiclo.CheckedChanged
        File.OgniCiclo = OptCiclo.Checked
    End Sub

    Private Sub OptTutti_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptTutti.CheckedChanged
        File.SequenzaTutti = OptTutti.Checked

    End Sub
    ''' <summary>
    ''' Loads into the existing File object rather than a new one, then refreshes every control; any
    ''' exception is shown with its own message.
    ''' </summary>
    Private Sub Apri(ByRef StrPercorso As String)
        Dim strTmp As String
        strTmp = ""
        Try
            File.ApriFile(StrPercorso)
            File.FileModificato = False
            CaricaDati()
        Catch ex As Exception
            MessageBox.Show(ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub CaricaDati()

        ' Only optApriDaFile has a handler, so checking optApriWebServer reaches File.UsaFile
        ' through the unchecked optApriDaFile.
        optApriDaFile.Checked = File.UsaFile
        optApriWebServer.Checked = Not File.UsaFile

        TxtFileGara.Text = File.NomeGara
        txtWebServer.Text = File.Http

        ' NumericUpDown.Value throws when given a value outside Minimum..Maximum, so the stored
        ' value is clamped to 1..60 first. The ValueChanged handler then writes the clamped value
        ' back into File.Aggiornamento.
        If File.Aggiornamento < udFrequenzaAggiornamento.Minimum Then
            udFrequenzaAggiornamento.Value = udFrequenzaAggiornamento.Minimum
        ElseIf File.Aggiornamento > udFrequenzaAggiornamento.Maximum Then
            udFrequenzaAggiornamento.Value = udFrequenzaAggiornamento.Maximum
        Else
            udFrequenzaAggiornamento.Value = File.Aggiornamento
        End If

        LblTest.Font = VB6.FontChangeName(LblTest.Font, File.Font)
        LblTest.Font = VB6.FontChangeBold(LblTest.Font, File.Bold)
        LblTest.Font = VB6.FontChangeItalic(LblTest.Font, File.Corsivo)
        LblTest.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        LblTest.ForeColor = ColorTranslator.FromOle(File.Colore)
        LblTest.Font = VB6.FontChangeSize(LblTest.Font, File.Size)

        ' Unlike the refresh value, these sizes are assigned without clamping, so a stored value
        ' outside a control's Minimum..Maximum raises an exception here.
        udFontDescrizione.Value = CInt(File.DescrizioneSize)
        udFontTitolo.Value = CInt(File.TitoloSize)
        udFontCategoria.Value = CInt(File.CategoriaSize)
        chkInvertiTitoli.Checked = File.InvertiTitoli

        ' The paired option is set to the opposite value so that exactly one of each pair ends up
        ' checked.
        OptTutti.Checked = File.SequenzaTutti
        OptAlternati.Checked = Not OptTutti.Checked

        OptCiclo.Checked = File.OgniCiclo
        OptCategoria.Checked = Not OptCiclo.Checked

        optScorriUnaRiga.Checked = File.UnaRiga

        ChkLogo.Checked = File.MostraLogo

        ' The list holds the same DatiSponsor objects as File.Sponsors, so editing the selected
        ' item changes the settings directly.
        ListSponsor.Items.Clear()
        For Each sp As DatiSponsor In File.Sponsors
            ListSponsor.Items.Add(sp)
        Next


        ' Order matters here. Setting chkAccorpate runs its handler, which unchecks Liste di
        ' Partenza and Modalità Staffette and checks Classifiche, overriding the values just
        ' loaded. Unchecking Classifiche also unchecks Accorpate.
        ChkPartenza.Checked = File.ListePartenza
        ChkClassifiche.Checked = File.Classifiche
        chkStaffette.Checked = File.Staffette
        chkAccorpate.Checked = File.Accorpate

        ChkTitoli.Checked = File.ColoriInvertitiIntestazione
        ChkGriglia.Checked = File.MostraGriglia
        chkVisualizzaNazione.Checked = File.Nazione
        chkAbilitaScorrimento.Checked = File.AbilitaScorrimento
        chkDecimi.Checked = File.Decimi
        chkNoLudiche.Checked = File.NoLudiche
        chkTempoAssoluto.Checked = File.TempoAssoluto

        ' On Error Resume Next stays in force to the end of the method, so an error in any of the
        ' following lines is also skipped.
        On Error Resume Next
        If Trim(File.Logo) <> "" Then
            ' Clearing the picture first means a failed load leaves the box empty instead of
            ' showing the previous logo.
            ImgLogo.Image = Nothing
            ImgLogo.Image = Drawing.Image.FromFile(File.Logo)
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Errore File Logo")
                File.Logo = ""
            End If
        Else
            ImgLogo.Image = Nothing
        End If

        optMessageBox.Checked = File.Notifica
        udGiorno.Value = File.Giorno
        ' The combos are set last, after the other controls have written their values into File.
        CaricaCmb()

    End Sub


    Private Sub ChkPartenza_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPartenza.CheckedChanged
        File.ListePartenza = ChkPartenza.Checked
    End Sub

    Private Sub chkVisualizzaNazione_CheckedChanged(sender As Object, e As EventArgs) Handles chkVisualizzaNazione.CheckedChanged
        File.Nazione = chkVisualizzaNazione.Checked
    End Sub

    Private Sub chkAbilitaScorrimento_CheckedChanged(sender As Object, e As EventArgs) Handles chkAbilitaScorrimento.CheckedChanged
        File.AbilitaScorrimento = chkAbilitaScorrimento.Checked
    End Sub

    Private Sub udFontCategoria_ValueChanged(sender As Object, e As EventArgs) Handles udFontCategoria.ValueChanged
        File.CategoriaSize = CInt(udFontCategoria.Value)
    End Sub

    Private Sub udFontDescrizione_ValueChanged(sender As Object, e As EventArgs) Handles udFontDescrizione.ValueChanged
        File.DescrizioneSize = CInt(udFontDescrizione.Value)
    End Sub

    Private Sub udFontTitolo_ValueChanged(sender As Object, e As EventArgs) Handles udFontTitolo.ValueChanged
        File.TitoloSize = CInt(udFontTitolo.Value)
    End Sub

    Private Sub chkInvertiTitoli_CheckedChanged(sender As Object, e As EventArgs) Handles chkInvertiTitoli.CheckStateChanged
        File.InvertiTitoli = chkInvertiTitoli.Checked
    End Sub

    Private Sub cmdCategorie_Click(sender As Object, e As EventArgs) Handles cmdCategorie.Click
        Dim frm As New frmCategorie(File)
        frm.ShowDialog()
    End Sub

    Private Sub chkStaffette_CheckedChanged(sender As Object, e As EventArgs) Handles chkStaffette.CheckedChanged
        File.Staffette = chkStaffette.Checked
    End Sub

    Private Sub optMessageBox_CheckedChanged(sender As Object, e As EventArgs) Handles optMessageBox.CheckedChanged
        File.Notifica = optMessageBox.Checked
    End Sub

    Private Sub udGiorno_ValueChanged(sender As Object, e As EventArgs) Handles udGiorno.ValueChanged
        File.Giorno = CInt(udGiorno.Value)
    End Sub

    Private Sub chkDecimi_CheckedChanged(sender As Object, e As EventArgs) Handles chkDecimi.CheckedChanged
        File.Decimi = chkDecimi.Checked
    End Sub

    ''' <summary>
    ''' The edit group is shown only while a sponsor is selected, and CaricaSponsor fills it before
    ''' it becomes visible.
    ''' </summary>
    Private Sub ListSponsor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListSponsor.SelectedIndexChanged
        Dim sponsor As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)

        If sponsor Is Nothing Then
            GroupImmagineSponsor.Visible = False
            cmdRimuoviSponsor.Enabled = False
        Else
            cmdRimuoviSponsor.Enabled = True
            CaricaSponsor(sponsor)
            GroupImmagineSponsor.Visible = True
        End If
    End Sub

    Private Sub AbilitaCampiSponsor(abilita As Boolean)

    End Sub
    ''' <summary>
    ''' Loading the fields runs their change handlers, which write the same values back into the
    ''' selected sponsor.
    ''' </summary>
    Private Sub CaricaSponsor(s As DatiSponsor)
        txtFileSponsor.Text = s.File
        ' A time outside the control's range is clamped and written back into the sponsor itself,
        ' e.g. with Minimum 1 a stored 0 becomes 1.
        If s.Tempo < udTempoSponsor.Minimum Then
            s.Tempo = CInt(udTempoSponsor.Minimum)
        ElseIf s.Tempo > udTempoSponsor.Maximum Then
            s.Tempo = CInt(udTempoSponsor.Maximum)
        Else
            udTempoSponsor.Value = s.Tempo
        End If
        txtNomeSponsor.Text = s.Nome
        ' "Default" selects the shared built-in image instead of reading a file.
        If s.File = "Default" Then
            ImageSponsor.Image = SponsorObterex
        Else

            ' An image that cannot be read leaves whatever picture the box already shows.
            Try
                ImageSponsor.Image = Drawing.Image.FromFile(s.File)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The new sponsor is selected before its picture is cleared, so the empty box wins over
    ''' whatever the selection handler loaded.
    ''' </summary>
    Private Sub cmdAddSponsor_Click(sender As Object, e As EventArgs) Handles cmdAddSponsor.Click
        Dim sp As New DatiSponsor
        ' Names are numbered from the list count, e.g. two sponsors give "Sponsor 3"; after a
        ' removal the same name can appear again.
        sp.Nome = String.Format("Sponsor {0}", ListSponsor.Items.Count + 1)
        sp.Tempo = 5
        ListSponsor.Items.Add(sp)
        ListSponsor.SelectedItem = sp
        ImageSponsor.Image = Nothing
        File.Sponsors.Add(sp)
        File.FileModificato = True
    End Sub

    ''' <summary>
    ''' Removes the object from both the settings and the list, so the two collections stay in step.
    ''' </summary>
    Private Sub cmdRimuoviSponsor_Click(sender As Object, e As EventArgs) Handles cmdRimuoviSponsor.Click
        Dim sp As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)

        If sp Is Nothing Then
            MessageBox.Show(LM.T("Selezionare uno sponsor."), LM.T("Rimuovi"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            File.Sponsors.Remove(sp)
            ListSponsor.Items.Remove(sp)
            File.FileModificato = True
        End If
    End Sub

    ''' <summary>
    ''' The address is stored on every keystroke, and CmdVisual_Click requires it to be non-empty
    ''' when results come from a web server.
    ''' </summary>
    Private Sub txtWebServer_TextChanged(sender As Object, e As EventArgs) Handles txtWebServer.TextChanged
        File.Http = txtWebServer.Text
    End Sub

    ''' <summary>
    ''' Also runs when CaricaDati sets the clamped value, writing it back into File.
    ''' </summary>
    Private Sub udFrequenzaAggiornamento_ValueChanged(sender As Object, e As EventArgs) Handles udFrequenzaAggiornamento.ValueChanged
        File.Aggiornamento = CInt(udFrequenzaAggiornamento.Value)
    End Sub

    Private Sub optApriDaFile_CheckedChanged(sender As Object, e As EventArgs) Handles optApriDaFile.CheckedChanged
        File.UsaFile = optApriDaFile.Checked
    End Sub

    Private Sub cmdSelezionaFileSponsor_Click(sender As Object, e As EventArgs) Handles cmdSelezionaFileSponsor.Click
        Dim sponsor As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)

        If sponsor IsNot Nothing Then
            SelezionaFileSponsor(sponsor)
        End If

    End Sub

    Private Sub chkScorriUnaRiga_CheckedChanged(sender As Object, e As EventArgs) Handles optScorriUnaRiga.CheckedChanged
        File.UnaRiga = optScorriUnaRiga.Checked
    End Sub

    ''' <summary>
    ''' The current language is remembered so the restart notice appears only when the choice
    ''' actually changed; translation is applied only in frmMain_Load, so a restart is needed.
    ''' </summary>
    Private Sub mnuLinguaLanguage_Click(sender As Object, e As EventArgs) Handles mnuLinguaLanguage.Click
        Dim l As String = LangConfig.Instance.CurrentConfiguration.Program
        Dim frx As New FrmLingua

        If frx.ShowDialog() Then
            If l <> LangConfig.Instance.CurrentConfiguration.Program Then
                MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Sub

    Private Sub TraduzioniMancantiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TraduzioniMancantiToolStripMenuItem.Click
        Dim frm As New FrmUtilitaTraduzioni

        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' One handler serves all three options and runs for both the button being unchecked and the
    ''' one being checked; the checked one decides, and the last branch covers optGeneralePunti.
    ''' </summary>
    Private Sub ClassificaMultidays_CheckedChanged(sender As Object, e As EventArgs) Handles optGeneraleTempo.CheckedChanged, optGeneralePunti.CheckedChanged, optGaraSingola.CheckedChanged
        If optGaraSingola.Checked Then
            File.ModVisual = ModalitaVisual.Gara
        ElseIf optGeneraleTempo.Checked Then
            File.ModVisual = ModalitaVisual.MultidaysTempo
        Else
            File.ModVisual = ModalitaVisual.MultidaysPunti
        End If
    End Sub

    ''' <summary>
    ''' Changes go to the sponsor selected in the list; with nothing selected the value is not
    ''' stored.
    ''' </summary>
    Private Sub udTempoSponsor_ValueChanged(sender As Object, e As EventArgs) Handles udTempoSponsor.ValueChanged
        Dim sp As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)

        If sp IsNot Nothing Then
            sp.Tempo = CInt(udTempoSponsor.Value)
        End If
    End Sub

    ''' <summary>
    ''' Editing the name changes the selected object in place, so File.Sponsors sees it at once.
    ''' </summary>
    Private Sub txtNomeSponsor_TextChanged(sender As Object, e As EventArgs) Handles txtNomeSponsor.TextChanged
        Dim sp As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)

        If sp IsNot Nothing Then
            sp.Nome = txtNomeSponsor.Text
        End If
    End Sub

    ''' <summary>
    ''' Closing the window raises FormClosed, and FormVisualClosed restores the buttons.
    ''' </summary>
    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        If FormVisual IsNot Nothing Then FormVisual.Close()
    End Sub

    ''' <summary>
    ''' Merged rankings force rankings on and start lists and relays off, and disable those controls
    ''' and the categories button; unchecking only re-enables them and does not restore their
    ''' earlier states.
    ''' </summary>
    Private Sub chkAccorpate_CheckedChanged(sender As Object, e As EventArgs) Handles chkAccorpate.CheckedChanged
        File.Accorpate = chkAccorpate.Checked
        If File.Accorpate Then
            ChkPartenza.Checked = False
            ChkPartenza.Enabled = False
            ChkClassifiche.Checked = True
            chkStaffette.Checked = False
            chkStaffette.Enabled = False
            cmdCategorie.Enabled = False
        Else
            ChkPartenza.Enabled = True
            chkStaffette.Enabled = True
            cmdCategorie.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Merged rankings are available only while rankings are checked; unchecking rankings also
    ''' unchecks merged, which runs chkAccorpate_CheckedChanged and re-enables the controls it had
    ''' disabled.
    ''' </summary>
    Private Sub ChkClassifiche_CheckedChanged(sender As Object, e As EventArgs) Handles ChkClassifiche.CheckedChanged
        If ChkClassifiche.Checked Then
            chkAccorpate.Enabled = True
        Else
            chkAccorpate.Enabled = False
            chkAccorpate.Checked = False
        End If

    End Sub

    Private Sub chkTempoAssoluto_CheckedChanged(sender As Object, e As EventArgs) Handles chkTempoAssoluto.CheckedChanged
        File.TempoAssoluto = chkTempoAssoluto.Checked
    End Sub
End Class
