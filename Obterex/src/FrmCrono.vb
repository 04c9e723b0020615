' Imports a timing file into the current race (MyEngine.Instance.Gara), either on a timer or once,
' and shows the messages each import returns. Start arms TimerCrono with an interval chosen in
' CmbTempo. Each tick, or a cmdFlash click, passes Gara.PercorsoCrono to
' ImportCrono.Instance.ImportaFile, appends the results to ErroriList and redraws the counts and
' the grid. When the form is built with a file name, it instead imports that file once at load and
' hides the timer controls. Timer state and interval index are stored back into Gara on closing
' and used to resume on the next load.
Imports System.IO

Friend Class FrmCrono
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the messages from every import until cmdCancellaTutto or cmdRicaricaTutto clears
    ''' it; the grid shows a filtered view of this list.
    ''' </summary>
    Private ErroriList As New Generic.List(Of ErroreImport)
    ''' <summary>
    ''' When set, the form runs in single-import mode for this file instead of timed mode.
    ''' </summary>
    Private FileCrono As String = Nothing
    Public BlnErroreInesistente As Boolean
    Public BlnErroreNegativo As Boolean
    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    ''' <summary>
    ''' Set while an import runs, so that a tick arriving meanwhile returns at once, including one
    ''' delivered while the message box at the end of the tick is open, or one started by a cmdFlash
    ''' click.
    ''' </summary>
    Public CaricamentoinCorso As Boolean = False
    Public Sub New(Optional ByVal file As String = Nothing)
        InitializeComponent()
        Me.FileCrono = file
    End Sub
    ''' <summary>
    ''' Opens the form on an existing message list; Load fills the grid from it because the list is
    ''' not empty.
    ''' </summary>
    Public Sub New(ByVal errori As Generic.List(Of ErroreImport))
        MyBase.New()
        Me.InitializeComponent()
        Me.ErroriList.AddRange(errori)
    End Sub
    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub
    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStart.Click



        ' Start checks the same path the tick imports, Gara.PercorsoCrono.
        If Not IO.File.Exists(Gara.PercorsoCrono) Then
            MessageBox.Show(LM.T("Selezionare un file."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Empty combo text means no interval has been chosen, so the timer is not started.
        If Me.CmbTempo.Text <> "" Then
            Me.TimerCrono.Interval = Me.GetTime
            Me.TimerCrono.Enabled = True
            Me.CmdStart.Visible = False
            Me.CmdStop.Visible = True
            Try
                ' A failure to load the icon resource is ignored, so the status label is still
                ' updated.
                Me.Icon = Evnovo.Image.ImgLib.GetResIcon(Me.GetType().Assembly, "Obterex.IconaVerde.ico")
            Catch ex As Exception

            End Try
            Me.LblStato.Text = LM.T("Stato: Start")
        Else
            MsgBox(LM.T("Selezionare il tempo"), MsgBoxStyle.Exclamation, "Obterex")
        End If

    End Sub
    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStop.Click
        Me.TimerCrono.Enabled = False
        Me.CmdStart.Visible = True
        Me.CmdStop.Visible = False
        Me.LblStato.Text = LM.T("Stato: Stop")
        Try
            Me.Icon = Evnovo.Image.ImgLib.GetResIcon(Me.GetType().Assembly, "Obterex.IconaRossa.ico")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub FrmCrono_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me, Me.ToolTip1)

        ' The items must exist before SelectedIndex is set below, and their order matches the
        ' cases in GetTime: index 3, " 5 min", gives 300000 ms.
        With Me.CmbTempo
            .Items.Add("30 sec")
            .Items.Add(" 1 min")
            .Items.Add(" 2 min")
            .Items.Add(" 5 min")
            .Items.Add("10 min")
            .Items.Add("20 min")
        End With

        Me.LblStato.Text = LM.T("Stato: Stop")

        ' Restores the index saved in FormClosing; setting it raises SelectedIndexChanged, which
        ' updates the timer interval.
        Me.CmbTempo.SelectedIndex = Gara.CronoTimerRefresh
        Me.TxtPercorso.Text = Gara.PercorsoCrono

        ' Single-import mode hides the timer, reload and flash controls and locks path selection,
        ' then imports FileCrono once.
        If Not String.IsNullOrEmpty(FileCrono) Then
            Me.LblStato.Visible = False
            Me.LblTempo.Visible = False
            Me.CmbTempo.Visible = False
            Me.Text = LM.T("Importa File Crono")
            Me.CmdStart.Visible = False
            Me.cmdRicaricaTutto.Visible = False
            Me.cmdFlash.Visible = False
            Me.TxtPercorso.Text = FileCrono
            Me.CmdImposta.Enabled = False
            Me.LoadGrid(FileCrono)
        Else
            ' Resumes the timer if it was running when the form last closed; cmdStart_Click still
            ' requires an existing file and a chosen interval.
            If Gara.CronoTimerOn = True Then
                Me.cmdStart_Click(Nothing, Nothing)
            End If
        End If

        If Me.ErroriList.Count > 0 Then Me.UpdateGriglia()

    End Sub

    Private Sub UpdateGriglia()
        Me.Griglia.Rows.Clear()
        ' Column 0 holds the message's position in ErroriList, so each row still points to its
        ' message when the filters hide others. Messages of any other Tipo are always shown.
        For i As Integer = 0 To Me.ErroriList.Count - 1
            Dim er As ErroreImport = Me.ErroriList(i)
            Select Case er.Tipo
                Case TipoErrore.Errore
                    If chkShowError.Checked = False Then Continue For
                Case TipoErrore.Info
                    If Me.chkShowInfo.Checked = False Then Continue For
                Case TipoErrore.Warning
                    If Me.chkShowWarning.Checked = False Then Continue For
            End Select
            Dim index As Integer = Me.Griglia.Rows.Add
            Me.Griglia.Item(0, index).Value = i
            Me.Griglia.Item(1, index).Value = er.Image
            ' "T" is the long time pattern of the current culture.
            Me.Griglia.Item(2, index).Value = er.Data.ToString("T")
            Me.Griglia.Item(3, index).Value = er.Messaggio
        Next

    End Sub

    Private Sub LoadGrid(ByVal file As String)
        Dim BlnApp As Boolean

        Dim errori As Generic.List(Of ErroreImport) = ImportCrono.Instance.ImportaFile(file, BlnApp, False)
        Me.ErroriList.AddRange(errori)
        Me.UpdateErrori()
        frmMain.Instance.ModificaFile()

    End Sub

    ''' <summary>
    ''' Reads Gara.PercorsoCrono on each tick, so a path changed through CmdImposta takes effect at
    ''' the next tick.
    ''' </summary>
    Private Sub TimerCrono_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCrono.Tick

        If (CaricamentoinCorso = True) Then
            Exit Sub
        End If

        CaricamentoinCorso = True

        Me.LblStato.Text = LM.T("Stato: Caricamento in corso...")
        ' Refresh paints the label immediately, because the import below runs on the UI thread and
        ' blocks painting until it returns.
        Me.LblStato.Refresh()
        Dim fileCr As String = Gara.PercorsoCrono

        Dim BlnApp As Boolean
        Dim errori As Generic.List(Of ErroreImport) = ImportCrono.Instance.ImportaFile(fileCr, BlnApp, False)

        Me.ErroriList.AddRange(errori)
        Me.UpdateErrori()
        Me.LblStato.Text = LM.T("Stato: Ultimo caricamento {0}", Date.Now.ToString("G"))
        BlnErroreInesistente = False
        BlnErroreNegativo = False

        frmMain.Instance.ModificaFile()

        ' A False BlnApp after the import stops the timer and informs the user; the guard stays
        ' set while the box is open, so ticks queued meanwhile are ignored.
        If BlnApp = False Then
            MsgBox(LM.T("Il cronometro è stato fermato. Ultimo caricamento effettuato: {0}", Date.Now.ToString("G")), MsgBoxStyle.Information, LM.T("Stop Automatico"))
            Me.cmdStop_Click(CmdStop, New System.EventArgs())
        End If

        CaricamentoinCorso = False

    End Sub

    Private Sub CmbTempo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTempo.SelectedIndexChanged

        Try
            ' Any failure while setting the interval is swallowed, so a selection change never
            ' throws out of the event.
            Me.TimerCrono.Interval = GetTime()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdCancellaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancellaTutto.Click
        Me.ErroriList.Clear()
        Me.UpdateErrori()

    End Sub

    ''' <summary>
    ''' One handler serves all three filter boxes; it only redraws the grid and leaves the counts
    ''' unchanged.
    ''' </summary>
    Private Sub FiltriCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowInfo.CheckedChanged, chkShowError.CheckedChanged, chkShowWarning.CheckedChanged
        Me.UpdateGriglia()
    End Sub


    ''' <summary>
    ''' Counts cover the whole list regardless of the filters, so the labels show totals, for
    ''' example "5 Info" even while info messages are hidden. It then redraws the grid.
    ''' </summary>
    Private Sub UpdateErrori()

        Dim err As Integer = 0
        Dim warn As Integer = 0
        Dim inf As Integer = 0
        For Each er As ErroreImport In Me.ErroriList
            Select Case er.Tipo
                Case TipoErrore.Errore
                    err += 1
                Case TipoErrore.Info
                    inf += 1
                Case TipoErrore.Warning
                    warn += 1
            End Select
        Next

        Me.chkShowError.Text = LM.T("{0} Errori", err)
        Me.chkShowInfo.Text = LM.T("{0} Info", inf)
        Me.chkShowWarning.Text = LM.T("{0} Controllo", warn)
        Me.UpdateGriglia()
    End Sub

    ''' <summary>
    ''' Clears the messages first, so the grid shows only this import's result; it passes True as
    ''' the third argument where the timer and flash paths pass False.
    ''' </summary>
    Private Sub cmdRicaricaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRicaricaTutto.Click
        Me.ErroriList.Clear()

        Dim fileCr As String = Gara.PercorsoCrono

        Dim BlnApp As Boolean = True
        Dim errori As Generic.List(Of ErroreImport) = ImportCrono.Instance.ImportaFile(fileCr, BlnApp, True)

        Me.ErroriList.AddRange(errori)
        Me.UpdateErrori()
    End Sub

    Private Sub CmdImposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdImposta.Click
        Dim d As New OpenFileDialog
        d.FileName = ""
        d.Filter = LM.T("Obterex Crono (*.oc2)|*.oc2")
        d.ShowReadOnly = False

        If d.ShowDialog <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        Me.TxtPercorso.Text = d.FileName
        ' Stored in Gara so that ticks, Start and the next session all use the new path; the main
        ' form is notified as after each import.
        Gara.PercorsoCrono = d.FileName
        frmMain.Instance.ModificaFile()

    End Sub

    Private Sub FrmCrono_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saving the state before disabling the timer is what lets Load resume it; disabling stops
        ' ticks from firing on the closed form.
        Gara.CronoTimerOn = Me.TimerCrono.Enabled
        Gara.CronoTimerRefresh = Me.CmbTempo.SelectedIndex
        Me.TimerCrono.Enabled = False
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1020")
    End Sub

    Private Function GetTime() As Integer
        Dim ret As Integer
        Select Case Me.CmbTempo.SelectedIndex
            ' -1 (nothing selected) gets the same 30 s as the first item; any index past 5 falls
            ' back to one minute.
            Case -1, 0
                ret = 30000
            Case 1
                ret = 60000
            Case 2
                ret = 60000 * 2
            Case 3
                ret = 60000 * 5
            Case 4
                ret = 60000 * 10
            Case 5
                ret = 60000 * 20
            Case Else
                ret = 60000
        End Select

        Return ret
    End Function

    ''' <summary>
    ''' Runs one import immediately, with the same guard and stop logic as a timer tick, whether or
    ''' not the timer is on.
    ''' </summary>
    Private Sub cmdFlash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFlash.Click
        Me.TimerCrono_Tick(Nothing, Nothing)
    End Sub
End Class
