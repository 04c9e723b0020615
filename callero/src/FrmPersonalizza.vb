' A settings dialog that edits the shared settings object FrmMain.Impostazioni. On load it copies
' each setting into a control, copies the translation table into a private working dictionary
' shown in a grid, and adds one flag button per extra language. Picker buttons only fill text
' boxes. OK writes every control back into the settings, merges grid edits into the working
' dictionary and then into the settings, saves to XML and closes. Cancel closes without writing,
' so nothing changes until OK.
Imports System.IO
Imports Obterex
Imports Obterex.Langs
Imports System.Collections.Generic
Imports Evnovo.Nations

Friend Class FrmPersonalizza
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checking the station-message option disables the shutdown-on-close box but keeps its tick,
    ''' so CmdOk still saves whatever state that box holds.
    ''' </summary>
    Private Sub chkMessaggio_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMessaggio.CheckedChanged
        If chkMessaggio.CheckState = CheckState.Checked Then
            chkSpegniInChiusura.Enabled = False
        Else
            chkSpegniInChiusura.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing back; edits live only in the controls, the Traduzioni copy and
    ''' FontCustom, all of which are discarded.
    ''' </summary>
    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Working copy of the translation table, keyed by message key. Load fills it from the
    ''' settings, the default buttons replace it whole, and CmdOk merges grid rows into it before
    ''' copying it into the settings.
    ''' </summary>
    Private Traduzioni As New Generic.Dictionary(Of String, String)

    ''' <summary>
    ''' Replaces the working copy with the default table and redraws the grid; the settings change
    ''' only if OK is pressed later.
    ''' </summary>
    Private Sub cmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefault.Click
        Traduzioni = FrmMain.Impostazioni.GetTraduzioniDefault()
        UpdateGriglia()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the working copy, with the key in column 0 and the text in column 1,
    ''' using the row index returned by Rows.Add. Rows follow the dictionary's enumeration order.
    ''' </summary>
    Private Sub UpdateGriglia()
        Griglia.Rows.Clear()
        Dim i As Integer
        For Each Key As String In Traduzioni.Keys
            i = Griglia.Rows.Add
            Griglia(0, i).Value = Key
            Griglia(1, i).Value = Traduzioni(Key)
        Next
    End Sub


    ''' <summary>
    ''' Returns the chosen path, or an empty string when the dialog ends with anything but OK. The
    ''' filter goes through LM.T so its labels can be translated.
    ''' </summary>
    Private Function SelectImage() As String
        Dim dialog As New OpenFileDialog
        dialog.Filter = LM.T("File Immagini|*.bmp;*.jpg;*.png;*.gif|*.gif File Bitmap (*.bmp)|*.bmp|File JPEG (*.jpg)|*.jpg|File png (*png)|*.png|File GIF (*.gif)|*.gif")
        If dialog.ShowDialog() <> DialogResult.OK Then
            Return ""
        Else
            Return dialog.FileName
        End If
    End Function

    ''' <summary>
    ''' On cancel the box keeps its old path; otherwise the path goes into both the text and the
    ''' tooltip, so a long path can be read by hovering.
    ''' </summary>
    Private Sub SelectImage(ByVal box As TextBox)
        Dim value As String = SelectImage()
        If String.IsNullOrEmpty(value) Then Exit Sub
        box.Text = value
        ToolTip1.SetToolTip(box, value)
    End Sub
    ''' <summary>
    ''' Order matters here: image paths are stored before CaricaImmaginiPersonalizzate so the reload
    ''' sees the new paths, grid rows are merged before the table is copied, and the XML save runs
    ''' last so it contains every value assigned above.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        FrmMain.Impostazioni.Img1 = _TxtImg_0.Text
        FrmMain.Impostazioni.Img2 = _TxtImg_1.Text
        FrmMain.Impostazioni.Img3 = _TxtImg_2.Text


        FrmMain.CaricaImmaginiPersonalizzate()

        ' Each numeric field is applied only when TestNumero accepts its text. Int rounds down, so
        ' a text of 12.7 is stored as 12.
        If TestNumero(txtSpace.Text) Then FrmMain.Impostazioni.SpazioSemaforo = Int(CDbl(txtSpace.Text))
        If TestNumero(txtSpaceMsg.Text) Then FrmMain.Impostazioni.SpazioMessaggio = Int(CDbl(txtSpaceMsg.Text))
        ' The font size goes straight onto the main label rather than into Impostazioni; load
        ' reads it back from the label's SizeInPoints.
        If TestNumero(txtFont.Text) Then FrmMain.LblMsg.Font = Microsoft.VisualBasic.Compatibility.VB6.FontChangeSize(FrmMain.LblMsg.Font, Int(CDbl(txtFont.Text)))


        If chkRowLog.CheckState = CheckState.Checked Then
            FrmMain.Impostazioni.LogUnaRiga = True
        Else
            FrmMain.Impostazioni.LogUnaRiga = False
        End If

        If chkMostraReset.CheckState = CheckState.Checked Then
            FrmMain.Impostazioni.MostraReset = True
        Else
            FrmMain.Impostazioni.MostraReset = False
        End If

        ' The reset button's visibility changes at once only while bytStato is 2; in any other
        ' state, only the stored flag changes.
        If FrmMain.bytStato = 2 Then
            FrmMain.cmdReset.Visible = FrmMain.Impostazioni.MostraReset
        End If

        ' Rows are read back by index into the working copy. A key that appears in several rows
        ' keeps the text of the last of them.
        Dim i As Integer
        For i = 0 To Griglia.RowCount - 1
            Dim key As String = Griglia(0, i).Value
            Dim msg As String = Griglia(1, i).Value
            Traduzioni(key) = msg
        Next


        ' Adds or overwrites one entry at a time, so keys that exist in the settings but not in
        ' the working copy stay as they were.
        For Each Key As String In Traduzioni.Keys
            FrmMain.Impostazioni.Traduzioni(Key) = Traduzioni(Key)
        Next

        FrmMain.Impostazioni.StampaMini = chkStataMini.Checked
        FrmMain.Impostazioni.StampaColori = chkStampaColori.Checked
        FrmMain.Impostazioni.UsaQR = chkQR.Checked
        FrmMain.Impostazioni.QR = txtSitoQR.Text
        FrmMain.Impostazioni.UsaLogo = chkUsaLogo.Checked
        FrmMain.Impostazioni.Logo = txtLogo.Text
        FrmMain.Impostazioni.NonStampareCalleRoNT = chkNonStampareNonTrovata.Checked

        FrmMain.Impostazioni.StampaStimaErrore = chkStimaErrore.Checked
        FrmMain.Impostazioni.MinAtletiStima = udStima.Value

        FrmMain.Impostazioni.StampaLudico = chkStampaLudico.Checked
        FrmMain.Impostazioni.Deaflympics = chkDeaflympics.Checked

        If chkMessaggio.CheckState = CheckState.Checked Then
            FrmMain.Impostazioni.MostraMessaggioStazione = True
        Else
            FrmMain.Impostazioni.MostraMessaggioStazione = False
        End If

        If chkSpegniInChiusura.CheckState = CheckState.Checked Then
            FrmMain.Impostazioni.SpegniStazione = True
        Else
            FrmMain.Impostazioni.SpegniStazione = False
        End If

        FrmMain.Impostazioni.NotificaNoleggioLog = chkNotificaNoleggioLog.Checked
        FrmMain.Impostazioni.NotificaNoleggioMsgBox = chkNotificaNoleggioMsgBox.Checked
        FrmMain.Impostazioni.NotificaNoleggioPopup = chkNotificaNoleggioPopup.Checked
        FrmMain.Impostazioni.NotificaNoleggioBeep = chkBeepNoleggio.Checked

        FrmMain.Impostazioni.AutoLog = chkAutoLog.Checked
        FrmMain.Impostazioni.CaricaNomiCom = chkCaricaNomiCom.Checked

        FrmMain.Impostazioni.ApriModificaCallero = chkApriFinestraCardNonTrovata.Checked
        FrmMain.Impostazioni.NonTrovataPopup = chkPopopCardNonTrovata.Checked
        FrmMain.Impostazioni.NonTrovataBeep = chkBeepNonTrovata.Checked
        FrmMain.Impostazioni.FileBeep = txtBeep.Text
        FrmMain.Impostazioni.FileBeepRitiro = txtFileBeepNoleggio.Text


        FrmMain.Impostazioni.BeepPercorso = chkBeepPercorso.Checked
        FrmMain.Impostazioni.FileBeepPercorso = txtFileBeepPercorso.Text
        FrmMain.Impostazioni.NotificaPercorso = chkNotificaPercorso.Checked

        FrmMain.Impostazioni.TestCards = txtCardTest.Text
        FrmMain.Impostazioni.MsgFont = FontCustom.Name
        FrmMain.Impostazioni.MsgFontSize = FontCustom.Size
        FrmMain.Impostazioni.MsgFontStyle = FontCustom.Style
        FrmMain.Impostazioni.MsgCustom = txtMessaggioCustom.Text
        FrmMain.Impostazioni.UseMsgCustom = chkUsaMessaggioCustom.Checked

        FrmMain.Impostazioni.WebServer = txtWebServer.Text
        FrmMain.Impostazioni.AbilitaWebServer = chkAbilitaWebServer.Checked
        FrmMain.Impostazioni.BloccaInvioDatiServer = chkBloccaInvioServer.Checked

        FrmMain.Impostazioni.AbilitaBackup = chkAbilitaBackup.Checked
        FrmMain.Impostazioni.LivelliBackup = udLivelliBackup.Value

        ' Only one option button is expected to be checked; if none is, the previous
        ' Sincronizzazione value is kept. Both counters are saved whatever the mode.
        If optSincDisabilitato.Checked Then
            FrmMain.Impostazioni.Sincronizzazione = ModSincronizzazione.Disabilitato
        ElseIf optSincScarichi.Checked Then
            FrmMain.Impostazioni.Sincronizzazione = ModSincronizzazione.Scarico
        ElseIf optSincTempo.Checked Then
            FrmMain.Impostazioni.Sincronizzazione = ModSincronizzazione.Tempo
        End If
        FrmMain.Impostazioni.SincScarico = udSincScarichi.Value
        FrmMain.Impostazioni.SincTempo = udSincMinuti.Value
        FrmMain.RefreshImmagini = True

        FrmMain.Impostazioni.ExportCSV = chkExportCSV.Checked
        FrmMain.Impostazioni.FileCSV = txtFileCSV.Text

        ' Written to setting220.xml inside FrmMain.CartellaDati, after every field above has been
        ' assigned.
        FrmMain.SalvaImpostazioniFileXML(Path.Combine(FrmMain.CartellaDati, "setting220.xml"))

        Me.Close()
    End Sub

    ''' <summary>
    ''' Controls are translated first, then filled from the settings.
    ''' </summary>
    Private Sub FrmPersonalizza_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me)

        ' Only the tab page is removed; its controls still get loaded and are still read and saved
        ' by CmdOk.
        If Not Costanti.IsUltimate Then
            Tabs.TabPages.Remove(TabWebServer)
        End If


        _TxtImg_0.Text = FrmMain.Impostazioni.Img1
        _TxtImg_1.Text = FrmMain.Impostazioni.Img2
        _TxtImg_2.Text = FrmMain.Impostazioni.Img3

        ' Out-of-range stored values are skipped, because assigning Value outside Minimum..Maximum
        ' throws ArgumentOutOfRangeException. In that case the control keeps its designer value,
        ' and OK saves that value.
        If FrmMain.Impostazioni.SpazioSemaforo >= txtSpace.Minimum AndAlso FrmMain.Impostazioni.SpazioSemaforo <= txtSpace.Maximum Then txtSpace.Value = FrmMain.Impostazioni.SpazioSemaforo
        If FrmMain.Impostazioni.SpazioMessaggio >= txtSpaceMsg.Minimum AndAlso FrmMain.Impostazioni.SpazioMessaggio <= txtSpaceMsg.Maximum Then txtSpaceMsg.Value = FrmMain.Impostazioni.SpazioMessaggio
        ' Int rounds the point size down, e.g. 10.5 pt shows as 10.
        txtFont.Value = Int(FrmMain.LblMsg.Font.SizeInPoints)

        chkRowLog.Checked = FrmMain.Impostazioni.LogUnaRiga
        chkMostraReset.Checked = FrmMain.Impostazioni.MostraReset

        ' Entries are copied one by one into a separate dictionary, so grid edits and default
        ' reloads leave the settings table untouched until OK.
        Traduzioni.Clear()
        For Each Key As String In FrmMain.Impostazioni.Traduzioni.Keys
            Traduzioni(Key) = FrmMain.Impostazioni.Traduzioni(Key)
        Next
        UpdateGriglia()

        ' When the value changes, this assignment fires chkStataMini_CheckedChanged, which
        ' disables and clears the colour option.
        chkStataMini.Checked = FrmMain.Impostazioni.StampaMini

        chkStampaColori.Checked = FrmMain.Impostazioni.StampaColori
        chkQR.Checked = FrmMain.Impostazioni.UsaQR
        txtSitoQR.Text = FrmMain.Impostazioni.QR
        chkUsaLogo.Checked = FrmMain.Impostazioni.UsaLogo
        txtLogo.Text = FrmMain.Impostazioni.Logo
        chkNonStampareNonTrovata.Checked = FrmMain.Impostazioni.NonStampareCalleRoNT
        chkStimaErrore.Checked = FrmMain.Impostazioni.StampaStimaErrore
        udStima.Value = FrmMain.Impostazioni.MinAtletiStima
        chkStampaLudico.Checked = FrmMain.Impostazioni.StampaLudico
        chkDeaflympics.Checked = FrmMain.Impostazioni.Deaflympics
        ' A change here fires chkMessaggio_CheckStateChanged, which sets whether the shutdown box
        ' is enabled.
        chkMessaggio.Checked = FrmMain.Impostazioni.MostraMessaggioStazione
        chkSpegniInChiusura.Checked = FrmMain.Impostazioni.SpegniStazione
        chkNotificaNoleggioLog.Checked = FrmMain.Impostazioni.NotificaNoleggioLog
        chkNotificaNoleggioMsgBox.Checked = FrmMain.Impostazioni.NotificaNoleggioMsgBox
        chkNotificaNoleggioPopup.Checked = FrmMain.Impostazioni.NotificaNoleggioPopup
        chkBeepNoleggio.Checked = FrmMain.Impostazioni.NotificaNoleggioBeep
        chkAutoLog.Checked = FrmMain.Impostazioni.AutoLog
        chkCaricaNomiCom.Checked = FrmMain.Impostazioni.CaricaNomiCom

        chkApriFinestraCardNonTrovata.Checked = FrmMain.Impostazioni.ApriModificaCallero
        chkPopopCardNonTrovata.Checked = FrmMain.Impostazioni.NonTrovataPopup
        chkBeepNonTrovata.Checked = FrmMain.Impostazioni.NonTrovataBeep
        txtBeep.Text = FrmMain.Impostazioni.FileBeep
        txtFileBeepNoleggio.Text = FrmMain.Impostazioni.FileBeepRitiro

        chkBeepPercorso.Checked = FrmMain.Impostazioni.BeepPercorso
        txtFileBeepPercorso.Text = FrmMain.Impostazioni.FileBeepPercorso
        chkNotificaPercorso.Checked = FrmMain.Impostazioni.NotificaPercorso

        txtCardTest.Text = FrmMain.Impostazioni.TestCards
        ' Rebuilt from the stored name, size and style; the same Font is shared with the font
        ' dialog, the preview box and the save in CmdOk.
        FontCustom = New Font(FrmMain.Impostazioni.MsgFont, FrmMain.Impostazioni.MsgFontSize, FrmMain.Impostazioni.MsgFontStyle)
        txtMessaggioCustom.Text = FrmMain.Impostazioni.MsgCustom
        chkUsaMessaggioCustom.Checked = FrmMain.Impostazioni.UseMsgCustom
        txtMessaggioCustom.Font = FontCustom

        txtWebServer.Text = FrmMain.Impostazioni.WebServer
        chkAbilitaWebServer.Checked = FrmMain.Impostazioni.AbilitaWebServer
        chkBloccaInvioServer.Checked = FrmMain.Impostazioni.BloccaInvioDatiServer

        chkAbilitaBackup.Checked = FrmMain.Impostazioni.AbilitaBackup
        udLivelliBackup.Value = FrmMain.Impostazioni.LivelliBackup

        ' If the stored value matches none of these cases, no option button ends up checked and OK
        ' keeps the stored value.
        Select Case FrmMain.Impostazioni.Sincronizzazione
            Case ModSincronizzazione.Disabilitato
                optSincDisabilitato.Checked = True

            Case ModSincronizzazione.Scarico
                optSincScarichi.Checked = True

            Case ModSincronizzazione.Tempo
                optSincTempo.Checked = True
        End Select

        udSincScarichi.Value = FrmMain.Impostazioni.SincScarico
        udSincMinuti.Value = FrmMain.Impostazioni.SincTempo

        chkExportCSV.Checked = FrmMain.Impostazioni.ExportCSV
        txtFileCSV.Text = FrmMain.Impostazioni.FileCSV

        CaricaLingue()

        ' The Deaflympics box and the CSV group are shown only when Opzioni.Extra contains this
        ' value. Otherwise the box is cleared, so OK stores False, and the CSV group is hidden
        ' while its loaded values are still saved on OK.
        If MyEngine.Instance.Opzioni.Extra.Contains(213213) Then
            chkDeaflympics.Visible = True
            GroupCSV.Visible = True
        Else
            chkDeaflympics.Checked = False
            GroupCSV.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Each of the three image buttons routes to SelectImage(TextBox) with its matching text box.
    ''' </summary>
    Private Sub _CmdImg_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdImg_0.Click
        SelectImage(_TxtImg_0)
    End Sub

    Private Sub _CmdImg_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdImg_1.Click
        SelectImage(_TxtImg_1)
    End Sub

    Private Sub _CmdImg_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _CmdImg_2.Click
        SelectImage(_TxtImg_2)
    End Sub

    Private Sub cmdLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogo.Click
        SelectImage(txtLogo)
    End Sub


    Private Sub cmdLogoDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogoDefault.Click
        txtLogo.Text = ""
    End Sub


    ''' <summary>
    ''' Compact printing and colour printing exclude each other. Checking compact clears and
    ''' disables colour; unchecking it re-enables colour without restoring the earlier tick.
    ''' </summary>
    Private Sub chkStataMini_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStataMini.CheckedChanged
        If chkStataMini.Checked Then
            chkStampaColori.Enabled = False
            chkStampaColori.Checked = False
        Else
            chkStampaColori.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only a confirmed choice replaces the text, so cancelling keeps the current sound path.
    ''' </summary>
    Private Sub cmdBeep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBeep.Click
        Dim dialog As New OpenFileDialog
        dialog.Filter = LM.T("Suono wave (*.wav)|*.wav")
        If dialog.ShowDialog = DialogResult.OK Then
            txtBeep.Text = dialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Stores the literal word Default in place of a file path.
    ''' </summary>
    Private Sub cmdSuonoDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuonoDefault.Click
        txtBeep.Text = "Default"
    End Sub

    ''' <summary>
    ''' Same as cmdDefault, but loads the default table for the code "GB".
    ''' </summary>
    Private Sub cmdDefaultEn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDefaultEn.Click
        Traduzioni = FrmMain.Impostazioni.GetTraduzioniDefault("GB")
        UpdateGriglia()
    End Sub

    ''' <summary>
    ''' Shared click handler for the buttons built in CaricaLingue, wired there with AddHandler
    ''' rather than a Handles clause. The button's Tag carries the language code passed to
    ''' GetTraduzioniDefault.
    ''' </summary>
    Private Sub cmdLang_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim button As Button = TryCast(sender, Button)
        Traduzioni = FrmMain.Impostazioni.GetTraduzioniDefault(button.Tag)
        UpdateGriglia()
    End Sub


    Private Sub cmdBeepFileNoleggio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBeepFileNoleggio.Click
        Dim dialog As New OpenFileDialog
        dialog.Filter = LM.T("Suono wave (*.wav)|*.wav")
        If dialog.ShowDialog = DialogResult.OK Then
            txtFileBeepNoleggio.Text = dialog.FileName
        End If
    End Sub

    Private Sub cmdSceglieFileBeepPercorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSceglieFileBeepPercorso.Click
        Dim dialog As New OpenFileDialog
        dialog.Filter = LM.T("Suono wave (*.wav)|*.wav")
        If dialog.ShowDialog = DialogResult.OK Then
            txtFileBeepPercorso.Text = dialog.FileName
        End If
    End Sub

    Private Sub cmdDefaultBeepNoleggio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultBeepNoleggio.Click
        txtFileBeepNoleggio.Text = "Default"
    End Sub

    Private Sub cmdDefaultBeepPercorso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultBeepPercorso.Click
        txtFileBeepPercorso.Text = "Default"
    End Sub

    ''' <summary>
    ''' Font for the custom message. It is built on load, replaced only when the font dialog ends
    ''' with OK, and read by CmdOk for its name, size and style.
    ''' </summary>
    Private FontCustom As Font
    ''' <summary>
    ''' The dialog opens on the current font. On OK the new font is kept and previewed in the
    ''' message box; on cancel nothing changes.
    ''' </summary>
    Private Sub cmdImpostaCarattere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostaCarattere.Click
        Dim dialog As New FontDialog
        dialog.Font = FontCustom
        If dialog.ShowDialog = DialogResult.OK Then
            FontCustom = dialog.Font
            txtMessaggioCustom.Font = FontCustom
        End If
    End Sub

    ''' <summary>
    ''' Stacks one button per configured language below cmdDefault on pnlStampe, each the same size
    ''' as cmdDefault with a 5-pixel gap. For example, with Top 10 and Height 23, the first button
    ''' sits at 38 and the second at 66.
    ''' </summary>
    Private Sub CaricaLingue()
        Dim i As Integer = 0
        Dim y As Integer = cmdDefault.Top
        Dim b As Button
        Dim item As LangData
        For Each item In LangConfig.Instance.CurrentConfiguration.CalleRoLangs
            ' The skip comes before y advances, so no empty slot is left for "IT".
            If item.Code = "IT" Then Continue For
            y = y + cmdDefault.Height + 5
            b = New Button()
            b.Image = GetImmagine(item.Code)
            b.Height = cmdDefault.Height
            b.Width = cmdDefault.Width
            b.Left = cmdDefault.Left
            b.Top = y
            b.Tag = item.Code
            AddHandler b.Click, AddressOf cmdLang_Click
            pnlStampe.Controls.Add(b)
        Next
    End Sub

    ''' <summary>
    ''' Any exception from GetBandieraNazione yields a blank 22x14 bitmap, so the button is still
    ''' created, just without a flag.
    ''' </summary>
    Private Function GetImmagine(ByVal code As String) As Image
        Try
            Return DatiNazione.GetBandieraNazione(code)
        Catch
        End Try
        Return New Bitmap(22, 14)
    End Function

    ''' <summary>
    ''' A save dialog is used so a file that does not exist yet can be chosen; only the path is
    ''' stored, and nothing is written here.
    ''' </summary>
    Private Sub cmdFileCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFileCSV.Click
        Dim dialog As New SaveFileDialog
        dialog.Filter = LM.T("File Sportident CSV (*.csv)|*.csv")
        If dialog.ShowDialog = DialogResult.OK Then
            txtFileCSV.Text = dialog.FileName
        End If
    End Sub
End Class
