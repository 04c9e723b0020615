' Handles the modal editor for a route's point sequence. A route combo picks a DatiPercorso.
' CaricaDati copies its points, scores, mandatory flags, time limit and penalty into 30 rows of
' control arrays, and Salva writes them back. BlnModifica is the shared dirty flag: the edit
' handlers set it, CaricaDati and Salva clear it, and SalvaModifiche asks whether to save before
' the shown route is replaced or the form closes. Last remembers which route the controls
' currently show. Score columns, mandatory flags and the time-limit panel apply only when the race
' type is Score.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Partial Friend Class FrmPunti
	Inherits System.Windows.Forms.Form

    'summary Object FrmPuntiScore - Smista vari tipi di sequenza Punti
    'remarks Object modale

    Private ReadOnly Property Gara() As DatiGara
        Get
            ' Read on each access, so the form works on the race the engine singleton holds at
            ' that moment.
            Return MyEngine.Instance.Gara
        End Get
    End Property
	
    Private Sub ChkObbligatorio_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkObbligatorio.CheckStateChanged
        BlnModifica = True
    End Sub

    Private Sub ChkTempoLimite_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTempoLimite.CheckStateChanged
        BlnModifica = True
        ' The limit panel is shown only when the box is checked in a Score race; any other race
        ' type keeps it hidden.
        If ChkTempoLimite.CheckState = System.Windows.Forms.CheckState.Checked AndAlso Gara.TipoGara = Enums.TypeGara.Score Then
            CartellaLimite.Visible = True
        Else
            CartellaLimite.Visible = False
        End If
    End Sub

    Private Sub CmbNumeroPunti_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbNumeroPunti.SelectedIndexChanged
		Dim I As Short
		BlnModifica = True
		' A negative index (no selection, as when a route has zero points) leaves every row as it
		' is.
		If CmbNumeroPunti.SelectedIndex >= 0 Then
			' Rows 0 to SelectedIndex are the active points; for example, index 4 enables rows 0-4
			' (five points). Score and mandatory cells stay disabled in a Normale race.
			For I = 0 To CmbNumeroPunti.SelectedIndex
				TxtPunto(I).Enabled = True
				LblPunto(I).Enabled = True
                If Gara.TipoGara = Enums.TypeGara.Normale Then
					TxtPunteggio(I).Enabled = False
					ChkObbligatorio(I).Enabled = False
				Else
					TxtPunteggio(I).Enabled = True
					ChkObbligatorio(I).Enabled = True
				End If
			Next I
			' Rows past the chosen count are disabled, but their values stay until Salva or
			' CaricaDati clears them.
			For I = CmbNumeroPunti.SelectedIndex + 1 To 29
				TxtPunto(I).Enabled = False
				LblPunto(I).Enabled = False
				TxtPunteggio(I).Enabled = False
				ChkObbligatorio(I).Enabled = False
			Next I
		End If		

    End Sub

    Private Sub CmbPercorsi_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbPercorsi.SelectedIndexChanged
        'selezione percorso gia' attiva
        SalvaModifiche(Last)
        ' Last still holds the previous route at this point, so SalvaModifiche above stores the
        ' on-screen values into the route they came from before the new route is loaded.
        Last = CmbPercorsi.SelectedItem
        CaricaDati(CmbPercorsi.SelectedItem)
    End Sub

    Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        ' Clearing the flag stops FormClosing from asking to save; changes already written by
        ' Salva stay in the routes.
        BlnModifica = False
        Me.Close()
    End Sub

    Private Sub CmdCambioCodice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCambioCodice.Click
        ShowFormLanterne(True)
    End Sub

    Private Sub CmdMancanti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdMancanti.Click
        ShowFormLanterne(False)
    End Sub

    ''' <summary>
    ''' Saves the shown route (after asking) before opening FrmLanterne modally, then reloads it so
    ''' the rows reflect the route objects after the dialog closes. The flag is True from
    ''' CmdCambioCodice and False from CmdMancanti.
    ''' </summary>
    Private Sub ShowFormLanterne(ByVal cambiocodice As Boolean)
        Dim f As FrmLanterne

        If CmbPercorsi.SelectedItem IsNot Nothing Then
            SalvaModifiche(CmbPercorsi.SelectedItem)
        End If
        f = New FrmLanterne(cambiocodice)
        f.ShowDialog()
        If CmbPercorsi.SelectedItem IsNot Nothing Then
            CaricaDati(CmbPercorsi.SelectedItem)
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        ' Closing runs FormClosing, which still asks to save pending edits.
        Me.Close()
    End Sub

    Private Sub CmdSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSalva.Click
        Salva(CmbPercorsi.SelectedItem)
    End Sub

    Private Sub Salva(ByVal percorso As DatiPercorso)
        Dim I As Integer
        '/seleziona che tipo di gara
        If percorso Is Nothing Then Exit Sub

        ' Copies only the selected number of rows. Scores and mandatory flags are stored only for
        ' Score races; otherwise the route keeps its previous values for those rows.
        For I = 0 To CmbNumeroPunti.SelectedIndex
            percorso.SequenzaPunti(I) = Evnovo.Utils.Instance.ConvertTo(TxtPunto(I).Text, 0)
            If Gara.TipoGara = Enums.TypeGara.Score Then
                percorso.PuntiScore(I) = Evnovo.Utils.Instance.ConvertTo(TxtPunteggio(I).Text)
                percorso.LanterneObbligatorie(I) = ChkObbligatorio(I).Checked
            End If
        Next I
        ' SelectedIndex is zero-based: index 4 gives NumeroPunti 5, and slots 5-29 are reset
        ' below. With no selection (-1), NumeroPunti becomes 0 and all 30 slots are reset.
        percorso.NumeroPunti = CmbNumeroPunti.SelectedIndex + 1
        For I = percorso.NumeroPunti To 29
            percorso.SequenzaPunti(I) = 0
            percorso.PuntiScore(I) = 0
            ChkObbligatorio(I).Checked = False
            percorso.LanterneObbligatorie(I) = False
        Next
        percorso.TempoLimite = Utils.Instance.StringToTs(txtTempoLimite.Text)
        percorso.Penalita = Evnovo.Utils.Instance.ConvertTo(TxtPenalita.Text, 0)
        percorso.UtilizzoTempoLimite = ChkTempoLimite.Checked
        ' The route now matches the screen, so no save prompt is due.
        BlnModifica = False
    End Sub

    ''' <summary>
    ''' Asks only when BlnModifica is set. Answering No discards the edits for this route, because
    ''' the flag is cleared without saving.
    ''' </summary>
    Private Sub SalvaModifiche(ByVal percorso As DatiPercorso)
        Dim resp As MsgBoxResult

        If percorso Is Nothing Then Exit Sub
        If BlnModifica = True Then
            resp = MsgBox("Salvare le modifiche?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Sequenza Punti")
            If resp = MsgBoxResult.Yes Then Salva(percorso)
            BlnModifica = False
        End If

    End Sub

    Private Sub FrmPunti_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        Dim I As Short
        '/tipo gara

        If Gara.TipoGara <> Enums.TypeGara.Score Then
            ' Outside Score races, the score and mandatory columns, their headers and the
            ' time-limit controls are disabled or hidden for all 30 rows.
            LblObbligatorio1.Enabled = False
            LblObbligatorio2.Enabled = False
            LblObbligatorio3.Enabled = False
            LblPunteggio1.Enabled = False
            LblPunteggio2.Enabled = False
            LblPunteggio3.Enabled = False
            ChkTempoLimite.Visible = False
            CartellaLimite.Visible = False
            For I = 0 To 29
                ChkObbligatorio(I).Visible = False
                TxtPunteggio(I).Visible = False
            Next I
        End If
        For I = 1 To 30
            ' Items are 1 to 30 (Str adds a leading space), so item index i means i+1 points,
            ' matching the zero-based rows used by CmbNumeroPunti_SelectedIndexChanged.
            CmbNumeroPunti.Items.Add(Str(I))
        Next I

        For Each fg As DatiPercorso In Gara.Percorsi.Values
            CmbPercorsi.Items.Add(fg)
        Next

        'carica combo con percorsi e seleziona il primo. = un clic su combo
        If Gara.Percorsi.Count > 0 Then CmbPercorsi.SelectedIndex = 0

        'label punto 1 a default
        CaricaDati(CmbPercorsi.SelectedItem)
		' ControlloTempo uses this separator to split and insert the time digits.
		strSeparatore = SeparatoreTempo()
    End Sub
	
	Private Sub CaricaDati(ByVal percorso As DatiPercorso)
        Dim I As Integer

        If percorso Is Nothing Then Exit Sub

        ' Setting texts and checks here fires the edit handlers, which set BlnModifica; the reset
        ' at the end of this method undoes that, so a freshly loaded route does not count as
        ' modified.
        For I = 0 To percorso.NumeroPunti - 1
            TxtPunto(I).Text = percorso.SequenzaPunti(I).ToString()
            If Gara.TipoGara = Enums.TypeGara.Score Then
                TxtPunteggio(I).Text = percorso.PuntiScore(I)
                ChkObbligatorio(I).Checked = percorso.LanterneObbligatorie(I)
            End If
        Next I
        ' Unused rows are emptied and disabled. Rows below NumeroPunti are enabled by the
        ' CmbNumeroPunti handler, which the SelectedIndex assignment further down fires.
        For I = percorso.NumeroPunti To 29
            TxtPunto(I).Enabled = False
            LblPunto(I).Enabled = False
            TxtPunteggio(I).Enabled = False
            ChkObbligatorio(I).Enabled = False
            TxtPunto(I).Text = ""
            TxtPunteggio(I).Text = ""
            ChkObbligatorio(I).Checked = False
        Next I
        If Gara.TipoGara = Enums.TypeGara.Score Then
            ChkTempoLimite.Checked = percorso.UtilizzoTempoLimite
            CartellaLimite.Visible = percorso.UtilizzoTempoLimite
        End If
        txtTempoLimite.Text = Utils.Instance.TsToString(percorso.TempoLimite)
        TxtPenalita.Text = percorso.Penalita.ToString

        ChkTempoLimite.Checked = percorso.UtilizzoTempoLimite
        ' NumeroPunti 0 gives index -1, which the handler ignores.
        CmbNumeroPunti.SelectedIndex = percorso.NumeroPunti - 1
        ' Must stay after every assignment that fires a change handler.
        BlnModifica = False
		
	End Sub
	
    Private Sub TxtPenalita_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPenalita.TextChanged
        On Error GoTo lb_Error
        BlnModifica = True
        ' Non-numeric text is cleared and focus returns to the box; an exception during the check
        ' is cleared through lb_Error instead.
        If Not TestNumero(TxtPenalita.Text) Then
            TxtPenalita.Text = ""
            TxtPenalita.Focus()
        End If
        Exit Sub
lb_Error:
        TxtPenalita.Text = ""
    End Sub
	
    Private Sub TxtPunteggio_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPunteggio.TextChanged
        ' The sender's position in the TxtPunteggio array tells which row changed.
        Dim Index As Short = TxtPunteggio.GetIndex(eventSender)
        On Error GoTo lb_Error
        BlnModifica = True
        If Not TestNumero(TxtPunteggio(Index).Text) Then
            TxtPunteggio(Index).Text = ""
            TxtPunteggio(Index).Focus()
        End If
        Exit Sub
lb_Error:
        TxtPunteggio(Index).Text = ""
    End Sub

    Private Sub TxtPunto_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPunto.TextChanged
        Dim Index As Short = TxtPunto.GetIndex(eventSender)
        On Error GoTo lb_Error
        BlnModifica = True
        ' Accepts a point whose integer part lies between 1 and 255. For example, 300 or 0 is
        ' cleared and refocused, while text CDbl cannot convert jumps to lb_Error and is cleared.
        If Int(CDbl(TxtPunto(Index).Text)) > 0 And Int(CDbl(TxtPunto(Index).Text)) < 256 Then
        Else
            TxtPunto(Index).Text = ""
            TxtPunto(Index).Focus()
        End If
        Exit Sub
lb_Error:
        TxtPunto(Index).Text = ""
    End Sub

    ''' <summary>
    ''' Normalises the time-limit text and checks that it parses as a time. Without a separator, 5
    ''' digits become H, MM, SS and 6 digits become HH, MM, SS, joined by strSeparatore; for
    ''' example, 12345 splits as 1, 23, 45. Other lengths are left as typed. Text that TimeValue
    ''' rejects empties the box and returns False.
    ''' </summary>
    Function ControlloTempo() As Boolean

        Dim PosizioneSeparatore As Byte
        Dim LunghezzaTempo As Byte
        Dim TempoValore As Date


        On Error GoTo TempoErrore
        '/controllo tempo

        PosizioneSeparatore = InStr(1, txtTempoLimite.Text, strSeparatore, CompareMethod.Text)
        'verifico che il tempo non contenga delimitatore, aggiungo in tal caso
        If PosizioneSeparatore = 0 Then
            LunghezzaTempo = Len(txtTempoLimite.Text)

            Select Case LunghezzaTempo
                Case Is = 5
                    txtTempoLimite.Text = Microsoft.VisualBasic.Left(txtTempoLimite.Text, 1) & strSeparatore & Mid(txtTempoLimite.Text, 2, 2) & strSeparatore & Microsoft.VisualBasic.Right(txtTempoLimite.Text, 2)
                Case Is = 6
                    txtTempoLimite.Text = Microsoft.VisualBasic.Left(txtTempoLimite.Text, 2) & strSeparatore & Mid(txtTempoLimite.Text, 3, 2) & strSeparatore & Microsoft.VisualBasic.Right(txtTempoLimite.Text, 2)
            End Select

        End If

        TempoValore = TimeValue((txtTempoLimite.Text))
        Return True

TempoErrore:
        txtTempoLimite.Text = ""
        Return False

    End Function

    Private Sub TxtTempoLimite_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtTempoLimite.TextChanged
        BlnModifica = True
    End Sub

    Private Sub ChkTempoLimite_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkTempoLimite.CheckedChanged

    End Sub

    Private Sub FrmPunti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close. After Annulla the flag is already cleared, so no prompt appears,
        ' but ModificaFile is called in every case.
        SalvaModifiche(CmbPercorsi.SelectedItem)
        frmMain.Instance.ModificaFile()
    End Sub
End Class
