' Edits a display settings object held in the form's File field, loads and saves it, and starts
' the scoreboard displays in automatic or manual mode. CaricaDati copies every stored value into
' the controls, and each control's change handler writes its value back into File, so filling the
' controls also rewrites File. VisualAuto opens one display window, and VisualManual opens a
' display window and a control panel that share one Schermata object. The FormClosed handlers
' reset the shared window fields and the buttons, and the two manual windows close each other.
' ApriGara loads the race into the engine singleton from a temporary copy before any manual
' session or category pick.
Imports System.IO
Imports evnovo.Nations
Imports obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Languages
Imports obterex.Engine.Projects
Imports obterex.Engine.Runtime
Imports evnovo.Vb.Collections
Imports Evnovo.Vb
Imports Obterex.Langs
Imports Obterex.Prints

Imports OE = obterex.Engine

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the checks in order, and the first one that fails shows its message and returns with no
    ''' window opened. The race source must be set for the chosen mode, meaning a file name when
    ''' reading from file or an address otherwise. Each sponsor file other than "Default" must
    ''' exist. Both sponsor options are needed when there are sponsors. Start lists or results must
    ''' be ticked, and both time combos must have text.
    ''' </summary>
    Private Sub VisualAuto()
        If File.UsaFile AndAlso String.IsNullOrEmpty(File.NomeGara) = True Then
            MsgBox(LM.T("Non è stato selezionato il file gara."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If File.UsaFile = False AndAlso String.IsNullOrEmpty(File.Http) = True Then
            MsgBox(LM.T("Non è stato selezionato l'indirizzo del webserver."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        ' "Default" marks the built-in sponsor image loaded at startup, so it has no path to
        ' check.
        For Each s As DatiSponsor In File.Sponsors
            If s.File <> "Default" Then
                If System.IO.File.Exists(s.File) = False Then
                    MsgBox(LM.T("Manca File {0} Sponsor '{1}'", s.File, s.Nome), MsgBoxStyle.Exclamation, LM.T("Errore"))
                    Exit Sub
                End If
            End If
        Next
        ' With an empty sponsor list, neither sponsor option group needs a choice.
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
        If ChkPartenza.CheckState = System.Windows.Forms.CheckState.Unchecked And ChkClassifiche.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            MsgBox(LM.T("Selezionare Liste di Partenza e/o Classifiche."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If CmbSecTot.Text = "" Then
            MsgBox(LM.T("Selezionare tempo di visualizzazione categorie."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If CmbScorrimento.Text = "" Then
            MsgBox(LM.T("Selezionare tempo di scorrimento."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        ' The window is built only when the field is Nothing, and FrmVisualClosed clears it. A
        ' click while the window is open just shows it again, and a click after closing builds a
        ' new one from the current File.
        If FrmVisual Is Nothing Then
            FrmVisual = New FrmVisual(File)
            AddHandler FrmVisual.FormClosed, AddressOf FrmVisualClosed
        End If
        ' The buttons swap while a display is open, and each closed handler swaps them back.
        cmdChiudi.Visible = True
        CmdVisual.Visible = False
        FrmVisual.Show()
        ' File.Monitor is passed one lower, so a stored 2 gives index 1.
        MoveToMonitor(FrmVisual, File.Monitor - 1)
        FrmVisual.Focus()
    End Sub


    ''' <summary>
    ''' Makes the same race-source and sponsor-file checks as VisualAuto but skips the option and
    ''' time checks. It then prepares the shared Schermata and opens the manual display together
    ''' with its control panel.
    ''' </summary>
    Private Sub VisualManual()
        If File.UsaFile AndAlso String.IsNullOrEmpty(File.NomeGara) = True Then
            MsgBox(LM.T("Non è stato selezionato il file gara."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If File.UsaFile = False AndAlso String.IsNullOrEmpty(File.Http) = True Then
            MsgBox(LM.T("Non è stato selezionato l'indirizzo del webserver."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        For Each s As DatiSponsor In File.Sponsors
            If s.File <> "Default" Then
                If System.IO.File.Exists(s.File) = False Then
                    MsgBox(LM.T("Manca File {0} Sponsor '{1}'", s.File, s.Nome), MsgBoxStyle.Exclamation, LM.T("Errore"))
                    Exit Sub
                End If
            End If
        Next
        ' Falls back to the first allowed config, so AllowedConfigs needs at least one entry at
        ' this point.
        If AllowedConfigs.Contains(File.Grafica) = False Then File.Grafica = AllowedConfigs.Item(0)
        ' Schermata is the object that FrmVisualManual and frmControlPanel are both given. It is
        ' cleared in FrmVisualManualClosed, so each manual session starts with a new one.
        If Schermata Is Nothing Then Schermata = New DatiControllo()
        If FrmVisualManual Is Nothing Then
            FrmVisualManual = New FrmVisualManual(File, Schermata)
            AddHandler FrmVisualManual.FormClosed, AddressOf FrmVisualManualClosed
        End If
        ' The race is read only when the engine holds none yet. If ApriGara fails, the method
        ' returns before anything is shown, although FrmVisualManual has already been created and
        ' stays in its field for the next try.
        If Obterex.MyEngine.Instance.Gara Is Nothing Then If ApriGara(File.NomeGara) = False Then Exit Sub
        If FrmControlPanel Is Nothing Then
            ' The panel gets whatever race the engine holds now, so a race loaded earlier by
            ' cmdCategoria_Click is reused instead of being read again.
            FrmControlPanel = New frmControlPanel(Schermata, Obterex.MyEngine.Instance.Gara, File)
            AddHandler FrmControlPanel.FormClosed, AddressOf FrmControlPanelClosed
        End If
        cmdChiudi.Visible = True
        CmdVisual.Visible = False
        FrmVisualManual.Show()
        FrmControlPanel.Show()
        MoveToMonitor(FrmVisualManual, File.Monitor - 1)
        ' The display goes to the chosen monitor, while focus is left on the control panel.
        FrmControlPanel.Focus()
    End Sub

    ''' <summary>
    ''' Clearing the field makes VisualAuto build a fresh window on its next run.
    ''' </summary>
    Public Sub FrmVisualClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        FrmVisual = Nothing
        cmdChiudi.Visible = False
        CmdVisual.Visible = True
    End Sub

    ''' <summary>
    ''' Closing the manual display ends the whole manual session: Schermata is dropped and any open
    ''' panel is closed. ChiusuraAutomatica is set to True before every Close this form issues on
    ''' the panel.
    ''' </summary>
    Public Sub FrmVisualManualClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        FrmVisualManual = Nothing
        cmdChiudi.Visible = False
        CmdVisual.Visible = True
        Schermata = Nothing
        If FrmControlPanel IsNot Nothing Then
            FrmControlPanel.ChiusuraAutomatica = True
            FrmControlPanel.Close()
        End If
    End Sub

    ''' <summary>
    ''' The pair stops after one round. If the panel closes first, this handler clears
    ''' FrmControlPanel and closes the display. FrmVisualManualClosed then finds FrmControlPanel
    ''' Nothing and does not close the panel again. The reverse order ends the same way.
    ''' </summary>
    Public Sub FrmControlPanelClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        FrmControlPanel = Nothing
        If FrmVisualManual IsNot Nothing Then FrmVisualManual.Close()
    End Sub

    ''' <summary>
    ''' The combos are filled before Apri or CaricaDati run, because CaricaCmb selects items by
    ''' their position in these lists.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Item positions must match CaricaCmb: "5" is index 0 and "150" is index 8, so changing
        ' this list means changing that Select Case too.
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
        ' Positions 0 to 4 hold "1" to "5", matching the second Select Case in CaricaCmb.
        CmbScorrimento.Items.Clear()
        CmbScorrimento.Items.Add("1")
        CmbScorrimento.Items.Add("2")
        CmbScorrimento.Items.Add("3")
        CmbScorrimento.Items.Add("4")
        CmbScorrimento.Items.Add("5")


        LM.Translate(Me)
        LM.Translate(MainMenu1)

        Dim appcmd As String

        'Carica applicazione
        appcmd = Command()
        ' Quotes are stripped, so a quoted path containing spaces is opened as one path. With no
        ' argument, the current File gets the default sponsor and is shown.
        If Len(appcmd) > 0 Then
            appcmd = appcmd.Replace("""", "")
            Apri(appcmd)
        Else
            FileNuovo()
            CaricaDati()
        End If


        'Carica visual
        Try
            ' If the resource cannot be loaded, SponsorObterex stays unset and the "Default"
            ' sponsor shows no image.
            SponsorObterex = Evnovo.Image.ImgLib.GetResImage(Me.GetType().Assembly, "Visual.Obterex.png")
        Catch ex As Exception
        End Try

        ' TabPage2 is removed on every start, so that tab is never shown.
        tabVisual.TabPages.Remove(TabPage2)

        LoadConfigs()

        ' chkTV is shown only when the engine options' Extra list holds this value. CaricaDati
        ' still sets its Checked state from File.TV either way.
        If Obterex.MyEngine.Instance.Opzioni.Extra.Contains(281979) Then chkTV.Visible = True

        ' This runs after Apri or CaricaDati above, so the combo is filled and set to the last
        ' config whatever File.Grafica was loaded; a single allowed config is shown too, so that
        ' it is the one chosen.
        If AllowedConfigs.Count > 0 Then
            cmbTipoGrafica.Visible = True
            cmbTipoGrafica.Items.Clear()
            For Each c As IOCConfigs In AllowedConfigs
                cmbTipoGrafica.Items.Add(c)
            Next
            cmbTipoGrafica.SelectedIndex = cmbTipoGrafica.Items.Count - 1
        End If
    End Sub

    Private Sub frmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Public Sub MnuGuida_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuGuida.Click

        ' Any error from ShowHelp jumps to the label, and the Exit Sub keeps a successful call
        ' from falling into the message.
        On Error GoTo ErrHandler
        Help.ShowHelp(Me, "Obterex.chm")
        Exit Sub

ErrHandler:
        MsgBox(LM.T("Errore nella visualizzazione della guida"), MsgBoxStyle.Critical, LM.T("Errore"))
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        Compatibility.VB6.ShowForm(frmAbout, 1, Me)
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves StrPercorsoFile and File.FileModificato unchanged, and
    ''' mnuFileNew_Click relies on this to keep the current file. The open dialog gets the same name
    ''' so both dialogs point at the saved file.
    ''' </summary>
    Public Sub mnuFileSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Click

        dlgCommonDialogSave.FileName = ""
        dlgCommonDialogSave.Filter = LM.T("File Obterex Videobrick (*.ov3)|*.ov3")
        dlgCommonDialogSave.OverwritePrompt = True
        If dlgCommonDialogSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        dlgCommonDialogOpen.FileName = dlgCommonDialogSave.FileName
        StrPercorsoFile = dlgCommonDialogOpen.FileName
        SalvaFile(StrPercorsoFile)
    End Sub
    Public Sub mnuFileSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSave.Click
        ' An empty path means the settings were never saved or opened, so the call goes through
        ' Save As.
        If StrPercorsoFile = "" Then
            mnuFileSaveAs_Click(mnuFileSaveAs, New System.EventArgs())
        Else
            SalvaFile((StrPercorsoFile))
        End If
    End Sub

    ''' <summary>
    ''' Closes the settings file as File › Nuovo does (asking to save changes) and forgets its path,
    ''' so that Save asks for a new one. Cancel keeps the file open.
    ''' </summary>
    Public Sub mnuFileClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileClose.Click
        ' mnuFileNew_Click puts a new FileVisual into File only when it goes ahead, so comparing
        ' references tells whether the close happened. After Cancel, the same instance is still
        ' there.
        Dim aperto As FileVisual = File
        mnuFileNew_Click(mnuFileNew, New System.EventArgs())
        If File IsNot aperto Then StrPercorsoFile = ""
    End Sub

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
        dlgCommonDialogOpen.FileName = ""
        dlgCommonDialogOpen.Filter = LM.T("File Obterex Videobrick (*.ov3)|*.ov3")
        dlgCommonDialogOpen.ShowReadOnly = False
        If dlgCommonDialogOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' The path is stored before Apri runs, so a later Save writes to this file.
        StrPercorsoFile = dlgCommonDialogOpen.FileName
        Apri(StrPercorsoFile)
    End Sub

    Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click
        Dim intScelta As Short


        ' 7 is MsgBoxResult.No. It is the default when there are no unsaved changes, and Yes is
        ' turned into it after a save that went through, so Cancel, or a cancelled Save As, keeps
        ' the current file.
        intScelta = 7
        If File.FileModificato = True Then intScelta = MsgBox(LM.T("Salvare le modifiche?"), MsgBoxStyle.YesNoCancel, LM.T("Salva"))


        If intScelta = MsgBoxResult.Yes Then
            mnuFileSave_Click(mnuFileSave, New System.EventArgs())
            If Not File.FileModificato Then intScelta = 7
        End If


        ' File is replaced first, because FileNuovo appends its sponsor to whatever File holds.
        ' CaricaDati comes last so the controls show the new defaults, and their change handlers
        ' write into the new instance.
        If intScelta = 7 Then
            File = New FileVisual()
            StrPercorsoFile = ""
            FileNuovo()

            CaricaDati()
        End If
    End Sub

    ''' <summary>
    ''' Appends the built-in sponsor with a 15-second time. Every call adds another one, so it is
    ''' run only on a freshly created FileVisual.
    ''' </summary>
    Public Sub FileNuovo()
        Dim s As New DatiSponsor
        s.Nome = "Obterex"
        s.File = "Default"
        s.Tempo = 15
        File.Sponsors.Add(s)
    End Sub

    ''' <summary>
    ''' Maps stored seconds to the combo positions set up in frmMain_Load. A value not in the lists,
    ''' for example a Tempo of 20, takes the Case Else branch, sets SelectedIndex to -1 and clears
    ''' the selection, so the user must choose a time again.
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
    ''' The flag is cleared only after File.SalvaFile returns. An exception from it leaves
    ''' FileModificato set, and mnuFileNew_Click uses that to keep the file open after a failed
    ''' save.
    ''' </summary>
    Private Sub SalvaFile(ByRef StrPercorsoFile As String)
        File.SalvaFile(StrPercorsoFile)
        File.FileModificato = False
    End Sub

    Public Sub MnuVisualizzaPartenza_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaPartenza.Click
        ' The menu item runs the same code as the CmdVisual button.
        CmdVisual_Click(CmdVisual, New System.EventArgs())
    End Sub

    Private Sub OptAlternati_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAlternati.CheckedChanged
        ' This handler and OptTutti_CheckedChanged both read OptTutti, so File.SequenzaTutti
        ' matches OptTutti whichever of the two fires.
        File.SequenzaTutti = OptTutti.Checked
    End Sub
    Private Sub OptCategoria_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptCategoria.CheckedChanged

    End Sub
    Private Sub OptCiclo_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptCiclo.CheckedChanged
        ' This handler fires on both check and uncheck, so File.OgniCiclo follows OptCiclo's state
        ' either way.
        File.OgniCiclo = OptCiclo.Checked
    End Sub

    Private Sub OptTutti_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptTutti.CheckedChanged
        File.SequenzaTutti = OptTutti.Checked
    End Sub

    ''' <summary>
    ''' Loads into the existing File instance. On an exception the message box is shown and
    ''' CaricaDati is skipped, so the controls keep their previous values.
    ''' </summary>
    Private Sub Apri(ByRef StrPercorso As String)
        Dim Stato As String = ""
        Try


            Me.File.ApriFile(StrPercorso)
            Me.File.FileModificato = False
            CaricaDati()
        Catch ex As Exception
            MessageBox.Show(ex.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes every stored setting into the controls. Because the change handlers write back, a
    ''' corrected value is saved too. For example, an Aggiornamento below the spin box Minimum
    ''' becomes Minimum, and if that changes the control's value, ValueChanged stores Minimum into
    ''' File.Aggiornamento.
    ''' </summary>
    Public Sub CaricaDati()
        optApriDaFile.Checked = File.UsaFile
        optApriWebServer.Checked = Not File.UsaFile
        TxtFileGara.Text = File.NomeGara
        txtWebServer.Text = File.Http

        ' NumericUpDown.Value throws outside Minimum..Maximum, so the stored value is clamped.
        If CDec(File.Aggiornamento) < udFrequenzaAggiornamento.Minimum Then
            udFrequenzaAggiornamento.Value = udFrequenzaAggiornamento.Minimum
        ElseIf CDec(File.Aggiornamento) > udFrequenzaAggiornamento.Maximum Then
            udFrequenzaAggiornamento.Value = udFrequenzaAggiornamento.Maximum
        Else
            udFrequenzaAggiornamento.Value = File.Aggiornamento
        End If

        ' Each font call returns a new font built from the previous one, so name, bold, italic and
        ' size are applied in turn. The two colours are stored as OLE colour integers.
        LblTest.Font = Compatibility.VB6.FontChangeName(LblTest.Font, File.Font)
        LblTest.Font = Compatibility.VB6.FontChangeBold(LblTest.Font, File.Bold)
        LblTest.Font = Compatibility.VB6.FontChangeItalic(LblTest.Font, File.Corsivo)
        LblTest.BackColor = ColorTranslator.FromOle(File.ColoreSfondo)
        LblTest.ForeColor = ColorTranslator.FromOle(File.Colore)
        LblTest.Font = Compatibility.VB6.FontChangeSize(LblTest.Font, File.Size)

        udFontDescrizione.Value = File.DescrizioneSize
        udFontTitolo.Value = File.TitoloSize
        udFontCategoria.Value = File.CategoriaSize
        chkInvertiTitoli.Checked = File.InvertiTitoli
        ' Both option pairs are set explicitly. Their handlers read only OptTutti and OptCiclo, so
        ' SequenzaTutti and OgniCiclo are rewritten from those controls as these lines run.
        OptTutti.Checked = File.SequenzaTutti
        OptAlternati.Checked = Not File.SequenzaTutti
        OptCiclo.Checked = File.OgniCiclo
        OptCategoria.Checked = Not File.OgniCiclo
        optScorriUnaRiga.Checked = File.UnaRiga
        ChkLogo.Checked = File.MostraLogo
        ' The list holds the same DatiSponsor objects as File.Sponsors, so edits made in the
        ' sponsor editor change the file's sponsors directly, and removal finds the object in both
        ' collections.
        ListSponsor.Items.Clear()

        For Each s As DatiSponsor In File.Sponsors
            ListSponsor.Items.Add(s)
        Next

        ChkPartenza.Checked = File.ListePartenza
        ChkClassifiche.Checked = File.Classifiche
        chkStaffette.Checked = File.Staffette
        ChkTitoli.Checked = File.ColoriInvertitiIntestazione
        chkAbilitaScorrimento.Checked = File.AbilitaScorrimento

        ' From here to the end of the method every error is skipped, including those from the
        ' Value assignments below. Err is checked only after the logo load.
        On Error Resume Next
        If Trim(File.Logo) <> "" Then
            ' The old image is dropped first, so a failed load leaves the box empty instead of
            ' showing the previous logo. Clearing File.Logo stops the same error from appearing on
            ' the next load.
            ImgLogo.Image = Nothing
            ImgLogo.Image = System.Drawing.Image.FromFile(File.Logo)
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "Errore File Logo")
                File.Logo = ""
            End If
        Else
            ImgLogo.Image = Nothing
        End If
        optMessageBox.Checked = File.Notifica
        udGiorno.Value = File.Giorno
        UdFrazione.Value = File.Frazione
        optModalitaAuto.Checked = File.ModAutomatica
        optModalitaManuale.Checked = Not (File.ModAutomatica)
        udMonitor.Value = File.Monitor
        chkTV.Checked = File.TV
        chkCloseButton.Checked = File.CloseButton

        Dim un As IOCConfigs = CType(File.Grafica, IOCConfigs)
        cmbTipoGrafica.SelectedItem = un

        ' Runs last so the two time combos reflect File.Tempo and File.TempoScorrimento.
        CaricaCmb()

    End Sub

    Private Sub ChkPartenza_CheckedChanged(sender As Object, e As System.EventArgs) Handles ChkPartenza.CheckedChanged
        File.ListePartenza = ChkPartenza.Checked
    End Sub

    Private Sub chkAbilitaScorrimento_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkAbilitaScorrimento.CheckedChanged
        File.AbilitaScorrimento = chkAbilitaScorrimento.Checked
    End Sub

    Private Sub udFontCategoria_ValueChanged(sender As Object, e As System.EventArgs) Handles udFontCategoria.ValueChanged
        File.CategoriaSize = udFontCategoria.Value
    End Sub

    Private Sub udFontDescrizione_ValueChanged(sender As Object, e As System.EventArgs) Handles udFontDescrizione.ValueChanged
        File.DescrizioneSize = udFontDescrizione.Value
    End Sub

    Private Sub udFontTitolo_ValueChanged(sender As Object, e As System.EventArgs) Handles udFontTitolo.ValueChanged
        File.TitoloSize = udFontTitolo.Value
    End Sub

    Private Sub chkInvertiTitoli_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkInvertiTitoli.CheckStateChanged
        File.InvertiTitoli = chkInvertiTitoli.Checked
    End Sub

    Private Sub cmdCategorie_Click(sender As Object, e As System.EventArgs) Handles cmdCategorie.Click
        Dim Frm As New frmCategorie(File)
        Frm.ShowDialog()
    End Sub

    Private Sub chkStaffette_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkStaffette.CheckedChanged
        File.Staffette = chkStaffette.Checked
    End Sub

    Private Sub optMessageBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles optMessageBox.CheckedChanged
        File.Notifica = optMessageBox.Checked
    End Sub

    Private Sub udGiorno_ValueChanged(sender As Object, e As System.EventArgs) Handles udGiorno.ValueChanged
        File.Giorno = udGiorno.Value
    End Sub

    Private Sub ListSponsor_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ListSponsor.SelectedIndexChanged
        ' With nothing selected, the editor is hidden and Remove is disabled. Loading a sponsor
        ' fires the name and time handlers, which write the same values back into the selected
        ' sponsor.
        Dim s As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)
        If s Is Nothing Then
            GroupImmagineSponsor.Visible = False
            cmdRimuoviSponsor.Enabled = False
        Else
            cmdRimuoviSponsor.Enabled = True
            CaricaSponsor(s)
            GroupImmagineSponsor.Visible = True
        End If
    End Sub

    Private Sub AbilitaCampiSponsor(ByVal abilita As Boolean)

    End Sub


    ''' <summary>
    ''' A stored time outside the spin box range is moved onto the nearer limit and saved in the
    ''' sponsor; for example, a value above Maximum becomes Maximum.
    ''' </summary>
    Private Sub CaricaSponsor(ByVal s As DatiSponsor)
        txtFileSponsor.Text = s.File
        If s.Tempo < udTempoSponsor.Minimum Then
            s.Tempo = udTempoSponsor.Minimum
        ElseIf s.Tempo > udTempoSponsor.Maximum Then
            s.Tempo = udTempoSponsor.Maximum
        Else
            udTempoSponsor.Value = s.Tempo
        End If
        txtNomeSponsor.Text = s.Nome

        ' "Default" uses the resource image loaded at startup. Any other path is read from disk,
        ' and a failed read leaves the previously shown image in place.
        If s.File = "Default" Then
            ImageSponsor.Image = SponsorObterex
        Else
            Try
                ImageSponsor.Image = System.Drawing.Image.FromFile(s.File)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub cmdAddSponsor_Click(sender As Object, e As System.EventArgs) Handles cmdAddSponsor.Click
        Dim s As New DatiSponsor
        ' The name comes from the list count, so with two sponsors listed the new one is "Sponsor
        ' 3". After removing one of three and adding again, the name "Sponsor 3" can repeat.
        s.Nome = String.Format("Sponsor {0}", ListSponsor.Items.Count + 1)
        s.Tempo = 5
        ListSponsor.Items.Add(s)
        ' Selecting the sponsor fires SelectedIndexChanged, which loads the editor before the
        ' sponsor is added to File.Sponsors. Clearing the image afterwards removes whatever the
        ' previous selection or a failed load left showing.
        ListSponsor.SelectedItem = s
        ImageSponsor.Image = Nothing
        File.Sponsors.Add(s)
        File.FileModificato = True
    End Sub

    Private Sub cmdRimuoviSponsor_Click(sender As Object, e As System.EventArgs) Handles cmdRimuoviSponsor.Click
        Dim s As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)
        If s Is Nothing Then
            Windows.Forms.MessageBox.Show(LM.T("Selezionare uno sponsor."), LM.T("Rimuovi"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The same object is removed from both collections. Setting the flag makes New and
            ' Close ask about saving.
            File.Sponsors.Remove(s)
            ListSponsor.Items.Remove(s)
            File.FileModificato = True
        End If
    End Sub

    Private Sub txtWebServer_TextChanged(sender As Object, e As System.EventArgs) Handles txtWebServer.TextChanged
        File.Http = txtWebServer.Text
    End Sub

    Private Sub udFrequenzaAggiornamento_ValueChanged(sender As Object, e As System.EventArgs) Handles udFrequenzaAggiornamento.ValueChanged
        File.Aggiornamento = udFrequenzaAggiornamento.Value
    End Sub

    Private Sub optApriDaFile_CheckedChanged(sender As Object, e As System.EventArgs) Handles optApriDaFile.CheckedChanged
        ' This handler fires on both check and uncheck, so UsaFile follows this option's state
        ' either way.
        File.UsaFile = optApriDaFile.Checked
    End Sub

    Private Sub cmdSelezionaFileSponsor_Click(sender As Object, e As System.EventArgs) Handles cmdSelezionaFileSponsor.Click
        Dim s As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)
        If s IsNot Nothing Then
            SelezionaFileSponsor(s)
        End If
    End Sub

    Private Sub chkScorriUnaRiga_CheckedChanged(sender As Object, e As System.EventArgs) Handles optScorriUnaRiga.CheckedChanged
        File.UnaRiga = optScorriUnaRiga.Checked
    End Sub

    Private Sub mnuLinguaLanguage_Click(sender As System.Object, e As System.EventArgs) Handles mnuLinguaLanguage.Click
        ' The program language is read before and after the dialog, and the restart notice appears
        ' only when it has changed.
        Dim lang As String = LangConfig.Instance.CurrentConfiguration.Program
        Dim Frm As New FrmLingua()
        If Frm.ShowDialog() Then
            'devo ricaricare la lingua
            If lang <> LangConfig.Instance.CurrentConfiguration.Program Then
                MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub


    Private Sub TraduzioniMancantiToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles TraduzioniMancantiToolStripMenuItem.Click
        Dim Frm As New FrmUtilitaTraduzioni
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' One handler serves all three options. MultidaysPunti is the fallback whenever neither of the
    ''' first two options is checked.
    ''' </summary>
    Private Sub ClassificaMultidays_CheckedChanged(sender As Object, e As EventArgs) Handles optGeneralePunti.CheckedChanged, optGeneraleTempo.CheckedChanged, optGaraSingola.CheckedChanged
        If optGaraSingola.Checked Then
            File.ModVisual = ModalitaVisual.Gara
        ElseIf optGeneraleTempo.Checked Then
            File.ModVisual = ModalitaVisual.MultidaysTempo
        Else
            File.ModVisual = ModalitaVisual.MultidaysPunti
        End If
    End Sub

    ''' <summary>
    ''' Closing FrmVisualManual runs its handler, which already closes the panel and clears
    ''' FrmControlPanel. The third block therefore acts only when a panel is open without its
    ''' display.
    ''' </summary>
    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        If FrmVisual IsNot Nothing Then FrmVisual.Close()
        If FrmVisualManual IsNot Nothing Then FrmVisualManual.Close()
        If FrmControlPanel IsNot Nothing Then
            FrmControlPanel.ChiusuraAutomatica = True
            FrmControlPanel.Close()
        End If
    End Sub

    Private Sub UdFrazione_ValueChanged(sender As Object, e As EventArgs) Handles UdFrazione.ValueChanged
        File.Frazione = UdFrazione.Value
    End Sub

    Private Sub udTempoSponsor_ValueChanged(sender As Object, e As EventArgs) Handles udTempoSponsor.ValueChanged
        ' Also runs while CaricaSponsor fills the editor, writing the loaded time back into the
        ' same sponsor.
        Dim s As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)
        If s IsNot Nothing Then
            s.Tempo = udTempoSponsor.Value
        End If
    End Sub

    Private Sub txtNomeSponsor_TextChanged(sender As Object, e As EventArgs) Handles txtNomeSponsor.TextChanged
        ' Also runs while CaricaSponsor fills the editor, writing the loaded name back into the
        ' same sponsor.
        Dim s As DatiSponsor = TryCast(ListSponsor.SelectedItem, DatiSponsor)
        If s IsNot Nothing Then
            s.Nome = txtNomeSponsor.Text
        End If
    End Sub

    ''' <summary>
    ''' The two podium options exclude each other. Checking one unchecks the other, whose handler
    ''' then sets its own File flag to False, while unchecking one leaves the other alone.
    ''' </summary>
    Private Sub chkPodio_CheckedChanged(sender As Object, e As EventArgs) Handles chkPodio.CheckedChanged
        File.Podio = chkPodio.Checked
        If File.Podio Then chkPodioFlag.Checked = False

    End Sub

    Private Sub chkPodioFlag_CheckedChanged(sender As Object, e As EventArgs) Handles chkPodioFlag.CheckedChanged
        File.PodioFlag = chkPodioFlag.Checked
        If File.PodioFlag Then chkPodio.Checked = False
    End Sub

    Private Sub cmdCategoria_Click(sender As Object, e As EventArgs) Handles cmdCategoria.Click
        If File Is Nothing Then Return
        ' Loads the race on demand, as VisualManual does.
        If Obterex.MyEngine.Instance.Gara Is Nothing Then If ApriGara(File.NomeGara) = False Then Exit Sub

        Dim Frm As New OE.UI.frmSelectCategoria(Obterex.MyEngine.Instance.Gara, True)
        ' OK replaces the stored categories with at most one name. OK with no category picked
        ' leaves the list empty, and Cancel keeps the list as it was.
        If Frm.ShowDialog() = DialogResult.OK Then
            File.Categorie.Clear()
            If Frm.Categoria IsNot Nothing Then
                File.Categorie.Add(Frm.Categoria.Nome)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Works on a temporary copy: the race file is copied, or ApriWebServer writes to the copy. The
    ''' engine then opens the project. For a multi-day project, Gara mode loads day File.Giorno and
    ''' the two overall modes compute points. Any failure shows a message and returns False.
    ''' </summary>
    Friend Function ApriGara(ByVal StrPercorso As String) As Boolean
        ' GetTempFileName already creates an empty file under a new name, so the copy must be
        ' allowed to overwrite it.
        Dim temp As String = Path.GetTempFileName
        Dim tentativi As Integer = 0

        Try
            'Apri file
            If File.UsaFile Then
                System.IO.File.Copy(StrPercorso, temp, True)
            Else
                ApriWebServer(temp)
            End If
        Catch ex As Exception
            MessageBox.Show(LM.T("Errore apertura file: ") & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try


        Try
            Obterex.MyEngine.Instance.ApriProgetto(temp)

            If Obterex.MyEngine.Instance.Progetto.Tipo = TypeProgetto.MULTIDAYS Then
                'Analisi Classifiche
                Select Case File.ModVisual
                    Case ModalitaVisual.Gara
                        ApriGaraGiorno(File.Giorno)
                    Case ModalitaVisual.MultidaysTempo, ModalitaVisual.MultidaysPunti
                        Obterex.MyEngine.Instance.Progetto.CalcolaPunteggiMD()
                End Select
            End If
        Catch ex As Exception
            MessageBox.Show("Errore apertura file: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Try
            ' The temporary copy is deleted after a successful open. A failed delete is ignored,
            ' and the method still returns True.
            System.IO.File.Delete(temp)
        Catch ex As Exception

        End Try

        Return True

    End Function

End Class
