' Exports the current race's punching status to up to two text files: a single file and a relay
' file. The race comes from the engine instance. Export runs on demand, or automatically while
' Start is active by subscribing to the race's save and card events. The file settings are loaded
' from the race when the form opens and written back on closing, which also unsubscribes the
' handlers. Each outcome is appended to a coloured, timestamped log.
Imports Obterex.Engine

Public Class frmExportBranevan
    Private File As String
    ''' <summary>
    ''' Set when a card event fires; GaraSalvata compares against it to skip a save-triggered export
    ''' that closely follows a card export.
    ''' </summary>
    Private Last As Date

#Region "Interface"
    ''' <summary>
    ''' Read from the engine instance on every access rather than stored in the form.
    ''' </summary>
    Private ReadOnly Property Gara As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
#End Region

#Region "Form"
    Private Sub frmExportBranevan_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        'Settings
        chkSingle.Checked = Gara.MPExpSingle
        txtSingle.Text = Gara.MPExpFileSingle
        chkRelay.Checked = Gara.MPExpRelay
        txtRelay.Text = Gara.MPExpFileRelay
    End Sub
#End Region

#Region "Settings"
    Private Sub cmdSingle_Click(sender As Object, e As EventArgs) Handles cmdSingle.Click
        Dim save = New SaveFileDialog
        ' Choosing an existing file brings no overwrite warning; the dialog only returns a path
        ' and writes nothing itself.
        save.OverwritePrompt = False
        save.Filter = "File text (*.txt)|*.txt"
        save.FileName = "punching.txt"
        If save.ShowDialog() = DialogResult.OK Then
            txtSingle.Text = save.FileName
        End If
    End Sub

    Private Sub cmdRelay_Click(sender As Object, e As EventArgs) Handles cmdRelay.Click
        Dim save = New SaveFileDialog
        save.OverwritePrompt = False
        save.Filter = "File text (*.txt)|*.txt"
        save.FileName = "punchingSTA.txt"
        If save.ShowDialog() = DialogResult.OK Then
            txtRelay.Text = save.FileName
        End If
    End Sub
#End Region

#Region "Export"
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        AddLog("Start", System.Drawing.Color.Blue)
        ModificaHandler(True)

    End Sub
    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        AddLog("Stop", System.Drawing.Color.Blue)
        ModificaHandler(False)
    End Sub

    Private Sub cmdExport_Click(sender As Object, e As EventArgs) Handles cmdExport.Click
        Export()
    End Sub
    Private Sub Export()
        ' With neither mode checked nothing is exported.
        If Not chkSingle.Checked AndAlso Not chkRelay.Checked Then
            AddLog("Select a export mode", System.Drawing.Color.Red)
            Exit Sub
        End If

        If chkSingle.Checked Then
            If String.IsNullOrEmpty(txtSingle.Text) Then
                AddLog("Select single file", System.Drawing.Color.Red)
            Else
                ' Up to three attempts. An exception logs, waits 100 ms and retries. A successful
                ' export or a missing directory reaches Exit For and stops the loop without
                ' retrying.
                For i = 0 To 2
                    Try
                        Dim dir As String = System.IO.Path.GetDirectoryName(txtSingle.Text)
                        If System.IO.Directory.Exists(dir) Then
                            Impex.TVGExport.Instance.ExportPunchingStatus(txtSingle.Text, Gara)
                            AddLog("Export single file", System.Drawing.Color.DarkGreen)
                        Else
                            AddLog("Missing single directory", System.Drawing.Color.Red)
                        End If
                    Catch ex As Exception
                        AddLog(ex.ToString, System.Drawing.Color.Red)
                        Threading.Thread.Sleep(100)
                        Continue For
                    End Try
                    Exit For
                Next
            End If
        End If

        If chkRelay.Checked Then
            If String.IsNullOrEmpty(txtRelay.Text) Then
                AddLog("Select relay file", System.Drawing.Color.Red)
                ' Exiting here skips nothing else, since the relay export is the last step.
                Exit Sub
            End If
            ' Same three-attempt retry as the single export.
            For i = 0 To 2
                Try
                    Dim dir As String = System.IO.Path.GetDirectoryName(txtRelay.Text)
                    If System.IO.Directory.Exists(dir) Then
                        Impex.TVGExport.Instance.ExportPunchingStatusRelay(txtRelay.Text, Gara)
                        AddLog("Export relay file", System.Drawing.Color.DarkGreen)
                    Else
                        AddLog("Missing relay directory", System.Drawing.Color.Red)
                    End If
                Catch ex As Exception
                    AddLog(ex.ToString, System.Drawing.Color.Red)
                    Threading.Thread.Sleep(100)
                    Continue For
                End Try
                Exit For
            Next
        End If
    End Sub

    Private Sub AddLog(msg As String, msgColor As Color)
        ' Placing the caret at the end and setting the colour before assigning SelectedText
        ' appends the line in that colour, e.g. "14.05.09: Start".
        txtLog.SelectionStart = Len(txtLog.Text)
        txtLog.SelectionColor = msgColor
        msg = String.Format("{0}: {1}{2}", DateTime.Now.ToString("HH.mm.ss"), msg, vbNewLine)
        txtLog.SelectedText = msg
        txtLog.ScrollToCaret()
    End Sub

    Private Sub ModificaHandler(ByVal add As Boolean)
        ' Toggling the buttons keeps Start from being pressed twice in a row, which would attach
        ' each handler twice and export twice per event.
        cmdStart.Enabled = Not [add]
        cmdStop.Enabled = [add]
        If [add] Then
            AddHandler Gara.GaraSalvataPrima, AddressOf GaraSalvata
            AddHandler Gara.CardScaricata, AddressOf CardScaricata
        Else
            RemoveHandler Gara.GaraSalvataPrima, AddressOf GaraSalvata
            RemoveHandler Gara.CardScaricata, AddressOf CardScaricata
        End If
    End Sub
    Private Sub GaraSalvata()
        Dim actual = DateTime.Now
        ' Example: a card event at 10:00:00.000 sets Last and exports; a save at 10:00:00.150
        ' gives 150 ms and is skipped; one at 10:00:00.300 exports. Before any card event Last is
        ' Date.MinValue, so saves always export.
        Dim dif = (actual - Last).TotalMilliseconds
        If dif > 200 Then
            Export()
        End If
    End Sub
    Private Sub CardScaricata()
        Last = DateTime.Now
        Export()
    End Sub

    Private Sub frmExportBranevan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches the race handlers so the closed form stops reacting to race events.
        ModificaHandler(False)

        'Settings
        Gara.MPExpSingle = chkSingle.Checked
        Gara.MPExpFileSingle = txtSingle.Text
        Gara.MPExpRelay = chkRelay.Checked
        Gara.MPExpFileRelay = txtRelay.Text
    End Sub
#End Region

End Class
