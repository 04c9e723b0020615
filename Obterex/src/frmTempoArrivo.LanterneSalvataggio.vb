' Handles the control-point check boxes of the arrival-time form and saves an athlete's finish
' data. CaricaCheckLanterne puts the check boxes into ChkLanterna in numeric order, so list index
' i stands for point i+1. Any box change recomputes the points and sets BlnModifica. Salva checks
' the form, may move the status combo to CLA, MAN or FTM by rule, and copies times, punched points
' and points into Atleta. It then marks the category and the file as modified. The exit, save and
' next buttons all go through Salva, and BlnModifica decides whether leaving asks to save first.
Imports Obterex.Engine

Partial Friend Class frmTempoArrivo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control-point check boxes: each one's CheckedChanged is routed to
    ''' ChkLanterna_CheckStateChanged, and CaricaCheckLanterne places each into ChkLanterna by its
    ''' number.
    ''' </summary>
    Public WithEvents CL_15 As LanternaCheckBox
    Public WithEvents CL_14 As LanternaCheckBox
    Public WithEvents CL_13 As LanternaCheckBox
    Public WithEvents CL_12 As LanternaCheckBox
    Public WithEvents CL_11 As LanternaCheckBox
    Public WithEvents CL_10 As LanternaCheckBox
    Public WithEvents CL_9 As LanternaCheckBox
    Public WithEvents CL_8 As LanternaCheckBox
    Public WithEvents CL_7 As LanternaCheckBox
    Public WithEvents CL_6 As LanternaCheckBox
    Public WithEvents CL_5 As LanternaCheckBox
    Public WithEvents CL_4 As LanternaCheckBox
    Public WithEvents CL_3 As LanternaCheckBox
    Public WithEvents CL_2 As LanternaCheckBox
    Public WithEvents CL_1 As LanternaCheckBox
    Public WithEvents LblPunti As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents TxtMinutiTempoLimite As System.Windows.Forms.TextBox
    Public WithEvents TxtPenalitaTempo As System.Windows.Forms.TextBox
    Public WithEvents LblMinutiTempoLimite As System.Windows.Forms.Label
    Public WithEvents LblPenalitaTempo As System.Windows.Forms.Label
    Public WithEvents LblAltrePenalita As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents LblTempoLimite As System.Windows.Forms.Label
    Public WithEvents LblTempoLimite2 As System.Windows.Forms.Label

    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            ' Read through the engine singleton on every access, so the form always works on the
            ' race the engine currently holds.
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub CaricaCheckLanterne()
        ' Clearing first keeps a repeated call from adding the boxes twice. The Add order below
        ' sets the index mapping that Salva relies on: CL_1 lands at index 0 and CL_100 at index
        ' 99.
        ChkLanterna.Clear()

        ChkLanterna.Add(CL_1)
        ChkLanterna.Add(CL_2)
        ChkLanterna.Add(CL_3)
        ChkLanterna.Add(CL_4)
        ChkLanterna.Add(CL_5)
        ChkLanterna.Add(CL_6)
        ChkLanterna.Add(CL_7)
        ChkLanterna.Add(CL_8)
        ChkLanterna.Add(CL_9)
        ChkLanterna.Add(CL_10)
        ChkLanterna.Add(CL_11)
        ChkLanterna.Add(CL_12)
        ChkLanterna.Add(CL_13)
        ChkLanterna.Add(CL_14)
        ChkLanterna.Add(CL_15)
        ChkLanterna.Add(CL_16)
        ChkLanterna.Add(CL_17)
        ChkLanterna.Add(CL_18)
        ChkLanterna.Add(CL_19)
        ChkLanterna.Add(CL_20)
        ChkLanterna.Add(CL_21)
        ChkLanterna.Add(CL_22)
        ChkLanterna.Add(CL_23)
        ChkLanterna.Add(CL_24)
        ChkLanterna.Add(CL_25)
        ChkLanterna.Add(CL_26)
        ChkLanterna.Add(CL_27)
        ChkLanterna.Add(CL_28)
        ChkLanterna.Add(CL_29)
        ChkLanterna.Add(CL_30)
        ChkLanterna.Add(CL_31)
        ChkLanterna.Add(CL_32)
        ChkLanterna.Add(CL_33)
        ChkLanterna.Add(CL_34)
        ChkLanterna.Add(CL_35)
        ChkLanterna.Add(CL_36)
        ChkLanterna.Add(CL_37)
        ChkLanterna.Add(CL_38)
        ChkLanterna.Add(CL_39)
        ChkLanterna.Add(CL_40)
        ChkLanterna.Add(CL_41)
        ChkLanterna.Add(CL_42)
        ChkLanterna.Add(CL_43)
        ChkLanterna.Add(CL_44)
        ChkLanterna.Add(CL_45)
        ChkLanterna.Add(CL_46)
        ChkLanterna.Add(CL_47)
        ChkLanterna.Add(CL_48)
        ChkLanterna.Add(CL_49)
        ChkLanterna.Add(CL_50)
        ChkLanterna.Add(CL_51)
        ChkLanterna.Add(CL_52)
        ChkLanterna.Add(CL_53)
        ChkLanterna.Add(CL_54)
        ChkLanterna.Add(CL_55)
        ChkLanterna.Add(CL_56)
        ChkLanterna.Add(CL_57)
        ChkLanterna.Add(CL_58)
        ChkLanterna.Add(CL_59)
        ChkLanterna.Add(CL_60)
        ChkLanterna.Add(CL_61)
        ChkLanterna.Add(CL_62)
        ChkLanterna.Add(CL_63)
        ChkLanterna.Add(CL_64)
        ChkLanterna.Add(CL_65)
        ChkLanterna.Add(CL_66)
        ChkLanterna.Add(CL_67)
        ChkLanterna.Add(CL_68)
        ChkLanterna.Add(CL_69)
        ChkLanterna.Add(CL_70)
        ChkLanterna.Add(CL_71)
        ChkLanterna.Add(CL_72)
        ChkLanterna.Add(CL_73)
        ChkLanterna.Add(CL_74)
        ChkLanterna.Add(CL_75)
        ChkLanterna.Add(CL_76)
        ChkLanterna.Add(CL_77)
        ChkLanterna.Add(CL_78)
        ChkLanterna.Add(CL_79)
        ChkLanterna.Add(CL_80)
        ChkLanterna.Add(CL_81)
        ChkLanterna.Add(CL_82)
        ChkLanterna.Add(CL_83)
        ChkLanterna.Add(CL_84)
        ChkLanterna.Add(CL_85)
        ChkLanterna.Add(CL_86)
        ChkLanterna.Add(CL_87)
        ChkLanterna.Add(CL_88)
        ChkLanterna.Add(CL_89)
        ChkLanterna.Add(CL_90)
        ChkLanterna.Add(CL_91)
        ChkLanterna.Add(CL_92)
        ChkLanterna.Add(CL_93)
        ChkLanterna.Add(CL_94)
        ChkLanterna.Add(CL_95)
        ChkLanterna.Add(CL_96)
        ChkLanterna.Add(CL_97)
        ChkLanterna.Add(CL_98)
        ChkLanterna.Add(CL_99)
        ChkLanterna.Add(CL_100)

    End Sub

    Private Sub ChkCLA_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ChkCLA.CheckStateChanged, ChkCLA.CheckedChanged

    End Sub
    Private Sub ChkFTM_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ChkFTM.CheckStateChanged

        ' Shows the two time labels only while the time-limit rule is checked. Salva reads the
        ' same box to decide whether to apply FTM.
        If ChkFTM.CheckState = System.Windows.Forms.CheckState.Checked Then
            LblTempo.Visible = True
            LblTempo2.Visible = True
        Else
            LblTempo.Visible = False
            LblTempo2.Visible = False
        End If

    End Sub

    Private Sub ChkLanterna_CheckStateChanged(ByVal sender As LanternaCheckBox, ByVal [checked] As Boolean) Handles _
        CL_1.CheckedChanged, _
        CL_2.CheckedChanged, _
        CL_3.CheckedChanged, _
        CL_4.CheckedChanged, _
        CL_5.CheckedChanged, _
        CL_6.CheckedChanged, _
        CL_7.CheckedChanged, _
        CL_8.CheckedChanged, _
        CL_9.CheckedChanged, _
        CL_10.CheckedChanged, _
        CL_11.CheckedChanged, _
        CL_12.CheckedChanged, _
        CL_13.CheckedChanged, _
        CL_14.CheckedChanged, _
        CL_15.CheckedChanged, _
        CL_16.CheckedChanged, _
        CL_17.CheckedChanged, _
        CL_18.CheckedChanged, _
        CL_19.CheckedChanged, _
        CL_20.CheckedChanged, _
        CL_21.CheckedChanged, _
        CL_22.CheckedChanged, _
        CL_23.CheckedChanged, _
        CL_24.CheckedChanged, _
        CL_25.CheckedChanged, _
        CL_26.CheckedChanged, _
        CL_27.CheckedChanged, _
        CL_28.CheckedChanged, _
        CL_29.CheckedChanged, _
        CL_30.CheckedChanged, _
        CL_31.CheckedChanged, _
        CL_32.CheckedChanged, _
        CL_33.CheckedChanged, _
        CL_34.CheckedChanged, _
        CL_35.CheckedChanged, _
        CL_36.CheckedChanged, _
        CL_37.CheckedChanged, _
        CL_38.CheckedChanged, _
        CL_39.CheckedChanged, _
        CL_40.CheckedChanged, _
        CL_41.CheckedChanged, _
        CL_42.CheckedChanged, _
        CL_43.CheckedChanged, _
        CL_44.CheckedChanged, _
        CL_45.CheckedChanged, _
        CL_46.CheckedChanged, _
        CL_47.CheckedChanged, _
        CL_48.CheckedChanged, _
        CL_49.CheckedChanged, _
        CL_50.CheckedChanged, _
        CL_51.CheckedChanged, _
        CL_52.CheckedChanged, _
        CL_53.CheckedChanged, _
        CL_54.CheckedChanged, _
        CL_55.CheckedChanged, _
        CL_56.CheckedChanged, _
        CL_57.CheckedChanged, _
        CL_58.CheckedChanged, _
        CL_59.CheckedChanged, _
        CL_60.CheckedChanged, _
        CL_61.CheckedChanged, _
        CL_62.CheckedChanged, _
        CL_63.CheckedChanged, _
        CL_64.CheckedChanged, _
        CL_65.CheckedChanged, _
        CL_66.CheckedChanged, _
        CL_67.CheckedChanged, _
        CL_68.CheckedChanged, _
        CL_69.CheckedChanged, _
        CL_70.CheckedChanged, _
        CL_71.CheckedChanged, _
        CL_72.CheckedChanged, _
        CL_73.CheckedChanged, _
        CL_74.CheckedChanged, _
        CL_75.CheckedChanged, _
        CL_76.CheckedChanged, _
        CL_77.CheckedChanged, _
        CL_78.CheckedChanged, _
        CL_79.CheckedChanged, _
        CL_80.CheckedChanged, _
        CL_81.CheckedChanged, _
        CL_82.CheckedChanged, _
        CL_83.CheckedChanged, _
        CL_84.CheckedChanged, _
        CL_85.CheckedChanged, _
        CL_86.CheckedChanged, _
        CL_87.CheckedChanged, _
        CL_88.CheckedChanged, _
        CL_89.CheckedChanged, _
        CL_90.CheckedChanged, _
        CL_91.CheckedChanged, _
        CL_92.CheckedChanged, _
        CL_93.CheckedChanged, _
        CL_94.CheckedChanged, _
        CL_95.CheckedChanged, _
        CL_96.CheckedChanged, _
        CL_97.CheckedChanged, _
        CL_98.CheckedChanged, _
        CL_99.CheckedChanged, _
        CL_100.CheckedChanged

        ' Points are recomputed on every tick or untick. The flag set next makes CmdEsci offer to
        ' save, and Salva clears it again.
        CalcolaPunti()
        BlnModifica = True

    End Sub

    Private Sub CmdCalcola_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)

        CalcolaPunti()

    End Sub


    Private Sub CmdEsci_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click

        'Controllo se ci sono modifiche
        'Se le ci sono le salvo, altrimenti mi chiudo!!!
        If BlnModifica And TxtPettorale.Text <> "" Then
            Dim intRisp2 As Short
            intRisp2 = MsgBox(LM.T("Salvare le modifiche?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex")
            ' On Yes the form closes only if Salva returns True, so a failed save leaves the form
            ' open with its data. On No the changes are dropped.
            If intRisp2 = MsgBoxResult.Yes Then
                If Salva() Then
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    Private Sub CmdSalva_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdSalva.Click

        Salva()

    End Sub

    Private Function Salva() As Boolean

        ' The preconditions return False without a message: no athlete loaded, or no status chosen
        ' in the combo.
        If Atleta Is Nothing Then Return False

        If CmbSituazione.SelectedIndex < 0 Then Return False

        Dim intStato As Enums.TypeSituazione

        ' intStato keeps the status as the user picked it, before the automatic rules below may
        ' move the combo.
        intStato = GetStato(CmbSituazione.SelectedIndex)

        ' A classified (CLA) result needs a valid arrival time. Any other status may be saved
        ' without one.
        If Not Utils.Instance.IsValidStringTs(TxtArrivo.Text) And intStato = Enums.TypeSituazione.CLA Then
            MsgBox(LM.T("Manca Tempo di Arrivo."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Return False
        End If

        ' The automatic rules run only when the athlete's stored status is PAR or GAR. They run in
        ' order, and each one overwrites SelectedIndex, so the last one that applies wins. For
        ' example, with CLA checked and a valid arrival, MAN failing ControllaPunti in a Trail
        ' race, and a total over TempoMassimo, the combo ends on FTM.
        If Atleta.Situazione = Enums.TypeSituazione.PAR Or Atleta.Situazione = Enums.TypeSituazione.GAR Then
            If ChkCLA.Checked And Utils.Instance.IsValidStringTs(TxtArrivo.Text) Then
                Select Case intStato
                    Case Enums.TypeSituazione.PAR, Enums.TypeSituazione.CLA, Enums.TypeSituazione.GAR
                        'Scelta automatica 3 cicli a Regola
                        CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.CLA)
                End Select
            End If

            ' In a Trail race with MAN checked, a failed ControllaPunti check switches the status
            ' to MAN.
            If ChkMAN.Checked And Gara.TipoGara = Enums.TypeGara.Trail Then
                If Not ControllaPunti() Then
                    'Scelta automatica ripetizioni adeguate
                    CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.MAN)
                End If
            End If

            If ChkFTM.Checked Then
                ' The total time is compared with the race's TempoMassimo after both sides are
                ' converted to the same time form by StringToTs.
                If Utils.Instance.StringToTs(TxtTotale.Text) > Gara.TempoMassimo Then
                    CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.FTM)
                End If
            End If
        End If

        ' A status picked by hand other than PAR, CLA or GAR is kept; otherwise the rules above decide.
        Select Case intStato
            Case Enums.TypeSituazione.PAR, Enums.TypeSituazione.CLA, Enums.TypeSituazione.GAR
                intStato = GetStato(CmbSituazione.SelectedIndex)
        End Select
        ' Only after the status is settled are the times written. Penalty, bonus and crossing
        ' times are read from labels, not from input boxes.
        Atleta.Situazione = intStato

        Atleta.TempoArrivo = Utils.Instance.StringToTs(TxtArrivo.Text)
        Atleta.TempoTotale = Utils.Instance.StringToTs(TxtTotale.Text)

        Atleta.TempoPenalita = Utils.Instance.StringToTs(lblPenalita.Text)
        Atleta.TempoAbbuono = Utils.Instance.StringToTs(lblAbbuono.Text)
        Atleta.TempoAttraversamenti = Utils.Instance.StringToTs(lblAttraversamenti.Text)

        If Gara.TipoGara = Enums.TypeGara.Trail Then
            ' Points are recomputed just before they are stored, so LblPunti and the punched flags
            ' reflect the current boxes.
            CalcolaPunti()

            Dim i As Integer
            ' Index i maps to CL_(i+1) through the order set in CaricaCheckLanterne. This requires
            ' that CaricaCheckLanterne has run and that NumeroPunti does not exceed the 100 boxes
            ' in ChkLanterna.
            For i = 0 To Percorso.NumeroPunti - 1
                Atleta.PuntoPunzonato(i) = ChkLanterna.Item(i).Checked
            Next i

            Atleta.AltrePenalita = TxtAltrePenalita.Value
            Atleta.PuntiTotali = Evnovo.Utils.Instance.ConvertTo(LblPunti.Text, 0)
        End If

        If Gara.TipoGara = Enums.TypeGara.Staffetta Then
            ' For relay races the saved athlete is passed on after its times are stored, so
            ' ImpostaTempiStaffetta works with the new values.
            ImportCallero.Instance.ImpostaTempiStaffetta(Atleta, Nothing, False)
        End If

        Dim cg As Dati.DatiCategoria
        ' The athlete's category is flagged as modified when it is found. If GetCategoria returns
        ' Nothing, the flag step is skipped.
        cg = Gara.GetCategoria(Atleta.Categoria)
        If cg IsNot Nothing Then
            cg.Modificata = True
        End If

        'gara modificata
        frmMain.Instance.ModificaFile()

        ' Resetting the flag means a later exit does not ask again for data that has already been
        ' saved.
        BlnModifica = False

        Return True

    End Function


    Private Sub CmdSuccessivo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles CmdSuccessivo.Click

        ' Clearing the fields and returning to the bib box happen only after a successful save, so
        ' a rejected entry stays on screen to be corrected.
        If Salva() Then
            CancellaCampi()
            TxtPettorale.Focus()
        End If

    End Sub


    Private Sub frmTempoArrivo_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' The search form is closed together with this one when it is open.
        If FrmCerca IsNot Nothing Then
            FrmCerca.Close()
        End If
    End Sub

End Class
