' Settings dialog for the current race. On load it builds the port, baud and printer lists and,
' when a race is already loaded (bytStato > 0), fills the controls from FrmMain.FileGara. On OK it
' validates the choices, writes them back to FrmMain.FileGara, sets bytStato to 1 and refreshes
' the main menus. Cancel closes without touching shared state, and OptFile_CheckedChanged keeps
' the "Obterex time" option usable only with file or web-server mode.
Imports Evnovo
Imports Obterex.Engine


Partial Friend Class FrmImpostazioni

	Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Checks run in order (file, printer, start time), and iRis skips the later ones once one
	''' fails, so a click shows at most one message and saves nothing unless all pass.
	''' </summary>
	Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click

		Dim iRis As Boolean = True


        ' With no port chosen the first listed one is taken; if the list is empty SelectedItem
        ' stays Nothing and Port is saved as an empty string.
        If cmbComPort.SelectedIndex < 0 AndAlso cmbComPort.Items.Count > 0 Then
            cmbComPort.SelectedIndex = 0
        End If

        'controllo file selezionato
        If OptFile.Checked And TxtFile.Text = "" And iRis Then
            'non è stato selezionato alcun file
            ' dico all'utente di selezionarlo
            MsgBox(LM.T("Nessun file Obterex selezionato."), MsgBoxStyle.Exclamation, "Obterex SI-Card")
            iRis = False
        End If
        If OptStampante.Checked And String.IsNullOrEmpty(cmbStampante.Text) And iRis Then
            'non è stata selezionata alcuna stampante
            ' dico all'utente di selezionarla
            MsgBox(LM.T("Nessuna stampante selezionata."), MsgBoxStyle.Exclamation, "Obterex SI-Card")
            iRis = False
        End If
        If iRis And OptOraManuale.Checked Then
            'verifico il controllo dell'ora di partenza
            iRis = ControlloTempo()
        End If
        If iRis Then
            Dim portTa As ComPort
            portTa = TryCast(cmbComPort.SelectedItem, ComPort)
            If portTa Is Nothing Then
                FrmMain.FileGara.Port = ""
            Else
                FrmMain.FileGara.Port = portTa.PortName
            End If
            FrmMain.FileGara.BaudRate = CmbBaud.Text
            ' Only Checked counts as True; Indeterminate is saved as False.
            FrmMain.FileGara.UseOldProtocol = CBool(IIf(chkOldProtocol.CheckState = CheckState.Checked, True, False))

            FrmMain.FileGara.UsaFileObterex = OptFile.Checked
            FrmMain.FileGara.UsaWebServer = optWebServer.Checked
            ' Web-server mode implies Obterex file use, so on reload OptFile is checked first and
            ' then optWebServer overrides it.
            If optWebServer.Checked Then FrmMain.FileGara.UsaFileObterex = True
            FrmMain.FileGara.NomeFileObterex = TxtFile.Text
            FrmMain.FileGara.UsaTempoObterex = OptOraObterex.Checked
            FrmMain.FileGara.TempoPartenza = Obterex.Engine.Utils.Instance.StringToTs(TxtOra.Text)
            FrmMain.FileGara.CalcolaTempi = False
            FrmMain.FileGara.UsaStampante = OptStampante.Checked
            FrmMain.FileGara.Stampante = cmbStampante.Text
            FrmMain.FileGara.TipoPagina = System.Drawing.Printing.PaperKind.A4
            FrmMain.FileGara.Giorno = udGiorno.Value
            FrmMain.blnFileModificato = True
            ' A non-zero state makes the next load of this form repopulate from FileGara; it is
            ' set before AbilitaMenu so the menus see the loaded race.
            FrmMain.bytStato = 1
            FrmMain.AbilitaMenu()
            FrmMain.blnFileModificato = True

            Me.Close()
        End If

    End Sub

	Private Sub CmdFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFile.Click

		Dim Temp As New OpenFileDialog

		Temp.Filter = LM.T("Gara Obterex (*.og4)|*.og4")
		Temp.ShowReadOnly = False

		' Picking the first file (empty text box) also switches to file mode and Obterex time;
		' later picks only replace the path, and cancelling the dialog changes nothing.
		If Temp.ShowDialog() = DialogResult.OK Then
            If String.IsNullOrEmpty(TxtFile.Text) Then
				OptOraObterex.Checked = True
				OptFile.Checked = True
			End If
			TxtFile.Text = Temp.FileName
		End If

	End Sub

    Private Sub FrmImpostazioni_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        ' Ports must be listed before the saved port is matched below.
        CercaPorte()

        CmbBaud.Items.Clear()
        CmbBaud.Items.Add("4800")
        CmbBaud.Items.Add("38400")

        If FrmMain.bytStato > 0 Then
            'carica i dati della gara corrente
            Dim pt As ComPort
            For Each pt In cmbComPort.Items
                ' Matched by PortName; a saved port that is no longer present leaves no selection,
                ' and OK then falls back to the first port.
                If pt.PortName = FrmMain.FileGara.Port Then
                    cmbComPort.SelectedItem = pt
                    Exit For
                End If
            Next
            ' A stored rate other than these two leaves the baud box unselected.
            Select Case FrmMain.FileGara.BaudRate
                Case "4800"
                    CmbBaud.SelectedIndex = 0
                Case "38400"
                    CmbBaud.SelectedIndex = 1
            End Select
            If FrmMain.FileGara.UseOldProtocol Then
                chkOldProtocol.CheckState = CheckState.Checked
            Else
                chkOldProtocol.CheckState = CheckState.Unchecked
            End If
            ' Checking OptFile raises OptFile_CheckedChanged, which enables OptOraObterex before
            ' it is set a few lines later.
            If FrmMain.FileGara.UsaFileObterex Then OptFile.Checked = True Else OptNessuno.Checked = True
            If FrmMain.FileGara.UsaWebServer Then optWebServer.Checked = True
            TxtFile.Text = FrmMain.FileGara.NomeFileObterex
            udGiorno.Value = FrmMain.FileGara.Giorno
            If FrmMain.FileGara.UsaTempoObterex Then OptOraObterex.Checked = True Else OptOraManuale.Checked = True
            TxtOra.Text = Obterex.Engine.Utils.Instance.TsToString(FrmMain.FileGara.TempoPartenza)
            If FrmMain.FileGara.UsaStampante Then OptStampante.Checked = True Else OptNoStampante.Checked = True
        End If

        ' Printers are listed after the saved data so the saved printer can be selected;
        ' enumeration is retried once and a second failure leaves the list empty.
        Try
            CercaStampanti()
        Catch
            Try
                CercaStampanti()
            Catch
                rem non ricerco stampanti
            End Try

        End Try

        ' Without the Ultimate edition the web-server option is disabled, falling back to file
        ' mode if it was loaded as selected.
        If Not Costanti.IsUltimate Then
            If optWebServer.Checked Then OptFile.Checked = True
            optWebServer.Enabled = False
        End If

    End Sub

    Private Sub CercaPorte()
        cmbComPort.Items.Clear()

        'recupero le porte to visualizzare
        cmbComPort.Items.AddRange(Evnovo.Utils.Instance.GetComPorts(FrmMain.Impostazioni.CaricaNomiCom).ToArray)
        ' The same flag passed to GetComPorts also sets the box width, 277 instead of 81.
        If FrmMain.Impostazioni.CaricaNomiCom Then
            cmbComPort.Width = 277
        Else
            cmbComPort.Width = 81
        End If

    End Sub

    ''' <summary>
    ''' Cerca tutte le stampanti attive sul pc e le inserec in lista
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CercaStampanti()
        Dim strTemp As String
        cmbStampante.Items.Clear()
        For Each strTemp In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbStampante.Items.Add(strTemp)
            ' Names are compared trimmed; if several match, the last one stays selected, and its
            ' text is what OK checks and saves.
            If Trim(strTemp) = Trim(FrmMain.FileGara.Stampante) Then
                cmbStampante.SelectedIndex = cmbStampante.Items.Count - 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' controlola il tempo inserito
    ''' </summary>
    ''' <returns>
    ''' true = tempo corretto
    ''' false = dato non corretto</returns>
    ''' <remarks></remarks>
    Function ControlloTempo() As Boolean

        ' The message is shown here, so the caller only needs the returned flag.
        If Obterex.Engine.Utils.Instance.IsValidStringTs(CStr(TxtOra.Text)) Then
            'il tempo è corretto
            Return True
        Else
            'dati inseriti non corretti
            MsgBox(LM.T("Inserimento ora partenza non corretto."), MsgBoxStyle.Exclamation, "Obterex SI-Card")
            Return False
        End If

    End Function

    Private Sub OptFile_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptFile.CheckedChanged, optWebServer.CheckedChanged
        If OptFile.Checked OrElse optWebServer.Checked Then
            OptOraObterex.Enabled = True
        Else
            ' When neither file nor web server is chosen, manual time is checked before Obterex
            ' time is disabled, so one time option always stays selected.
            If OptOraObterex.Checked Then
                OptOraManuale.Checked = True
            End If
            OptOraObterex.Enabled = False
        End If
    End Sub
End Class
