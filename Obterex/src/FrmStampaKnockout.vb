' Runs a two-step wizard that gathers what a knockout print needs and hands it back through the
' public Stampa field. The first step (grpFile) picks a race (DatiGara) for each phase:
' qualifications, quarter-finals, semifinals and final. cmdAvanti loads those races and switches
' to the second step (grpCategorie), where each heat's category is chosen from the loaded race.
' Choosing the first qualification category pre-fills matching categories in later phases. cmdFine
' checks the required selections, builds the DatiKhockoutStampa in Salva and closes with OK.
' Qualifications and quarter-finals are optional; semifinals and final are always required.
Imports Obterex.Engine.Dati

Public Class FrmStampaKnockout

    ''' <summary>
    ''' Reveals the export-time selector and fills it with three translated choices, defaulting to
    ''' the second. Each call appends the three items again without clearing the list.
    ''' </summary>
    Public Sub ShowIofXmlOptions()
        lblEsportaTempo.Visible = True
        cmbEsportaTempo.Visible = True
        cmbEsportaTempo.Items.Add(LM.T("No"))
        cmbEsportaTempo.Items.Add(LM.T("Ultimo Tempo"))
        cmbEsportaTempo.Items.Add(LM.T("Tempo 0.00.01"))
        cmbEsportaTempo.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Exposes the index of the chosen item: 0, 1 or 2 in the order ShowIofXmlOptions adds them. It
    ''' is -1 while nothing is selected, for example when ShowIofXmlOptions was never called.
    ''' </summary>
    Public ReadOnly Property EsportaTempoXml As Integer
        Get
            Return cmbEsportaTempo.SelectedIndex
        End Get
    End Property

    ''' <summary>
    ''' Stays Nothing until cmdFine passes every check, so a caller reading it after a non-OK close
    ''' gets Nothing.
    ''' </summary>
    Public Stampa As DatiKhockoutStampa = Nothing
    ''' <summary>
    ''' The per-phase races are set by cmdAvanti. GaraQ and GaraQF are assigned only when their
    ''' phase is checked.
    ''' </summary>
    Private GaraQ As DatiGara
    Private GaraSF As DatiGara
    Private GaraQF As DatiGara
    Private GaraF As DatiGara

    ''' <summary>
    ''' Returns the race currently open in the engine, which ApriGara uses when neither a file nor a
    ''' multiday race is chosen.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Places the category group exactly over the file group, so the two wizard steps share the
    ''' same area and only visibility switches between them. The multiday options work only in a
    ''' multiday project.
    ''' </summary>
    Private Sub FrmStampaKnockout_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
        grpCategorie.Left = grpFile.Left
        grpCategorie.Top = grpFile.Top
        grpCategorie.Visible = False
        optF_MD.Enabled = MyEngine.Instance.Progetto.IsMultidays
        optQF_MD.Enabled = MyEngine.Instance.Progetto.IsMultidays
        optQ_MD.Enabled = MyEngine.Instance.Progetto.IsMultidays
        optSF_MD.Enabled = MyEngine.Instance.Progetto.IsMultidays
    End Sub

    Private Sub cmdAvanti_Click(sender As System.Object, e As System.EventArgs) Handles cmdAvanti.Click

        ' Does nothing once the wizard is already on the category step.
        If grpFile.Visible = False Then
            Exit Sub
        End If

        ' Loads optional phases only when checked. A Nothing result aborts and leaves the user on
        ' the file step.
        If chkQualificazioni.Checked Then
            GaraQ = ApriGara(optQ_Singola.Checked, optQ_MD.Checked, txtQ_FileGara.Text, udQ_FileNumeroGara.Value, udQ_MultiGara.Value)
            If GaraQ Is Nothing Then
                Exit Sub
            End If
        End If
        If ChkQuarti.Checked Then
            GaraQF = ApriGara(optQF_Singola.Checked, optQF_MD.Checked, txtQF_FileGara.Text, udQF_FileNumeroGara.Value, udQF_MultiGara.Value)
            If GaraQF Is Nothing Then
                Exit Sub
            End If
        End If

        ' Semifinal and final races are always loaded, whatever the checkboxes say.
        GaraSF = ApriGara(optSF_Singola.Checked, optSF_MD.Checked, txtSF_FileGara.Text, udSF_FileNumeroGara.Value, udSF_MultiGara.Value)
        If GaraSF Is Nothing Then
            Exit Sub
        End If

        GaraF = ApriGara(optF_Singola.Checked, optF_MD.Checked, txtF_FileGara.Text, udF_FileNumeroGara.Value, udF_MultiGara.Value)
        If GaraF Is Nothing Then
            Exit Sub
        End If

        ' Enables the category pickers of each optional phase to match its checkbox. The second
        ' and third qualification pickers follow chkQualificazione3Batterie instead.
        chkQualificazione3Batterie.Enabled = chkQualificazioni.Checked

        cmbCatQ1.Enabled = chkQualificazioni.Checked
        cmbCatQF1.Enabled = ChkQuarti.Checked
        cmbCatQF2.Enabled = ChkQuarti.Checked
        cmbCatQF3.Enabled = ChkQuarti.Checked
        cmbCatQF4.Enabled = ChkQuarti.Checked
        cmbCatQF5.Enabled = ChkQuarti.Checked
        cmbCatQF6.Enabled = ChkQuarti.Checked

        grpFile.Visible = False
        grpCategorie.Visible = True

        ' Refills every picker from the races just loaded, so going back and changing a file gives
        ' fresh lists.
        CaricaCategorie()
        AbilitaTasti()
    End Sub

    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click
        grpFile.Visible = True
        grpCategorie.Visible = False
        AbilitaTasti()
    End Sub

    ''' <summary>
    ''' Keeps the buttons in step with the visible step: Avanti only on the file step, Back and Fine
    ''' only on the category step.
    ''' </summary>
    Private Sub AbilitaTasti()
        If grpFile.Visible Then
            cmdAvanti.Enabled = True
            cmdBack.Enabled = False
            cmdFine.Enabled = False
        Else
            cmdAvanti.Enabled = False
            cmdBack.Enabled = True
            cmdFine.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an .og4 race file. On OK it writes the path and checks the phase's
    ''' single-file option, so ApriGara will load from that path.
    ''' </summary>
    Private Sub Apri(text As TextBox, rb As RadioButton)
        Dim Dialog As New OpenFileDialog
        Dialog.Filter = "Gara Obterex (*.og4)|*.og4"
        Dialog.ShowReadOnly = False
        Dialog.FileName = ""

        If Dialog.ShowDialog() = DialogResult.OK Then
            text.Text = Dialog.FileName
            rb.Checked = True
        End If
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested

    End Sub


    Private Sub cmdQ_Apri_Click(sender As System.Object, e As System.EventArgs) Handles cmdQ_Apri.Click
        Apri(txtQ_FileGara, optQ_Singola)
    End Sub

    Private Sub cmdQF_Apri_Click(sender As System.Object, e As System.EventArgs) Handles cmdQF_Apri.Click
        Apri(txtQF_FileGara, optQF_Singola)
    End Sub

    Private Sub cmdSF_Apri_Click(sender As System.Object, e As System.EventArgs) Handles cmdSF_Apri.Click
        Apri(txtSF_FileGara, optSF_Singola)
    End Sub

    Private Sub cmdF_Apri_Click(sender As System.Object, e As System.EventArgs) Handles cmdF_Apri.Click
        Apri(txtF_FileGara, optF_Singola)
    End Sub

    ''' <summary>
    ''' Enables the second and third qualification heats only when the three-heat option is on.
    ''' </summary>
    Private Sub chkQualificazione3Batterie_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkQualificazione3Batterie.CheckedChanged
        lblSelQ2.Enabled = chkQualificazione3Batterie.Checked
        lblSelQ3.Enabled = chkQualificazione3Batterie.Checked
        cmbCatQ2.Enabled = chkQualificazione3Batterie.Checked
        cmbCatQ3.Enabled = chkQualificazione3Batterie.Checked
    End Sub

    ''' <summary>
    ''' Chooses the source by precedence: single file first, then multiday race number, else the
    ''' current race. For example, with singola False and md True, udQ_MultiGara = 2 loads multiday
    ''' race 2, and the file path is ignored.
    ''' </summary>
    Private Function ApriGara(singola As Boolean, md As Boolean, file As String, numgara As Decimal, nummdgara As Decimal) As DatiGara
        If singola Then
            Return Helpers.Instance.CaricaGara(file, Convert.ToInt32(numgara))
        ElseIf md Then
            Return Helpers.Instance.CaricaGaraMD(Convert.ToInt32(nummdgara))
        Else
            Return Gara
        End If
    End Function

    ''' <summary>
    ''' Gives each heat picker the category list of its own phase's race.
    ''' </summary>
    Private Sub CaricaCategorie()
        CaricaCategorie(cmbCatQ1, GaraQ)
        CaricaCategorie(cmbCatQ2, GaraQ)
        CaricaCategorie(cmbCatQ3, GaraQ)

        CaricaCategorie(cmbCatQF1, GaraQF)
        CaricaCategorie(cmbCatQF2, GaraQF)
        CaricaCategorie(cmbCatQF3, GaraQF)
        CaricaCategorie(cmbCatQF4, GaraQF)
        CaricaCategorie(cmbCatQF5, GaraQF)
        CaricaCategorie(cmbCatQF6, GaraQF)

        CaricaCategorie(cmbCatSF1, GaraSF)
        CaricaCategorie(cmbCatSF2, GaraSF)
        CaricaCategorie(cmbCatSF3, GaraSF)

        CaricaCategorie(cmbCatFinale, GaraF)
    End Sub

    Private Sub CaricaCategorie(cmb As ComboBox, gara As DatiGara)
        ' Leaves the picker untouched when its phase race was not loaded, for example
        ' quarter-finals left unchecked.
        If gara Is Nothing Then
            Exit Sub
        End If

        ' Clearing first avoids duplicate entries when Avanti runs again. It also drops any
        ' earlier selection.
        cmb.Items.Clear()
        For Each categoria In gara.Categorie.Values
            cmb.Items.Add(categoria)
        Next
    End Sub

    Private Sub chkQualificazioni_CheckedChanged(sender As Object, e As EventArgs) Handles chkQualificazioni.CheckedChanged
        groupQ.Enabled = chkQualificazioni.Checked
    End Sub

    Private Sub ChkQuarti_CheckedChanged(sender As Object, e As EventArgs) Handles ChkQuarti.CheckedChanged
        GroupQF.Enabled = ChkQuarti.Checked
    End Sub

    ''' <summary>
    ''' Pre-fills later phases from the first qualification category by name. If its Nome is "M21",
    ''' the semifinal pickers look up "M21 SF1", "M21 SF2" and "M21 SF3", and the final looks up
    ''' "M21 Final". Quarter-finals are filled only when enabled.
    ''' </summary>
    Private Sub cmbSelQ1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCatQ1.SelectedIndexChanged
        Dim cat As DatiCategoria = cmbCatQ1.SelectedItem
        If cat Is Nothing Then
            Exit Sub
        End If

        If ChkQuarti.Checked Then
            CercaCategoria(cmbCatQF1, GaraQF, cat, "QF1")
            CercaCategoria(cmbCatQF2, GaraQF, cat, "QF2")
            CercaCategoria(cmbCatQF3, GaraQF, cat, "QF3")
            CercaCategoria(cmbCatQF4, GaraQF, cat, "QF4")
            CercaCategoria(cmbCatQF5, GaraQF, cat, "QF5")
            CercaCategoria(cmbCatQF6, GaraQF, cat, "QF6")
        End If

        CercaCategoria(cmbCatSF1, GaraSF, cat, "SF1")
        CercaCategoria(cmbCatSF2, GaraSF, cat, "SF2")
        CercaCategoria(cmbCatSF3, GaraSF, cat, "SF3")

        CercaCategoria(cmbCatFinale, GaraF, cat, "Final")
    End Sub

    Private Function CercaCategoria(cmb As ComboBox, gara As DatiGara, catQ As DatiCategoria, nome As String) As DatiCategoria
        ' A picker that already has a selection is left alone, so manual choices are never
        ' overwritten.
        If cmb.SelectedItem IsNot Nothing Then
            Return Nothing
        End If

        If catQ Is Nothing Then
            Return Nothing
        End If

        If gara Is Nothing Then
            Return Nothing
        End If

        ' Builds the name as the qualification category name, a space, then the heat suffix, and
        ' selects whatever GetCategoria returns.
        Dim categoria = gara.GetCategoria(String.Format("{0} {1}", catQ.Nome, nome))
        cmb.SelectedItem = categoria
        Return categoria
    End Function

    ''' <summary>
    ''' Checks the pickers in phase order and stops at the first empty one, so only one warning is
    ''' shown. Qualification heats 2 and 3 are required only with the three-heat option.
    ''' </summary>
    Private Sub cmdFine_Click(sender As Object, e As EventArgs) Handles cmdFine.Click
        If chkQualificazioni.Checked Then
            If Not CheckCat(cmbCatQ1, "Q1") Then
                Exit Sub
            End If

            If chkQualificazione3Batterie.Checked Then
                If Not CheckCat(cmbCatQ2, "Q2") Then
                    Exit Sub
                End If

                If Not CheckCat(cmbCatQ3, "Q3") Then
                    Exit Sub
                End If
            End If
        End If

        If ChkQuarti.Checked Then
            If Not CheckCat(cmbCatQF1, "QF1") Then
                Exit Sub
            End If

            If Not CheckCat(cmbCatQF2, "QF2") Then
                Exit Sub
            End If

            If Not CheckCat(cmbCatQF3, "QF3") Then
                Exit Sub
            End If

            If Not CheckCat(cmbCatQF4, "QF4") Then
                Exit Sub
            End If

            If Not CheckCat(cmbCatQF5, "QF5") Then
                Exit Sub
            End If

            If Not CheckCat(cmbCatQF6, "QF6") Then
                Exit Sub
            End If
        End If

        If Not CheckCat(cmbCatSF1, "SF1") Then
            Exit Sub
        End If
        If Not CheckCat(cmbCatSF2, "SF2") Then
            Exit Sub
        End If
        If Not CheckCat(cmbCatSF3, "SF3") Then
            Exit Sub
        End If
        If Not CheckCat(cmbCatFinale, "Final") Then
            Exit Sub
        End If

        Salva()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Function CheckCat(cmb As ComboBox, nome As String) As Boolean
        Dim categoria As DatiCategoria = cmb.SelectedItem
        If categoria Is Nothing Then
            ' The heat label is appended in parentheses after the translated prompt, with its full
            ' stops removed; for "QF1" the prompt ends in " (QF1)".
            nome = String.Format(" ({0})", nome)
            MessageBox.Show(LM.T("Selezionare la categoria da utilizzare.").Replace(".", "") & nome, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Copies every picker and race into a new DatiKhockoutStampa, including the pickers of
    ''' unchecked phases. The phase flags tell the consumer which of these values apply.
    ''' </summary>
    Private Sub Salva()
        Stampa = New DatiKhockoutStampa
        Stampa.CatFinale = cmbCatFinale.SelectedItem
        Stampa.CatQ1 = cmbCatQ1.SelectedItem
        Stampa.CatQ2 = cmbCatQ2.SelectedItem
        Stampa.CatQ3 = cmbCatQ3.SelectedItem
        Stampa.CatQF1 = cmbCatQF1.SelectedItem
        Stampa.CatQF2 = cmbCatQF2.SelectedItem
        Stampa.CatQF3 = cmbCatQF3.SelectedItem
        Stampa.CatQF4 = cmbCatQF4.SelectedItem
        Stampa.CatQF5 = cmbCatQF5.SelectedItem
        Stampa.CatQF6 = cmbCatQF6.SelectedItem
        Stampa.CatSF1 = cmbCatSF1.SelectedItem
        Stampa.CatSF2 = cmbCatSF2.SelectedItem
        Stampa.CatSF3 = cmbCatSF3.SelectedItem
        Stampa.GaraFinali = GaraF
        Stampa.GaraQualificazione = GaraQ
        Stampa.GaraQuarti = GaraQF
        Stampa.GaraSemifinali = GaraSF
        ' The stored flag is the inverse of the quarter-finals checkbox.
        Stampa.NoQuarti = Not ChkQuarti.Checked
        Stampa.Qualificazione3Batterie = chkQualificazione3Batterie.Checked
        Stampa.StampaCompletaConQualificazioni = chkQualificazioni.Checked
    End Sub
End Class
