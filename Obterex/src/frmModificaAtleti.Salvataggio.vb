' Loads an entrant record into the edit controls, validates the edited values and writes them back
' to `Atleta`. `VisualizzaDati` copies a `DatiAtleta` into the controls while holding
' `LoadInProgress` True. `Salva` first runs hard checks, each of which shows a message and returns
' False at the first failure. It then asks for confirmation on soft warnings: a similar entrant
' already registered, category rules and capacity limits. Only after all of these pass does it
' copy the controls into `Atleta`. `ControlloCategoria` and `ControlloCartine` (split into a
' category half and a course half) return False only when the user answers No, and the activation
' handler sets the initial focus once.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Partial Public Class frmModificaAtleti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the club code, name and club nation from the selection dialog only when it closes with
    ''' OK, so a cancelled dialog leaves the current club fields as they were.
    ''' </summary>
    Private Sub CmdElencoSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdElencoSocieta.Click

        Dim frm As New FrmSelezionaSocieta
        If frm.ShowDialog() = DialogResult.OK Then
            TxtCodiceSocieta.Text = frm.Societa.Codice.ToString
            TxtSocieta.Text = frm.Societa.Nome
            CaricaNazione(cmbNazioneSocieta, frm.Societa.Nazione)
        End If
    End Sub

    Private Sub VisualizzaDati(ByVal at As DatiAtleta)
        ' `LoadInProgress` stays True from here until the last line, covering every control
        ' assignment below, including the direct handler call for the manual-fee checkbox.
        LoadInProgress = True
        TxtNome.Text = at.Nome
        txtCognome.Text = at.Cognome
        TxtCodiceSocieta.Text = at.CodiceSocieta.ToString
        TxtSocieta.Text = at.Societa
        TxtPettorale.Text = at.Pettorale.ToString
        TxtTessera.Text = at.Tessera
        CaricaNazione(CmbNazione, at.Nazione)
        TxtCard.Text = at.CalleRo.ToString
        txtCard2.Text = at.CalleRo2.ToString
        ' The four rental checkboxes map one to one onto `Noleggi` indices 0 to 3, and `Salva`
        ' writes them back over the same range.
        For i As Integer = 0 To 3
            ChkNoleggio(i).Checked = at.Noleggi(i)
        Next i
        ChkQuotaManuale.Checked = at.QuotaManuale
        ' Calling the handler directly applies the manual-fee state even when `Checked` did not
        ' change, because assigning a checkbox its current value raises no `CheckStateChanged`
        ' event.
        ChkQuotaManuale_CheckStateChanged(Nothing, Nothing)

        ' The fee is shown split into euro and cent fields, and `Salva` recombines them with
        ' `GetEuroDbl` only when the fee is manual.
        txtEuro.Text = Helpers.Instance.GetEuro(at.Quota)
        txtCent.Text = Helpers.Instance.GetCent(at.Quota)

        CmbCategoria.Text = at.Categoria
        cmbPercorso.Text = at.Percorso
        chkGSSIndividuale.Checked = at.GSSIndividuale
        ' The start time feeds two controls, but `Salva` reads back only `TempoPartenzaDecimi`.
        TempoPartenza.Value = at.TempoPartenzaEditor
        TempoPartenzaDecimi.Value = at.TempoPartenza
        ChkPagato.Checked = at.Pagato
        ' A `DateTimePicker` rejects a value below `MinDate` with an exception, so an unset birth
        ' date is replaced by today; this also changes the record object itself, not just the
        ' control.
        If at.Data < DataNascita.MinDate Then at.Data = Date.Now
        DataNascita.Value = at.Data
        ' Both grid checkboxes derive from the single `ModGriglia` value, so at most one is
        ' checked on load.
        chkP.Checked = at.ModGriglia = TypeGriglia.Presto
        chkT.Checked = at.ModGriglia = TypeGriglia.Tardi
        ' A record with sex `U` leaves both sex boxes unchecked, which `Salva` maps back to `U`.
        ChkM.Checked = at.Sesso = TypeSesso.M
        chkF.Checked = at.Sesso = TypeSesso.F
        ChkAgo.Checked = at.Agonista
        txtWRE.Text = at.WRE
        chkLancioStaffetta.Checked = at.StaffettaLancio
        CaricaNazione(cmbNazioneSocieta, at.NazioneSocieta)
        txtRFID.Text = at.RFID
        cmbVariante.Text = at.VarianteTrail
        dtQualification.Value = at.TempoQualificazioneEditor
        udCompensazioneTrail.Value = at.CompensazioneTrail

        ' Visibility follows the record's `Noleggio0`, not the rental checkbox as shown on screen.
        cmdCallero.Visible = at.Noleggio0

        ' Index i of `Ids` corresponds to item i of `lstGare`; this loop only checks items and
        ' never unchecks one that was already checked.
        If Gara.IsMain Then
            For i As Integer = 0 To Ids.Count - 1
                If at.Iscrizioni.Contains(Ids(i)) Then
                    lstGare.SetItemChecked(i, True)
                End If
            Next
        End If
        ' Only records of type `DatiAtletaMD` touch these controls: the enable and disable buttons
        ' show opposite states of `AbilitaModificaCategoria`, and the category combo is editable
        ' only when it is True.
        Dim md As DatiAtletaMD = TryCast(at, DatiAtletaMD)
        If md IsNot Nothing Then
            picMD.Visible = True
            cmdAbilitaCategoria.Visible = Not AbilitaModificaCategoria
            cmdDisabilitaCategoria.Visible = AbilitaModificaCategoria
            CmbCategoria.Enabled = AbilitaModificaCategoria
        End If
        CaricaCertificato(False)
        LoadInProgress = False
    End Sub

    ''' <summary>
    ''' Returns True only after every check passes and the `With` block has written the controls
    ''' into `Atleta`; any earlier False return leaves `Atleta`'s fields as they were. When
    ''' `msgExtra` is False, the category and course capacity checks are skipped.
    ''' </summary>
    Private Function Salva(Optional msgExtra As Boolean = True) As Boolean
        If txtCognome.Text = "" Then
            MsgBox(LM.T("Manca cognome concorrente."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        ' A missing first name is accepted when `IsVacant` recognises the surname; the same
        ' exemption applies to the membership card and to the whole of `ControlloCategoria`.
        If TxtNome.Text = "" Then
            If Not Utils.Instance.IsVacant(txtCognome.Text) Then
                MsgBox(LM.T("Manca nome concorrente."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
                Return False
            End If
        End If

        If TxtCodiceSocieta.Text = "" Then
            MsgBox(LM.T("Manca codice società."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        If TxtSocieta.Text = "" Then
            MsgBox(LM.T("Manca nome società."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        If CmbCategoria.Text = "" Then
            MsgBox(LM.T("Manca categoria."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        ' The bib is required and checked for duplicates only when IsObterex.
        If TxtPettorale.Text = "" AndAlso IsObterex Then
            MsgBox(LM.T("Manca pettorale."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        ' The card is required only when the `ObbligTessera` option is on, and vacant entries are
        ' still exempt.
        If TxtTessera.Text = "" And MyEngine.Instance.Opzioni.ObbligTessera Then
            If Not Utils.Instance.IsVacant(txtCognome.Text) Then
                MsgBox(LM.T("Manca tessera."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
                Return False
            End If
        End If
        If CmbNazione.Text = "" And MyEngine.Instance.Opzioni.ObbligNazione Then
            MsgBox(LM.T("Manca nazione."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        If txtEuro.Text = "" Then
            MsgBox(LM.T("Manca Quota Euro."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        If txtCent.Text = "" Then
            MsgBox(LM.T("Manca Quota Cent."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If

        ' A course is required only when its combo is visible and the `ObbligPercorso` option is
        ' set; an empty course otherwise passes and is saved as empty.
        If cmbPercorso.Visible Then
            If MyEngine.Instance.Opzioni.ObbligPercorso Then
                If cmbPercorso.Text = "" Then
                    MsgBox(LM.T("Manca percorso."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
                    Return False
                End If
            End If
        End If

        ' In multi-course races a typed course must equal one of the combo's items exactly, using
        ' a case-sensitive string comparison; an empty course skips this test.
        If Gara.MultiPercorso AndAlso Not String.IsNullOrEmpty(cmbPercorso.Text) Then
            Dim f As Boolean = False
            For Each itm As String In cmbPercorso.Items
                If itm = cmbPercorso.Text Then
                    f = True
                    Exit For
                End If
            Next
            If Not f Then
                MsgBox(LM.T("Percorso non compatibile con la categoria selezionata."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
                Return False
            End If
        End If

        ' Card and bib must pass `TestNumeroLong` here, because they are later converted with
        ' `ConvertTo` and a default of 0.
        If Not MdlFunzioni.TestNumeroLong(TxtCard.Text) Then
            MsgBox(LM.T("Controllare numero si-card."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If
        If Not MdlFunzioni.TestNumeroLong(TxtPettorale.Text) Then
            MsgBox(LM.T("Controllare numero pettorale."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return False
        End If

        ' The bib duplicate test runs only under `IsObterex` and the card duplicate test only
        ' under `ControlloCardDoppia`; each receives the current `Atleta` together with the number
        ' being saved.
        If IsObterex AndAlso Helpers.Instance.PettoraleGiaPresente(Atleta, Evnovo.Utils.Instance.ConvertTo(TxtPettorale.Text, 0)) Then
            MsgBox(LM.T("Pettorale già utilizzato."))
            Return False
        End If
        If MyEngine.Instance.Opzioni.ControlloCardDoppia AndAlso Helpers.Instance.CalleRoGiaPresente(Atleta, Evnovo.Utils.Instance.ConvertTo(TxtCard.Text, 0)) Then
            MsgBox(LM.T("Callero già utilizzata."))
            Return False
        End If

        ' Unlike the checks above, a similar entrant is only a warning: answering Yes continues
        ' the save.
        Dim go As DatiAtleta = Gara.ControlloGiaIscritto(TxtNome.Text, TxtTessera.Text, TxtCard.Text, Atleta.MyId)
        If go IsNot Nothing Then
            Dim Msg As String = LM.T("Un atleta con dati simili risulta già iscritto:") & ControlChars.NewLine
            Msg = $"{Msg}{go.Tessera} - {go.GetNome} - {go.CalleRo} - {go.Societa}"
            Msg &= ControlChars.NewLine & ControlChars.NewLine & LM.T("Continuare con l'iscrizione?")
            If MessageBox.Show(Msg, LM.T("Iscrizione"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Return False
            End If
        End If

        ' Category rules are confirmed before capacity limits, so declining a category warning
        ' means no capacity message appears.
        If Not ControlloCategoria() Then Return False

        If msgExtra Then
            If Not ControlloCartine() Then Return False
        End If

        ' With `ControlloCertificato` on, `CaricaCertificato` runs with True just before the
        ' fields are written; the load path passes False.
        If MyEngine.Instance.Opzioni.ControlloCertificato Then
            CaricaCertificato(True)
        End If

        With Atleta
            .Nome = TxtNome.Text
            .Cognome = txtCognome.Text
            .CodiceSocieta = Evnovo.Utils.Instance.ConvertTo(TxtCodiceSocieta.Text, 0)
            .Societa = TxtSocieta.Text
            .Categoria = CmbCategoria.Text
            .Pettorale = Evnovo.Utils.Instance.ConvertTo(TxtPettorale.Text, 0)
            ' The card number is stored upper-cased whatever case was typed.
            .Tessera = TxtTessera.Text.ToUpper
            .Nazione = GetNazione(CmbNazione)
            .CalleRo = Evnovo.Utils.Instance.ConvertTo(TxtCard.Text, 0)
            .CalleRo2 = Evnovo.Utils.Instance.ConvertTo(txtCard2.Text, 0)
            .NazioneSocieta = GetNazione(cmbNazioneSocieta)

            ' F is tested before M, so if both boxes are checked the entrant is saved as female;
            ' neither box checked gives `U`.
            If chkF.Checked Then
                .Sesso = TypeSesso.F
            ElseIf ChkM.Checked Then
                .Sesso = TypeSesso.M
            Else
                .Sesso = TypeSesso.U
            End If

            .Agonista = ChkAgo.Checked

            For i As Integer = 0 To 3
                .Noleggi(i) = ChkNoleggio(i).Checked
            Next i

            ' In the main race the enrolment list is rebuilt from the checked items, so unchecking
            ' a race removes it; in other races `Iscrizioni` is left untouched.
            If Gara.IsMain Then
                .Iscrizioni.Clear()
                For Each n As Integer In lstGare.CheckedIndices
                    .Iscrizioni.Add(Ids(n))
                Next
            End If

            .QuotaManuale = ChkQuotaManuale.Checked
            ' A manual fee comes from the euro and cent fields truncated by `CInt`; otherwise
            ' `RicalcolaQuota` recomputes it from `Gara`, and the fields are ignored.
            If .QuotaManuale Then
                Atleta.Quota = Helpers.Instance.GetEuroDbl(CInt(txtEuro.Value), CInt(txtCent.Value))
            Else
                Atleta.RicalcolaQuota(Gara)
            End If
            .Percorso = cmbPercorso.Text
            .GSSIndividuale = chkGSSIndividuale.Checked
            .Data = DataNascita.Value
            ' The race status is only ever raised to `AtletiInseriti`, never lowered from a later
            ' stage.
            If Gara.StatoGara < TypeStatoGara.AtletiInseriti Then Gara.StatoGara = TypeStatoGara.AtletiInseriti
            .Vacante = Utils.Instance.IsVacant(.Cognome)
            .TempoPartenza = TempoPartenzaDecimi.Value
            .Pagato = ChkPagato.Checked
            ' This test runs after the fee is set, so a zero fee, manual or recomputed, forces
            ' paid whatever the checkbox shows.
            If Atleta.Quota = 0 Then .Pagato = True
            ' P takes priority over T if both are checked; neither gives `TypeGriglia.No`.
            If chkP.Checked Then
                .ModGriglia = TypeGriglia.Presto
            ElseIf chkT.Checked Then
                .ModGriglia = TypeGriglia.Tardi
            Else
                .ModGriglia = TypeGriglia.No
            End If
            .WRE = txtWRE.Text
            .StaffettaLancio = chkLancioStaffetta.Checked
            .RFID = txtRFID.Text
            .VarianteTrail = cmbVariante.Text
            .TempoQualificazioneEditor = dtQualification.Value
            .CompensazioneTrail = CDbl(udCompensazioneTrail.Value)
            .LastUpdate = Date.Now
            ' `CheckCard` runs last so it sees the final `CalleRo` and every other saved field.
            Services.CardService.Instance.CheckCard(Atleta, Atleta.CalleRo, strNomeChiave, "MOD")
        End With
        Return True
    End Function

    ''' <summary>
    ''' Returns True at once when the option is off, the category name is not found, or the surname
    ''' is vacant. Otherwise it asks about non-competitive entrants in competitive categories, male
    ''' or unspecified sex in categories with `Sesso` "F", and age outside the range; no warning is
    ''' given for female entrants in other categories.
    ''' </summary>
    Private Function ControlloCategoria() As Boolean
        If Not MyEngine.Instance.Opzioni.ControlloIscrizioneCat Then Return True
        Dim cat As DatiCategoria = Gara.GetCategoria(CmbCategoria.Text)
        If cat Is Nothing Then Return True
        If Utils.Instance.IsVacant(txtCognome.Text) Then Return True
        If cat.Agonista And Not ChkAgo.Checked Then
            If MessageBox.Show(LM.T("L'atleta non è tesserato agonista, iscrivere lo stesso in questa categoria?"), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Return False
            End If
        End If

        If cat.Sesso = "F" Then
            If ChkM.Checked Then
                If MessageBox.Show(LM.T("L'atleta è maschio, iscrivere lo stesso in una categoria femminile?"), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    Return False
                End If
            End If
            If Not ChkM.Checked AndAlso Not chkF.Checked Then
                If MessageBox.Show(LM.T("Si sta iscrivendo l'atleta in una categoria femminile, continuare?"), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                    Return False
                End If
            End If
        End If

        ' Age is the difference of calendar years only: someone born in December 2010 counts as 14
        ' throughout 2024, even before their birthday.
        Dim eta As Integer = DateTime.Now.Year - DataNascita.Value.Year
        If eta < cat.EtaMin Then
            If MessageBox.Show(LM.T("L'età minima per questa categoria è {0}, questo atleta ha {1} anni. Iscrivere lo stesso?", cat.EtaMin, eta), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Return False
            End If
        End If
        If eta > cat.EtaMax Then
            If MessageBox.Show(LM.T("L'età massima per questa categoria è {0}, questo atleta ha {1} anni. Iscrivere lo stesso?", cat.EtaMax, eta), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The course check runs only if the category check was not declined.
    ''' </summary>
    Private Function ControlloCartine() As Boolean
        Dim b As Boolean = ControlloCartineCat()
        If Not b Then Return False
        Return ControlloCartinePer()
    End Function
    Private Function ControlloCartineCat() As Boolean
        Dim cat As DatiCategoria = Gara.GetCategoria(CmbCategoria.Text)
        If cat Is Nothing Then Return True
        ' A `MaxIscrizioni` of 0 means no limit for the category.
        If cat.MaxIscrizioni = 0 Then Return True
        ' The +1 counts the entrant being saved. For example, with a maximum of 10: a count of 11
        ' asks for confirmation, 10 gives the last-place notice, and 8 or 9 gives the nearly-full
        ' notice, because the threshold is 10 - 2 = 8.
        Dim cnt As Integer = Gara.GetCountAtleti(cat, Atleta) + 1
        If cnt > cat.MaxIscrizioni Then
            If MessageBox.Show(LM.T("Raggiunto il numero massimo di iscrizioni possibile per questa categoria ({0}), iscrivere lo stesso?", cat.MaxIscrizioni), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Return False
            End If
        ElseIf cnt = cat.MaxIscrizioni Then
            MessageBox.Show(LM.T("Ultima iscrizione possibile per questa categoria ({0}).", cat.MaxIscrizioni), "Obterex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf cnt >= cat.MaxIscrizioni - (cat.MaxIscrizioni * 0.2) Then
            MessageBox.Show(LM.T("Le iscrizioni per per questa categoria sono in esaurimento ({0}/{1}).", cnt, cat.MaxIscrizioni), "Obterex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return True
    End Function

    Private Function ControlloCartinePer() As Boolean
        Dim cat As DatiCategoria = Gara.GetCategoria(CmbCategoria.Text)
        If cat Is Nothing Then Return True
        Dim per As DatiPercorso = Gara.GetPercorso(cat)
        If per Is Nothing Then Return True
        ' A course with a `MaxIscrizioni` of 0 is unlimited, just as for categories.
        If per.MaxIscrizioni = 0 Then Return True
        Dim cnt As Integer = Gara.GetCountAtleti(per) + 1
        ' An entrant already counted on this course is not counted twice.
        If If(Gara.TempAtleti IsNot Nothing, Gara.TempAtleti.Contains(Atleta) AndAlso Gara.GetPercorso(Atleta) Is per, Gara.GetAtletiPercorso(per).Contains(Atleta)) Then cnt -= 1
        If cnt > per.MaxIscrizioni Then
            If MessageBox.Show(LM.T("Raggiunto il numero massimo di iscrizioni possibile per questa percorso ({0}), iscrivere lo stesso?", per.MaxIscrizioni), "Obterex", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.No Then
                Return False
            End If
        ElseIf cnt = per.MaxIscrizioni Then
            MessageBox.Show(LM.T("Ultima iscrizione possibile per questo percorso ({0}).", per.MaxIscrizioni), "Obterex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf cnt >= per.MaxIscrizioni - (per.MaxIscrizioni * 0.2) Then
            MessageBox.Show(LM.T("Le iscrizioni per questo percorso sono in esaurimento ({0}/{1}).", cnt, per.MaxIscrizioni), "Obterex", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Focus is set only on the first activation, because `FirstActivated` is cleared afterwards;
    ''' later reactivations keep whatever control had focus.
    ''' </summary>
    Private Sub frmModificaAtleti_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If FirstActivated = True Then
            Select Case MyEngine.Instance.Opzioni.IscrizioneFocus
                Case TypeIscrizioniFocus.Tessera
                    TxtTessera.Focus()
                Case Else
                    txtCognome.Focus()
            End Select
            FirstActivated = False
        End If
    End Sub
End Class
