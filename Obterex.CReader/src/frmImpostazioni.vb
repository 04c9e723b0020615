' Settings dialog for the race configuration held in FrmMain.FileGara. On Load it fills the
' controls from FileGara, but only when the main form's state is above FileNonAperto. The user
' then edits the reader system, the serial port, the Obterex file or web server source, the start
' time, the printer and the training options. CmdOk validates the input and copies every value
' back into FileGara, then updates the main form's state and menu. The CheckedChanged handlers
' keep related options consistent, for example turning off Obterex time when there is no Obterex
' source.
Option Strict Off
Option Explicit On

Imports Obterex.Engine
Imports System.Drawing.Printing
Imports Evnovo
Friend Class FrmImpostazioni
    Inherits System.Windows.Forms.Form




    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and each one also requires OK to be True. So the user sees
    ''' only the first failing message, and nothing is written to FileGara unless every check
    ''' passes.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim OK As Boolean

        OK = True


        ' If no port is selected but ports are listed, the first one is chosen. This way Port is
        ' saved empty only when the list itself is empty.
        If cmbComPort.SelectedIndex < 0 Then
            If cmbComPort.Items.Count > 0 Then
                cmbComPort.SelectedIndex = 0
            End If
        End If

        If OptFile.Checked = True And Me.TxtFile.Text = "" And OK Then
            MsgBox(LM.T("Nessun file Obterex selezionato."), MsgBoxStyle.Exclamation, "Obterex Reader")
            OK = False
        End If

        If OptStampante.Checked = True And String.IsNullOrEmpty(cmbStampante.Text) = True And OK Then
            MsgBox(LM.T("Nessuna stampante selezionata."), MsgBoxStyle.Exclamation, "Obterex Reader")
            OK = False
        End If

        ' Training mode needs a symbols file path. Only an empty path is rejected; the file's
        ' existence is not checked.
        If chkAllenamento.Checked = True And String.IsNullOrEmpty(txtFileSymbols.Text) = True And OK Then
            MsgBox(LM.T("File non valido o file vuoto."), MsgBoxStyle.Exclamation, LM.T("Percorsi"))
            OK = False
        End If

        ' The start time is validated only for manual time; with time from the Obterex file the
        ' text is still parsed and saved below.
        If OK Then
            If OptOraManuale.Checked Then
                OK = ControlloTempo()
            End If
        End If

        If OK Then
            If optSportIdent.Checked Then
                FrmMain.FileGara.Sistema = Engine.Enums.TypeSistemaReader.SportIdent
            ElseIf optSFR.Checked Then
                FrmMain.FileGara.Sistema = Engine.Enums.TypeSistemaReader.SFR
            ElseIf optLearnJoy.Checked Then
                FrmMain.FileGara.Sistema = Engine.Enums.TypeSistemaReader.LearnJoy
            ElseIf optObterexTS.Checked Then
                FrmMain.FileGara.Sistema = Engine.Enums.TypeSistemaReader.ObterexTS
            End If
            ' SelectedItem is Nothing when the list is empty, and TryCast also gives Nothing for a
            ' non-ComPort item. In both cases Port is saved as an empty string.
            Dim cp As ComPort = TryCast(Me.cmbComPort.SelectedItem, ComPort)
            If cp Is Nothing Then
                FrmMain.FileGara.Port = ""
            Else
                FrmMain.FileGara.Port = cp.PortName
            End If

            ' The baud rate is stored as the combo text. Load restores a selection only for "4800"
            ' or "38400"; any other stored text leaves the combo unselected.
            FrmMain.FileGara.BaudRate = CmbBaud.Text
            ' IIf returns Object, so CBool converts it back to Boolean before it is assigned.
            FrmMain.FileGara.UseOldProtocol = CBool(IIf(chkOldProtocol.CheckState = System.Windows.Forms.CheckState.Checked, True, False))
            FrmMain.FileGara.UsaFileObterex = OptFile.Checked

            FrmMain.FileGara.UsaWebServer = optWebServer.Checked
            ' The web server implies the Obterex file flag, so a saved web server setting always
            ' has UsaFileObterex True; Load relies on this order.
            If optWebServer.Checked Then FrmMain.FileGara.UsaFileObterex = True
            FrmMain.FileGara.NomeFileObterex = Me.TxtFile.Text
            FrmMain.FileGara.UsaTempoObterex = OptOraObterex.Checked
            FrmMain.FileGara.TempoPartenza = Engine.Utils.Instance.StringToTs(Me.TxtOra.Text)
            FrmMain.FileGara.CalcolaTempi = False
            FrmMain.FileGara.UsaStampante = OptStampante.Checked
            FrmMain.FileGara.Stampante = cmbStampante.Text
            FrmMain.FileGara.TipoPagina = 0
            FrmMain.FileGara.Giorno = udGiorno.Value
            FrmMain.FileGara.Allenamento = chkAllenamento.Checked
            FrmMain.FileGara.FilePercorsi = txtFileSymbols.Text
            FrmMain.FileGara.AllenamentoSoloLog = chkSoloLog.Checked
            FrmMain.blnFileModificato = True

            ' A connected reader keeps its Connesso state; any other state becomes FileAperto
            ' before the menu is refreshed.
            If FrmMain.Stato <> FrmMain.ReaderStato.Connesso Then
                FrmMain.Stato = FrmMain.ReaderStato.FileAperto
            End If
            FrmMain.AbilitaMenu()
            FrmMain.blnFileModificato = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Picks an .og4 race file. Cancelling leaves every control unchanged.
    ''' </summary>
    Private Sub CmdFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFile.Click
        Dim Dialog As System.Windows.Forms.OpenFileDialog

        Dialog = New System.Windows.Forms.OpenFileDialog
        Dialog.Filter = LM.T("Gara Obterex (*.og4)|*.og4")
        Dialog.ShowReadOnly = False
        If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Choosing a race file also switches the start time to the Obterex file.
            OptOraObterex.Checked = True
            OptFile.Checked = True
            TxtFile.Text = Dialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' The steps run in order: translate the form, select the system, list the ports and baud
    ''' rates, and then restore the stored values only when a configuration exists. After that the
    ''' printers are listed, and the edition check runs last so it can override a restored web
    ''' server choice.
    ''' </summary>
    Private Sub FrmImpostazioni_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me)

        ' While the reader is connected, the system group is disabled so the reader type cannot be
        ' changed.
        If FrmMain.Stato = FrmMain.ReaderStato.Connesso Then
            CartellaSistema.Enabled = False
        End If

        Select Case FrmMain.FileGara.Sistema
            Case Engine.Enums.TypeSistemaReader.SportIdent
                optSportIdent.Checked = True
            Case Engine.Enums.TypeSistemaReader.SFR
                optSFR.Checked = True
            Case Engine.Enums.TypeSistemaReader.LearnJoy
                optLearnJoy.Checked = True
            Case Engine.Enums.TypeSistemaReader.ObterexTS
                optObterexTS.Checked = True
        End Select

        ' The port list must be filled before the loop below can match the stored port name
        ' against its items.
        CercaPorte()

        CmbBaud.Items.Clear()
        CmbBaud.Items.Add("4800")
        CmbBaud.Items.Add("38400")

        If FrmMain.Stato > FrmMain.ReaderStato.FileNonAperto Then
            ' Ports are matched by PortName, and the first match is selected. If the stored port
            ' is no longer listed, nothing is selected, and CmdOk will then fall back to the first
            ' port.
            For Each p As Evnovo.ComPort In cmbComPort.Items
                If p.PortName = FrmMain.FileGara.Port Then
                    cmbComPort.SelectedItem = p
                    Exit For
                End If
            Next
            Select Case FrmMain.FileGara.BaudRate
                Case "4800"
                    CmbBaud.SelectedIndex = 0
                Case "38400"
                    CmbBaud.SelectedIndex = 1
            End Select
            If FrmMain.FileGara.UseOldProtocol Then
                chkOldProtocol.CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkOldProtocol.CheckState = System.Windows.Forms.CheckState.Unchecked
            End If


            If FrmMain.FileGara.UsaFileObterex Then
                OptFile.Checked = True
            Else
                OptNessuno.Checked = True
            End If
            ' This runs after the Obterex file branch so the web server option wins; a saved web
            ' server setting also has UsaFileObterex True.
            If FrmMain.FileGara.UsaWebServer Then optWebServer.Checked = True
            Me.TxtFile.Text = FrmMain.FileGara.NomeFileObterex
            udGiorno.Value = FrmMain.FileGara.Giorno

            If FrmMain.FileGara.UsaTempoObterex Then
                OptOraObterex.Checked = True
            Else
                OptOraManuale.Checked = True
            End If
            Me.TxtOra.Text = Engine.Utils.Instance.TsToString(FrmMain.FileGara.TempoPartenza)

            If FrmMain.FileGara.UsaStampante Then
                OptStampante.Checked = True
            Else
                OptNoStampante.Checked = True
            End If
            chkAllenamento.Checked = FrmMain.FileGara.Allenamento
            txtFileSymbols.Text = FrmMain.FileGara.FilePercorsi
            chkSoloLog.Checked = FrmMain.FileGara.AllenamentoSoloLog
        End If
        ' Listing printers is retried once if it throws, and a second failure is ignored. Each
        ' attempt clears the list first, so a failed attempt can leave a partial list.
        Try
            CercaStampanti()
        Catch
            Try
                CercaStampanti()
            Catch
            End Try
        End Try

        ' Without the Ultimate edition, a saved web server choice falls back to the Obterex file
        ' and the option is disabled.
        If Costanti.IsUltimate = False Then
            If optWebServer.Checked Then OptFile.Checked = True
            optWebServer.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Fills the port combo from Evnovo.Utils. The CaricaNomiCom flag is passed to GetComPorts and
    ''' also sets the combo width: 277 when the flag is on, 81 when it is off.
    ''' </summary>
    Private Sub CercaPorte()
        cmbComPort.Items.Clear()
        Dim cp = Evnovo.Utils.Instance.GetComPorts(FrmMain.Impostazioni.CaricaNomiCom)
        cmbComPort.Items.AddRange(cp.ToArray())
        If FrmMain.Impostazioni.CaricaNomiCom Then
            cmbComPort.Width = 277
        Else
            cmbComPort.Width = 81
        End If
    End Sub

    Private Sub CercaStampanti()
        Dim printer As String
        cmbStampante.Items.Clear()
        For Each printer In PrinterSettings.InstalledPrinters
            cmbStampante.Items.Add(printer)
            ' Names are compared after trimming, and the last matching printer is selected. If
            ' none matches, there is no selection; with the printer option checked, CmdOk then
            ' reports a missing printer if the text is empty.
            If Trim(printer) = Trim(FrmMain.FileGara.Stampante) Then cmbStampante.SelectedIndex = cmbStampante.Items.Count - 1
        Next
    End Sub



    ''' <summary>
    ''' Returns whether TxtOra holds a valid time according to IsValidStringTs, and shows a warning
    ''' when it does not. CmdOk calls it only for manual time.
    ''' </summary>
    Function ControlloTempo() As Boolean
        If Engine.Utils.Instance.IsValidStringTs(Me.TxtOra.Text) = False Then
            ControlloTempo = False
            MsgBox(LM.T("Inserimento ora partenza non corretto."), MsgBoxStyle.Exclamation, "Obterex Reader")
        Else
            ControlloTempo = True

        End If
    End Function

    ''' <summary>
    ''' Handles both the file option and the web server option, since each one provides Obterex
    ''' time. When neither is checked, a checked Obterex time is first switched to manual so that a
    ''' disabled option is never left selected.
    ''' </summary>
    Private Sub OptFile_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptFile.CheckedChanged, optWebServer.CheckedChanged
        If OptFile.Checked OrElse optWebServer.Checked Then
            OptOraObterex.Enabled = True
        Else
            If OptOraObterex.Checked = True Then OptOraManuale.Checked = True
            OptOraObterex.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' SFR disables the serial group but keeps the baud rate visible; LearnJoy and ObterexTS hide
    ''' baud rate and old protocol.
    ''' </summary>
    Private Sub Sistema_CheckedChanged(sender As Object, e As EventArgs) Handles optSportIdent.CheckedChanged, optSFR.CheckedChanged, optObterexTS.CheckedChanged, optLearnJoy.CheckedChanged
        ' These handlers fire for the button being unchecked as well as the one being checked. The
        ' branch follows whichever system option is checked now, and nothing changes if none is.
        If optSportIdent.Checked Then
            CartellaSeriale.Enabled = True
            CmbBaud.Visible = True
            lblBaudrate.Visible = True
            chkOldProtocol.Visible = True
        ElseIf optSFR.Checked Then
            CartellaSeriale.Enabled = False
            CmbBaud.Visible = True
            lblBaudrate.Visible = True
            chkOldProtocol.Visible = True
        ElseIf optLearnJoy.Checked OrElse optObterexTS.Checked Then
            CartellaSeriale.Enabled = True
            CmbBaud.Visible = False
            lblBaudrate.Visible = False
            chkOldProtocol.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Picks an .ld3 symbols file for training mode. Cancelling keeps the current path.
    ''' </summary>
    Private Sub cmdSymbols_Click(sender As Object, e As EventArgs) Handles cmdSymbols.Click
        Dim Dialog As System.Windows.Forms.OpenFileDialog

        Dialog = New System.Windows.Forms.OpenFileDialog
        Dialog.Filter = LM.T("Obterex Symbols (*.ld3)|*.ld3")
        Dialog.ShowReadOnly = False
        If Dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtFileSymbols.Text = Dialog.FileName
        End If

    End Sub

    Private Sub chkAllenamento_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllenamento.CheckedChanged
        ' Training mode forces no Obterex file and no web server.
        If chkAllenamento.Checked Then
            OptNessuno.Checked = True
            OptFile.Enabled = False
            optWebServer.Enabled = False
        Else
            OptFile.Enabled = True
            optWebServer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs together with OptFile_CheckedChanged, which enables Obterex time for the web server.
    ''' Here that option is also selected.
    ''' </summary>
    Private Sub optWebServer_CheckedChanged(sender As Object, e As EventArgs) Handles optWebServer.CheckedChanged
        If optWebServer.Checked Then
            OptOraObterex.Checked = True
        End If
    End Sub
End Class
