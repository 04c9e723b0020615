Imports System.IO
Imports System.Xml
Imports Evnovo
Imports Obterex
Imports Obterex.Langs
Imports Obterex.Net
Imports Obterex.Engine

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents LblTempo As System.Windows.Forms.Label
    Public WithEvents CmdCancella As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdModifica As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents CmdSalva As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents LblProg As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents LblTime As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents TxtPettorale As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

    Private Sub CmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStart.Click
        Dim ind As Integer
        Dim msgbox1 As MsgBoxResult = MsgBoxResult.Yes
        If File.Tempi.Count > 0 Then
            msgbox1 = MsgBox(LM.T("Iniziare una nuova gara?"), _
                             MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                             LM.T("START"))
        End If

        If msgbox1 = MsgBoxResult.Yes Then
            LblTempo.Text = "00.00.00.0"
            LblSplint.Text = "00.00.00.0"
            LblProgressivo.Text = "0"
            FrmLog.ResetLog()
            File.Reset()
            For ind = 0 To 5
                LblProg(ind).Enabled = True
                LblTime(ind).Enabled = True
                TxtPettorale(ind).Enabled = True
                CmdSalva(ind).Enabled = True
                CmdCancella(ind).Enabled = True

                LblProg(ind).Visible = False
                LblTime(ind).Visible = False
                TxtPettorale(ind).Visible = False
                CmdSalva(ind).Visible = False
                CmdCancella(ind).Visible = False
                CmdModifica(ind).Visible = False

                BlnSplintAttivo = True
                Barra.Maximum = 1 + Barra.LargeChange - 1
                BlnSplintAttivo = False

                IntTempi = 0
            Next ind
            File.TempoPartenza = Now
            intTempiAperti = 0
        End If
        AddLog(Color.DarkGreen, LM.T("START: {0:HH:mm:ss}"), File.TempoPartenza)
        Timer1.Enabled = True
        CmdStart.Enabled = False
        CmdStop.Enabled = True
        CmdSplint.Enabled = True
        MnuFileApri.Enabled = False
        File.GaraAperta = True
        CmdSplint.Focus()
        SetFocusBarcode()
    End Sub

    Private Sub CmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
        Dim msgbox1 As MsgBoxResult

        msgbox1 = MsgBox(LM.T("Fermare il cronometro?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("STOP"))
        If msgbox1 = MsgBoxResult.Yes Then
            Timer1.Enabled = False
            CmdStart.Enabled = True
            CmdStop.Enabled = False
            CmdSplint.Enabled = False
            MnuFileApri.Enabled = True
            File.GaraAperta = False

            AddLog(Color.DarkBlue, LM.T("STOP"))
            SalvaTime()
        End If
    End Sub


    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strPercorso As String
        Dim msgbox1 As MsgBoxResult
        Dim lngVolteAperto As Integer

        'Setto status bar data e ora pc
        sbStatusBar.Items(1).Text = Date.Now.ToString("t")

        BlnFileAperto = False
        Timer1.Enabled = False
        CmdStart.Enabled = True
        CmdStop.Enabled = False
        CmdSplint.Enabled = False
        lngVolteAperto = 0
        StrPercorsoFile = ""
        ResetLabels()

        File.GaraAperta = False
        Impostazioni.ApriFile(Impostazioni.PercorsoFile)

        CaricaImpostazioni()
        WebData = New GenericSendData(Of CronoData)(Impostazioni.WebServer, 5, Impostazioni.BloccaWebServer)
        AddHandler WebData.ErrorServer, AddressOf ErrorServer

        On Error GoTo L0
        strPercorso = Path.Combine(CartellaDati, "time.cfg")
        If System.IO.File.Exists(strPercorso) Then File.LoadXml(strPercorso)
        If File.GaraAperta Then
            msgbox1 = MsgBox(LM.T("L'ultima gara non è stata chiusa correttamente.") & vbCr & LM.T("Caricare l'ultima gara?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex Crono")
            If msgbox1 = MsgBoxResult.Yes Then
                Call Apri(strPercorso)
                If Not File.GaraAperta Then
                    ' Apri's own restart question was answered No: the race is closed and stays stopped.
                ElseIf (Date.Now - File.TempoPartenza).TotalSeconds > 0 Then
                    Timer1.Enabled = True
                    CmdStart.Enabled = False
                    CmdStop.Enabled = True
                    CmdSplint.Enabled = True
                    Me.SetMaxBarra()
                    Carica(File.Tempi.Count - 6)
                    LblProgressivo.Text = File.Tempi.Count
                    'File è già aperto
                    MnuFileApri.Enabled = False
                Else
                    MsgBox(LM.T("L'ora di partenza è maggiore rispetto l'ora attuale"), MsgBoxStyle.Exclamation, LM.T("Errore"))
                    'Lascio tutto inalterato cosi da poter aprire la gara successiva appena spostato l'orario del computer)
                End If
            Else
                File.GaraAperta = False
            End If
        End If

        FrmLog.Left = Me.Left
        FrmLog.Top = Me.Top + Me.Height

        LM.Translate(Me, ToolTip1)
        LM.Translate(MainMenu1)
        CmdStart.Text = "START"
        CmdStop.Text = "STOP"
        CmdSplint.Text = "SPLIT"


        Exit Sub
L0:
    End Sub

    Sub MnuFileApri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileApri.Click

        dlgCommonDialogOpen.Filter = "Obterex Crono (*.oc2)|*.oc2"
        dlgCommonDialogOpen.ShowReadOnly = False
        dlgCommonDialogOpen.FileName = ""
        If (dlgCommonDialogOpen.ShowDialog() = DialogResult.OK) Then
            StrPercorsoFile = dlgCommonDialogOpen.FileName
            Call Apri(dlgCommonDialogOpen.FileName)
        End If
    End Sub

    Sub MnuFileEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileEsci.Click
        Me.Close()
    End Sub

    Sub MnuHelpInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelpInfo.Click
        Dim frmAbout1 = New frmAbout()

        frmAbout1.ShowDialog()
    End Sub

    Sub MnuNuovo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuNuovo.Click
        Dim ind As Short, intAns As Short

        intAns = CShort(MsgBox(LM.T("Cancellare i dati registati?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Nuovo")))
        If intAns = vbYes Then
            Timer1.Enabled = False
            File.Reset()
            File.TempoPartenza = Date.Now
            CmdStart.Enabled = True
            CmdStop.Enabled = False
            CmdSplint.Enabled = False
            ResetLabels()
            LblProgressivo.Text = "0"
            For ind = 0 To 5
                LblProg(ind).Visible = False
                LblTime(ind).Visible = False
                TxtPettorale(ind).Visible = False
                CmdSalva(ind).Visible = False
                CmdCancella(ind).Visible = False
                CmdModifica(ind).Visible = False
                BlnSplintAttivo = True
                Barra.Maximum = 1 + Barra.LargeChange - 1
                BlnSplintAttivo = False
                IntTempi = 0
            Next ind
        End If
    End Sub

    Sub MnuSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSalva.Click
        If StrPercorsoFile = "" Then
            Call MnuSalvaConNome_Click(MnuSalvaConNome, New EventArgs)
        Else
            Call Salva(StrPercorsoFile)
        End If
    End Sub

    Sub MnuSalvaConNome_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuSalvaConNome.Click

        dlgCommonDialogSave.Filter = "Obterex Crono (*.oc2)|*.oc2"
        dlgCommonDialogSave.OverwritePrompt = True
        If (dlgCommonDialogSave.ShowDialog() = DialogResult.OK) Then
            StrPercorsoFile = dlgCommonDialogSave.FileName
            Call Salva(StrPercorsoFile)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        Tempo = Now() - File.TempoPartenza
        LblTempo.Text = Obterex.Engine.Utils.Instance.TsToString(Tempo, True)

    End Sub

    Public Sub Salva(ByRef StrPercorso As String)
        Try
            Dim writer As XmlWriter = File.GetWriter(StrPercorso)
            File.ToXml(writer)
            writer.Close()
        Catch oEx As Exception
            MessageBox.Show(LM.T("Errore salvateggio: ") & oEx.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Sub SalvaTime()
        Dim ex As Exception
        Try
            FileCopy(Path.Combine(CartellaDati, "time.cfg"), Path.Combine(CartellaDati, "time.bak"))
        Catch ex
        End Try
        Salva(Path.Combine(CartellaDati, "time.cfg"))
        ' Until Save or Save as chooses a file, the race is kept in time.cfg only.
        If String.IsNullOrEmpty(StrPercorsoFile) Then Return
        Try
            FileCopy(Path.Combine(CartellaDati, "time.cfg"), StrPercorsoFile)
        Catch ex
        End Try
        If MnuAutoSaveLog.Checked Then
            FrmLog.SalvaLog(Path.ChangeExtension(StrPercorsoFile, "rtf"))
        End If
    End Sub

    Public Sub Apri(ByRef StrPercorso As String)
        Dim msgbox1 As Integer

        ' leggo il file Xml
        Carica(0)

        Try
            File.LoadXml(StrPercorso)
        Catch oEx As Exception
            MessageBox.Show(LM.T("Errore apertura file: ") & oEx.Message, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        BlnSplintAttivo = True
        Me.SetMaxBarra()
        BlnSplintAttivo = False
        ' Aggiorno i tempi salvati
        Carica(File.Tempi.Count - 6)
        If File.GaraAperta Then
            msgbox1 = CInt(MsgBox(LM.T("Il cronometro non è stato fermato.") & vbCr & LM.T("Far ripartire il tempo?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex Crono"))
            If (msgbox1 = vbYes) Then
                If (Date.Now - File.TempoPartenza).TotalSeconds > 0 Then
                    Timer1.Enabled = True
                    CmdStart.Enabled = False
                    CmdStop.Enabled = True
                    CmdSplint.Enabled = True
                    Me.SetMaxBarra()
                    Carica(File.Tempi.Count - 6)
                    'File è aperto
                    MnuFileApri.Enabled = False
                Else
                    MsgBox(LM.T("L'ora di partenza è maggiore rispetto l'ora attuale"), MsgBoxStyle.Exclamation, LM.T("Errore"))
                    'Lascio tutto inalterato cosi da poter aprire la gara successiva appena spostato l'orario del computer)
                End If
            Else
                File.GaraAperta = False
                SalvaTime()
            End If
        End If

        lblStartMode.Visible = File.Start
        mnuModPartenza.Checked = File.Start
    End Sub

    Private Sub Barra_Scroll(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles Barra.Scroll


        Select Case eventArgs.Type
            Case System.Windows.Forms.ScrollEventType.EndScroll
                Barra_Change(eventArgs.NewValue)
        End Select

    End Sub
    Private Sub SetMaxBarra()
        If File.Tempi.Count - 6 <= 0 Then
            ' E' più piccolo di 6 quindi non c'è scrolling
            Barra.Maximum = Barra.LargeChange - 1
        Else
            Barra.Maximum = File.Tempi.Count - 6 + Barra.LargeChange - 1
        End If
        Barra.Value = Barra.Maximum - Barra.LargeChange + 1
    End Sub

    Private Sub ResetLabels()
        LblTempo.Text = "00.00.00.0"
        LblSplint.Text = "00.00.00.0"
    End Sub

    Private Sub TimerTime_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerTime.Tick
        'Setto status bar data e ora pc
        sbStatusBar.Items(1).Text = Date.Now.ToString("t")
    End Sub

    Private Sub TempoPartenzaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TempoPartenzaToolStripMenuItem.Click
        If Not File.GaraAperta Then
            MsgBox(LM.T("Gara non aperta."), MsgBoxStyle.Information, LM.T("Tempo Partenza"))
            Exit Sub
        End If

        Dim f As New FrmTempo(File.TempoPartenza)

        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If f.Tempo = File.TempoPartenza Then Return
            Me.ModificaTempi(f.Tempo)
        End If

    End Sub

    Private Sub ModificaTempi(ByVal nuovoTempo As Date)
        Dim ps As Boolean, diff As TimeSpan

        If File.Tempi.Count <= 0 Then
            File.TempoPartenza = nuovoTempo
            Return
        End If

        If MessageBox.Show(LM.T("Alcuni tempi sono già stati inseriti.") & vbCrLf & LM.T("La modificare ricalcolerà i tempi già inseriti, Continuare?"), LM.T("Modifica Tempo Partenza"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Return

        ' Controllo abbastanza inutile che ci siano tempi negativi
        ps = False
        ' Mi calcolo la differenza fra il vecchio tempo e il nuovo tempo
        diff = File.TempoPartenza - nuovoTempo
        ' e la sommo a tutti i tempi, se risulta <0 => i tempi vanno in negativo
        For Each fd As Dati.DatiTempo In File.Tempi
            If (fd.Tempo + diff).TotalSeconds < 0 Then ps = True
        Next
        If ps Then
            If MessageBox.Show(LM.T("Alcuni tempi vanno in negativo, Continuare?") & vbCrLf & LM.T("I tempi negativi verranno salvati come 0:00:00."), LM.T("Modifica Tempo Partenza"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then Return
        End If

        ' Modifico i tempi
        For Each fd As Dati.DatiTempo In File.Tempi
            fd.Tempo += diff
            If fd.Tempo.TotalSeconds < 0 Then fd.Tempo = New TimeSpan(0, 0, 0)
        Next

        File.TempoPartenza = nuovoTempo

        SalvaTime()
        Carica(File.Tempi.Count - 6)
    End Sub

    Private Sub cmdBarcodeRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBarcodeRemove.Click
        BarcodeMode = False
        cmdBarcode.Visible = True
        txtBarcode.Visible = False
        cmdBarcodeRemove.Visible = False

        Carica(File.Tempi.Count - 6)
    End Sub

    Private Sub cmdBarcode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBarcode.Click
        BarcodeMode = True
        cmdBarcode.Visible = False
        cmdBarcodeRemove.Visible = True
        txtBarcode.Visible = True

        Carica(File.Tempi.Count - 6)

        txtBarcode.Focus()
    End Sub

    Private Sub txtBarcode_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtBarcode.KeyPress
        If e.KeyChar = Impostazioni.CharSplit Then
            ' E' un nuovo carattere che orienta l'uso di questo programma.
            ' Gli strumenti automatici inseriscono lo Split digitando
            ' il carattere CR. Quindi se è questo carattere lo deve immettere
            ' lui per fare un arrivo, non noi
            CmdSplint_Click(Nothing, Nothing)
            e.Handled = True
        Else
        End If
    End Sub

    Private Sub txtBarcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtBarcode.KeyDown, CmdStart.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim testo As String = txtBarcode.Text
            txtBarcode.Text = ""

            If Me.MnuCreaTempo.Checked Then
                ' Come programma barcode
                AggiungiTempo(Evnovo.Utils.Instance.ConvertTo(testo, -2))
            Else
                ScriviTempo(testo)
            End If
            lblBarcode.Visible = False
        Else
            lblBarcode.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Imposta il fuoco nella casella
    ''' </summary>
    Private Sub SetFocusBarcode()
        If BarcodeMode Then txtBarcode.Focus()
    End Sub

    Private Sub ScriviTempo(ByVal testo As String)
        If String.IsNullOrEmpty(testo) Then Return
        If Not Evnovo.Utils.Instance.IsValidNumber(testo.Trim) Then
            AddLog(Color.DarkRed, LM.T("Probabile errore lettura. Lettura: {0}"), testo)
            If MnuMostraFinestraErrori.Checked Then
                MsgBox(LM.T("Probabile errore lettura.") & vbNewLine & LM.T("Lettura: ") & testo, MsgBoxStyle.Exclamation, "Errore")
            End If
            Return
        End If
        If File.GaraAperta = False Then
            MsgBox(LM.T("Gara non aperta."), MsgBoxStyle.Information, LM.T("Lettura Barcode"))
            Exit Sub
        End If

        For Each fd As Dati.DatiTempo In File.Tempi
            If fd.Pettorale = -2 Then
                fd.Pettorale = Evnovo.Utils.Instance.ConvertTo(testo.Trim, -1)
                AddLog(Color.Black, LM.T("Lettura barcode: {0}"), testo)
                Carica(File.Tempi.Count - 6)
                SalvaTime()
                Exit Sub
            End If
        Next

        AddLog(Color.DarkRed, LM.T("Nessuno split vuoto disponibile. Pettorale: {0}"), testo)
        If MnuMostraFinestraErrori.Checked Then
            MessageBox.Show(LM.T("Nessuno split vuoto disponibile. Pettorale: ") & testo, LM.T("Lettura barcode"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else

        End If
    End Sub

    Private Sub Barra_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Barra.PreviewKeyDown
        If Not BarcodeMode Then Return
        txtBarcode.Text &= Char.ConvertFromUtf32(e.KeyValue)

        txtBarcode.Focus()
        txtBarcode.SelectionLength = 0
        txtBarcode.SelectionStart = txtBarcode.Text.Length
    End Sub

    Private Sub CmdStop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdSplint.Enter, CmdStop.Enter, MainMenu1.Enter, Barra.Enter
        SetFocusBarcode()
    End Sub

    Private Sub MostraLogToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuVisualizzaMostraLog.Click
        FrmLog.Visible = MnuVisualizzaMostraLog.Checked
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            SalvaImpostazioni()
            Impostazioni.SalvaFile(Impostazioni.PercorsoFile)
        Catch ex As Exception

        End Try
        Try
            FrmLog.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CaricaImpostazioni()
        MnuVisualizzaMostraLog.Checked = Impostazioni.MostaLog
        MnuMostraFinestraErrori.Checked = Impostazioni.MostraErroriMsgBox
        MnuAutoSaveLog.Checked = Impostazioni.AutoSaveLog
        MnuCreaTempo.Checked = Impostazioni.CreaTempo
        MnuSalvaDecimi.Checked = Impostazioni.SalvaDecimi
    End Sub

    Private Sub SalvaImpostazioni()
        Impostazioni.MostaLog = MnuVisualizzaMostraLog.Checked
        Impostazioni.MostraErroriMsgBox = MnuMostraFinestraErrori.Checked
        Impostazioni.AutoSaveLog = MnuAutoSaveLog.Checked
        Impostazioni.CreaTempo = MnuCreaTempo.Checked
        Impostazioni.SalvaDecimi = MnuSalvaDecimi.Checked
    End Sub

    Private Function FormatMsg(ByVal msg As String, ByVal ParamArray args As Object()) As String
        Return String.Format("[{0:dd/MM/yy HH:mm:ss}] {1}", Date.Now, String.Format(msg, args))
    End Function

    Private Sub AddLog(ByVal color As Color, ByVal msg As String, ByVal ParamArray args As Object())
        Try
            msg = FormatMsg(msg, args)
        Catch ex As Exception
        End Try
        FrmLog.AddLog(msg, color, True, False)
        If MnuVisualizzaMostraLog.Checked Then
            FrmLog.Visible = True
        End If
        ' Nel caso se non ha senso ho messo la cosa nello StatusBar
        _sbStatusBar_Panel1.Text = msg
        _sbStatusBar_Panel1.ForeColor = color

        SetFocusBarcode()
    End Sub


    Private Sub txtBarcode_TextChanged(sender As Object, e As EventArgs) Handles txtBarcode.TextChanged
        lblBarcode.Text = txtBarcode.Text
    End Sub

    Private Sub mnuModPartenza_Click(sender As Object, e As EventArgs) Handles mnuModPartenza.Click
        If File IsNot Nothing Then
            File.Start = mnuModPartenza.Checked
            lblStartMode.Visible = mnuModPartenza.Checked
        End If
    End Sub

    Private Sub mnuImpostazioniServer_Click(sender As Object, e As EventArgs) Handles mnuImpostazioniServer.Click
        Dim frmSrv As New FrmImpostaWebServer
        frmSrv.chkAbilitaWebServer.Checked = Impostazioni.UsaWebServer
        frmSrv.txtWebServer.Text = Impostazioni.WebServer
        frmSrv.chkBloccaInvioServer.Checked = Impostazioni.BloccaWebServer
        frmSrv.ShowDialog()

        WebData.WebServer = frmSrv.txtWebServer.Text
        WebData.BloccaInvioDatiServer = frmSrv.chkBloccaInvioServer.Checked

        Impostazioni.UsaWebServer = frmSrv.chkAbilitaWebServer.Checked
        Impostazioni.WebServer = frmSrv.txtWebServer.Text
        Impostazioni.BloccaWebServer = frmSrv.chkBloccaInvioServer.Checked

        SalvaImpostazioni()

    End Sub

    Private Sub mnuWebServer_Click(sender As Object, e As EventArgs) Handles mnuWebServer.Click
        If FrmWebServer Is Nothing Then
            FrmWebServer = New FrmWebServer(WebData)
            AddHandler FrmWebServer.FormClosed, AddressOf OnFrmWebServerFormClosed
        End If
        FrmWebServer.Show()
    End Sub

    Private Sub OnFrmWebServerFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        FrmWebServer = Nothing
    End Sub

    Friend Sub ErrorServer(ByVal message As String)
        If InvokeRequired Then
            Dim xds As New GenericSendData(Of CronoData).DErrorServer(AddressOf ErrorServerEx)
            Invoke(xds, New Object() {message})
        Else
            ErrorServerEx(message)
        End If
    End Sub

    Private Sub ErrorServerEx(ByVal message As String)
        AddLog(Color.DarkRed, LM.T("Errore WebServer: {0}"), message)
    End Sub

    Private Sub mnuLingua_Click(sender As Object, e As EventArgs) Handles mnuLingua.Click
        Dim oldLanguage As String = LangConfig.Instance.CurrentConfiguration.Program
        Dim frmL As New FrmLingua
        If frmL.ShowDialog Then
            If Not oldLanguage = LangConfig.Instance.CurrentConfiguration.Program Then
                MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        End If
    End Sub

    Private Sub TestiMancantiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TestiMancantiToolStripMenuItem.Click
        Dim f As New FrmUtilitaTraduzioni
        f.ShowDialog()
    End Sub

    Private Sub mnuOpzioniCaratteri_Click(sender As Object, e As EventArgs) Handles mnuOpzioniCaratteri.Click
        Dim frmO As New FrmOptions(Impostazioni.CharSplit)
        If frmO.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Impostazioni.CharSplit = frmO.CharSplit
        End If
    End Sub
End Class
