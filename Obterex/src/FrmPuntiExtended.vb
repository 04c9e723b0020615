' Edits the control sequence of each course in the current race, plus the time limit, penalty and
' Score-only fields (mandatory flag, points, meeting point). CaricaDati copies a course's arrays
' into PuntiList, which the grid shows through a BoundList, and Salva writes the edited rows back
' into the same course. Last holds the course currently loaded, so a combo change saves it before
' the next one is loaded. LoadGrid must run before any CaricaDati, and closing the form saves the
' selected course and then notifies the main form.
Imports DevAge.ComponentModel
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Helpers

Friend Class FrmPuntiExtended

    Private Const MAX_CODE As Integer = 511
    ''' <summary>
    ''' The grid's BoundList is built over this instance, so the list is cleared and refilled, never
    ''' replaced, and RefreshGrid is called after each change.
    ''' </summary>
    Private PuntiList As New List(Of Punto)
    Private PuntiBindingList As BoundList(Of Punto)

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private BlnModifica As Boolean
    ''' <summary>
    ''' Starts as Nothing, so the first SelectedIndexChanged (fired when Load sets index 0) saves
    ''' nothing and just records the course.
    ''' </summary>
    Private Last As DatiPercorso
    Private BlnControllo As Boolean

    ''' <summary>
    ''' Filled in Load and used by ControlloTempo to build and find time separators.
    ''' </summary>
    Private strSeparatore As String

    Private Sub ChkTempoLimite_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ChkTempoLimite.CheckStateChanged
        BlnModifica = True
        ' The time-limit panel shows only for Score races with the box checked.
        If Me.ChkTempoLimite.CheckState = CheckState.Checked AndAlso Gara.TipoGara = TypeGara.Score Then
            Me.CartellaLimite.Visible = True
        Else
            Me.CartellaLimite.Visible = False
        End If
    End Sub

    Private Sub CmbPercorsi_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmbPercorsi.SelectedIndexChanged
        ' The grid still holds the previous course's rows here, so they must be saved before
        ' CaricaDati overwrites PuntiList.
        SalvaModifiche(Last)
        Last = DirectCast(Me.CmbPercorsi.SelectedItem, DatiPercorso)
        CaricaDati(DirectCast(Me.CmbPercorsi.SelectedItem, DatiPercorso))
    End Sub

    Private Sub CmdCambioCodice_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdCambioCodice.Click
        ShowFormLanterne(True)
    End Sub

    Private Sub CmdMancanti_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdMancanti.Click
        ShowFormLanterne(False)
    End Sub

    Private Sub ShowFormLanterne(cambiocodice As Boolean)
        ' Pending edits are saved before the dialog opens, and the course is reloaded afterwards
        ' so the grid shows the data as it stands once the dialog closes.
        If Not Me.CmbPercorsi.SelectedItem Is Nothing Then SalvaModifiche(DirectCast(Me.CmbPercorsi.SelectedItem, DatiPercorso))
        Dim FG_Form As New FrmLanterne(cambiocodice)
        FG_Form.ShowDialog()

        If Not Me.CmbPercorsi.SelectedItem Is Nothing Then CaricaDati(DirectCast(Me.CmbPercorsi.SelectedItem, DatiPercorso))
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CmdOk.Click
        Me.Close()
    End Sub

    Private Sub Salva(percorso As DatiPercorso)
        If percorso Is Nothing Then Exit Sub
        ' Meeting points are rebuilt from the row flags; for non-Score races the set stays empty.
        percorso.MeetingPoints.Clear()
        ' Writes by index only, so slots past the row count keep old values; NumeroPunti marks how
        ' many are valid (e.g. 3 rows after 5 leaves slots 3 and 4 stale but NumeroPunti = 3).
        For i = 0 To PuntiList.Count - 1
            Dim r = PuntiList(i)
            percorso.SequenzaPunti(i) = r.Codice
            If Gara.TipoGara = TypeGara.Score Then
                percorso.PuntiScore(i) = r.Punteggio
                percorso.LanterneObbligatorie(i) = r.Obbligatorio
                If r.MeetingPoint Then percorso.MeetingPoints.Add(r.Codice)
            End If
        Next
        percorso.NumeroPunti = PuntiList.Count()
        percorso.TempoLimite = Obterex.Engine.Utils.Instance.StringToTs(txtTempoLimite.Text)
        ' Converts the penalty text, passing 0 as the fallback value.
        percorso.Penalita = Evnovo.Utils.Instance.ConvertTo(Me.TxtPenalita.Text, 0)
        percorso.UtilizzoTempoLimite = Me.ChkTempoLimite.Checked
        BlnModifica = False
    End Sub

    Private Sub SalvaModifiche(percorso As DatiPercorso)
        If percorso Is Nothing Then Exit Sub
        Salva(percorso)
    End Sub


    Private Sub FrmPuntiExtended_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        ' Aggiornamento lingua
        LM.Translate(Me, ToolTip1)

        ' Columns and the binding must exist before the first CaricaDati fills PuntiList.
        LoadGrid()

        If Gara.TipoGara <> TypeGara.Score Then
            ChkTempoLimite.Visible = False
            CartellaLimite.Visible = False
        End If

        For Each p In Gara.Percorsi.Values
            CmbPercorsi.Items.Add(p)
        Next

        ' With no courses SelectedItem stays Nothing, and CaricaDati(Nothing) only clears the
        ' list. Otherwise setting index 0 already loads the course through the combo handler, and
        ' the next line loads it again.
        If Gara.Percorsi.Count > 0 Then
            Me.CmbPercorsi.SelectedIndex = 0
        End If
        CaricaDati(DirectCast(Me.CmbPercorsi.SelectedItem, DatiPercorso))
        strSeparatore = SeparatoreTempo()

        ' Once the race state is Partenza or later, the start/finish settings can no longer be
        ' opened.
        If Gara.StatoGara >= TypeStatoGara.Partenza Then cmdStartFinish.Enabled = False
    End Sub

    Private Sub CaricaDati(percorso As DatiPercorso)
        PuntiList.Clear()
        If percorso Is Nothing Then Exit Sub
        ' Rows get a 1-based Progressivo matching their position in the sequence.
        For i = 0 To percorso.NumeroPunti - 1
            Dim p As New Punto
            p.Progressivo = i + 1
            p.Codice = percorso.SequenzaPunti(i)
            If Gara.TipoGara = TypeGara.Score Then
                p.Punteggio = percorso.PuntiScore(i)
                p.Obbligatorio = percorso.LanterneObbligatorie(i)

                If percorso.MeetingPoints.Contains(p.Codice) Then p.MeetingPoint = True
            End If
            PuntiList.Add(p)
        Next
        ' Panel visibility is only touched for Score races, but the check box is set below for
        ' every race type, so it mirrors the course even when hidden.
        If Gara.TipoGara = TypeGara.Score Then
            Me.ChkTempoLimite.Checked = percorso.UtilizzoTempoLimite
            Me.CartellaLimite.Visible = percorso.UtilizzoTempoLimite
        End If
        txtTempoLimite.Text = Obterex.Engine.Utils.Instance.TsToString(percorso.TempoLimite)
        Me.TxtPenalita.Text = percorso.Penalita.ToString()
        Me.ChkTempoLimite.Checked = percorso.UtilizzoTempoLimite

        RefreshGrid()

        ' Setting the text boxes above fires their TextChanged handlers, which set BlnModifica, so
        ' it is reset last.
        BlnModifica = False
    End Sub

    Private Sub TxtPenalita_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles TxtPenalita.TextChanged
        ' Non-numeric text is wiped, and the wipe fires this handler again with an empty string.
        On Error GoTo ERRORE
        BlnModifica = True

        If Not TestNumero(Me.TxtPenalita.Text) Then
            Me.TxtPenalita.Text = ""
            Me.TxtPenalita.Focus()
        End If
        Exit Sub

ERRORE:
        Me.TxtPenalita.Text = ""
    End Sub

    ''' <summary>
    ''' Digit-only input gets separators inserted before parsing: "13000" (5 chars) becomes "1",
    ''' "30", "00" joined by strSeparatore, and "013000" becomes "01", "30", "00". Any other length
    ''' is parsed as typed. A TimeValue failure, or a CByte overflow on text over 255 chars, clears
    ''' the box and returns False.
    ''' </summary>
    Function ControlloTempo() As Boolean
        On Error GoTo ERRORE
        Dim Pos As Byte

        Pos = CByte(InStr(1, txtTempoLimite.Text, strSeparatore, CompareMethod.Text))
        If Pos = 0 Then
            Select Case CByte(Len(txtTempoLimite.Text))
                Case 5
                    txtTempoLimite.Text = Strings.Left(txtTempoLimite.Text, 1) & strSeparatore & Mid(txtTempoLimite.Text, 2, 2) & strSeparatore & Strings.Right(txtTempoLimite.Text, 2)
                Case 6
                    txtTempoLimite.Text = Strings.Left(txtTempoLimite.Text, 2) & strSeparatore & Mid(txtTempoLimite.Text, 3, 2) & strSeparatore & Strings.Right(txtTempoLimite.Text, 2)
            End Select
        End If
        Dim r As Date
        r = TimeValue(txtTempoLimite.Text)
        ControlloTempo = True
        Exit Function

ERRORE:
        txtTempoLimite.Text = ""
        ControlloTempo = False
    End Function

    Private Sub TxtTempoLimite_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles txtTempoLimite.TextChanged
        BlnModifica = True
    End Sub

    Private Sub ChkTempoLimite_CheckedChanged(sender As Object, e As EventArgs) Handles ChkTempoLimite.CheckedChanged

    End Sub

    ''' <summary>
    ''' Saves the course currently shown, then notifies the main form of the change and the point
    ''' check.
    ''' </summary>
    Private Sub FrmPuntiExtended_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SalvaModifiche(DirectCast(Me.CmbPercorsi.SelectedItem, DatiPercorso))
        frmMain.Instance.ModificaFile()
        frmMain.Instance.ControlloPuntiGara()
    End Sub

#Region "Strutture Dati"

    Private Sub LoadGrid()
        PuntiList.Clear()
        ' The grid may edit cells but not add or delete rows; that is done only through cmdNuova
        ' and cmdCancella.
        PuntiBindingList = New BoundList(Of Punto)(PuntiList)
        PuntiBindingList.AllowDelete = False
        PuntiBindingList.AllowEdit = True
        PuntiBindingList.AllowNew = False

        LoadGrid(Me.GridPunti)

        Me.GridPunti.DataSource = PuntiBindingList
    End Sub

    Private Sub LoadGrid(grid As SourceGrid.DataGrid)
        ' Progressivo is read-only and Codice is limited to 1..MAX_CODE. Score races add the
        ' mandatory and points columns, and team Score races also add the meeting point column.
        grid.FixedColumns = 1
        Dim TextBox As New SourceGrid.Cells.Editors.TextBoxNumeric(GetType(Integer))
        TextBox.EnableEdit = False
        grid.Columns.Add("Progressivo", LM.T("Progressivo"), TextBox).Width = 80

        Dim c As New SourceGrid.Cells.Editors.TextBoxNumeric(GetType(Integer))
        c.MinimumValue = 1
        c.MaximumValue = MAX_CODE
        grid.Columns.Add("Codice", LM.T("Codice"), c).Width = 80
        If Gara.TipoGara = TypeGara.Score Then
            grid.Columns.Add("Obbligatorio", LM.T("Obbligatorio"), GetType(Boolean)).Width = 80
            grid.Columns.Add("Punteggio", LM.T("Punteggio"), GetType(Integer)).Width = 80
            If Gara.ScoreTeam Then grid.Columns.Add("MeetingPoint", LM.T("MeetingPoint"), GetType(Boolean)).Width = 80
        End If
    End Sub

    Private Sub cmdNuova_Click(sender As Object, e As EventArgs) Handles cmdNuova.Click
        ' The sequence is capped at 100 points.
        If PuntiList.Count >= 100 Then
            MessageBox.Show(LM.T("Raggiunto il numero massimo di punti inseribile ({0})", 100), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim r As New Punto
            ' The new code is one above the highest existing code, with a floor of 30: an empty
            ' list gives 31, and codes 31 and 45 give 46. If the highest code is already MAX_CODE,
            ' the code is left at the Punto default.
            Dim MaxCodice = 30
            For Each p In PuntiList
                MaxCodice = Math.Max(p.Codice, MaxCodice)
            Next
            If MaxCodice < MAX_CODE Then r.Codice = MaxCodice + 1
            r.Progressivo = PuntiList.Count + 1
            PuntiList.Add(r)
            RefreshGrid()
        End If
    End Sub

    ''' <summary>
    ''' Aggiorno visualizzazione
    ''' </summary>
    Private Sub RefreshGrid()
        ' Shrinking and restoring the width forces the grid to redraw rows after PuntiList changed
        ' underneath it.
        Dim w = GridPunti.Width
        GridPunti.Width = w - 1
        GridPunti.Refresh()
        GridPunti.Width = w
        GridPunti.Refresh()
    End Sub

    Private Sub cmdCancella_Click(sender As Object, e As EventArgs) Handles cmdCancella.Click
        ' The selected rows are removed, and the rest are renumbered 1..n so Progressivo stays
        ' contiguous.
        Dim rows = GridPunti.SelectedDataRows
        For i = 0 To rows.Length - 1
            Dim p As Punto = DirectCast(rows(i), Punto)
            PuntiList.Remove(p)
        Next

        Dim index = 1
        For Each p In PuntiList
            p.Progressivo = index
            index += 1
        Next
        RefreshGrid()
    End Sub

    Private Sub cmdLimiti_Click(sender As Object, e As EventArgs) Handles cmdLimiti.Click
        ' A fixed capacity table per card type, not derived from the current course.
        Dim s = LM.T("CAPACITA' PUNZUNATURE CALLERO:") & vbNewLine & vbNewLine
        s += "Si-Card 5: " & vbTab & "36" & vbNewLine
        s += "Si-Card 6: " & vbTab & "64" & vbNewLine
        s += "Si-Card 6*: " & vbTab & "192" & vbNewLine
        s += "Si-Card 8: " & vbTab & "30" & vbNewLine
        s += "Si-Card 9: " & vbTab & "50" & vbNewLine
        s += "Si-Card 10: " & vbTab & "128" & vbNewLine
        s += "Si-Card 11: " & vbTab & "128" & vbNewLine
        s += "Si-Card Siac1: " & vbTab & "128"
        MessageBox.Show(s, LM.T("Limiti"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

#End Region

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
        ' Opens the help file at a fixed topic id.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1040")
    End Sub

    Private Sub cmdStartFinish_Click(sender As Object, e As EventArgs) Handles cmdStartFinish.Click
        ' Opened modally; this form does not reload anything afterwards.
        Dim _form As New FrmStartFinish
        _form.ShowDialog()
    End Sub
End Class
