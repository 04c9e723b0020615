' Prints Dymo labels for the athletes of the current race, picking them all or by bib range,
' category or club, and sorting them in the chosen order. CmdStampa_Click validates the chosen
' filter, then calls GetAtleti. GetAtleti copies the filter values into the form fields Min, Max
' and Categoria, then asks AddAtleta about each athlete, so those fields must be set before
' AddAtleta runs. Societa is set only by the club dialog. The finished list goes to
' Stampa.StampaEtichette with the offsets and layout options.
Imports Obterex.Engine
Friend Class FrmEtichetteDymo
    ''' <summary>
    ''' Bounds of the bib filter. They are set in GetAtleti on each print and read by AddAtleta;
    ''' they keep their last values between prints.
    ''' </summary>
    Dim Min As Integer = 0
    Dim Max As Integer = 0
    ''' <summary>
    ''' Set only when the category option is chosen; left Nothing otherwise.
    ''' </summary>
    Dim Categoria As Dati.DatiCategoria = Nothing
    ''' <summary>
    ''' Filled only when the club dialog returns OK, so it stays Nothing until a club has been
    ''' picked.
    ''' </summary>
    Dim Societa As Dati.DatiSocieta = Nothing

    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    Private Sub CmdSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSocieta.Click
        Dim mFrmSocieta As New FrmSocietaEx()
        If mFrmSocieta.ShowDialog() = DialogResult.OK Then
            ' The club is stored only on OK; a cancelled dialog leaves any earlier choice in
            ' place.
            TxtSocieta.Text = mFrmSocieta.Societa.ToString()
            Societa = mFrmSocieta.Societa
        End If
    End Sub

    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
        ' Societa must be set before AddAtleta reads Societa.Codice in club mode.
        If OptSocieta.Checked And (Societa Is Nothing) Then
            MsgBox(LM.T("Selezionare una società."), MsgBoxStyle.Information, "Obterex")
            Exit Sub
        End If

        If OptPettorale.Checked Then
            ' The ordering check runs before either bound is checked as a valid number.
            If (Evnovo.Utils.Instance.ConvertTo(TxtPettoraleMin.Text, Integer.MaxValue) > Evnovo.Utils.Instance.ConvertTo(TxtPettoraleMax.Text, Integer.MinValue)) Then
                MsgBox(LM.T("Controllare i dati pettorale."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If

            If (String.IsNullOrEmpty(TxtPettoraleMin.Text) OrElse Not Evnovo.Utils.Instance.IsValidNumber(TxtPettoraleMin.Text)) Then
                MsgBox(LM.T("Inserire codice pettorale valido (Min)."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If

            If (String.IsNullOrEmpty(TxtPettoraleMax.Text) OrElse Not Evnovo.Utils.Instance.IsValidNumber(TxtPettoraleMax.Text)) Then
                MsgBox(LM.T("Inserire codice pettorale valido (Max)."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
        End If
        If optCategoria.Checked Then
            If cmbCategoria.SelectedIndex < 0 Then
                MsgBox(LM.T("Selezionare categoria."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
        End If

        Dim list As List(Of Dati.DatiAtleta) = GetAtleti()
        ' An empty selection stops here, so the printer is never called with no labels.
        If list.Count <= 0 Then
            MessageBox.Show(LM.T("Nessun atleta da stampare"), LM.T("Stampa"), MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
            Exit Sub
        End If

        ' IIf returns Object, hence the CType: Piccola when OptPiccola is checked, otherwise
        ' Grande. The X/Y spinner values become Single offsets.
        Stampa.Instance.StampaEtichette(list, CType(udX.Value, Single), CType(udY.Value, Single), chkStampaPercorso.Checked, CType(IIf(OptPiccola.Checked, TipoEtichettaDymo.Piccola, TipoEtichettaDymo.Grande), TipoEtichettaDymo), Me.chkStampaPercorsoInAlto.Checked)

    End Sub

    Private Sub FrmEtichetteDymo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        ' The route checkbox is shown only for multi-route races, where it defaults to the saved
        ' option. Otherwise it is forced off, so it never reaches the printer as true.
        If Gara.MultiPercorso Then
            chkStampaPercorso.Checked = MyEngine.Instance.Opzioni.StampaPercorso
            chkStampaPercorso.Visible = True
        Else
            chkStampaPercorso.Checked = False
            chkStampaPercorso.Visible = False
        End If
        cmbCategoria.Items.Clear()
        ' The combo holds the category objects themselves, so GetAtleti can cast SelectedItem back
        ' to DatiCategoria.
        For Each c As Dati.DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(c)
        Next
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1174")
    End Sub

    Private Function GetAtleti() As List(Of Dati.DatiAtleta)
        If OptPettorale.Checked Then
            Min = Evnovo.Utils.Instance.ConvertTo(TxtPettoraleMin.Text, 0)
            Max = Evnovo.Utils.Instance.ConvertTo(TxtPettoraleMax.Text, 0)
        End If
        If optCategoria.Checked Then
            Categoria = CType(cmbCategoria.SelectedItem, Dati.DatiCategoria)
        End If
        Dim mList As New List(Of Dati.DatiAtleta)
        For Each a As Dati.DatiAtleta In Gara.Atleti.Values
            If Me.AddAtleta(a) Then
                mList.Add(a)
            End If
        Next

        ' If no order option is checked, the list keeps the enumeration order of
        ' Gara.Atleti.Values.
        If optOrdinePettorale.Checked Then
            mList.Sort(New Compare.OrdinaPettorale())
        ElseIf optOrdineSocieta.Checked Then
            mList.Sort(New Compare.OrdinaPerSocieta)
        ElseIf optOrdineTempo.Checked Then
            mList.Sort(New Compare.OrdinaTempiGriglia())
        ElseIf optOrdineCategoria.Checked Then
            mList.Sort(New Compare.OrdinaPerCategoria)
        End If

        Return mList
    End Function

    Private Function AddAtleta(ByVal at As Dati.DatiAtleta) As Boolean
        If OptTutte.Checked Then
            Return True
        Else
            If OptPettorale.Checked Then
                ' The range is inclusive: with Min 10 and Max 20, bibs 10 and 20 pass and 21
                ' fails.
                If Not (at.Pettorale < Min OrElse at.Pettorale > Max) Then
                    Return True
                End If
            ElseIf optCategoria.Checked Then
                ' Category matches compare the athlete's category string with the category's Nome.
                If at.Categoria = Categoria.Nome Then
                    Return True
                End If
            ElseIf OptSocieta.Checked Then
                ' A club matches only when both its code and its nation are equal, so the same
                ' code in another nation is excluded.
                If (at.CodiceSocieta = Societa.Codice AndAlso at.NazioneSocieta = Societa.Nazione) Then
                    Return True
                End If
            End If
            ' Reached when the chosen filter does not match, or when no filter option is checked.
            Return False
        End If
    End Function

    Private Sub chkStampaPercorso_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStampaPercorso.CheckedChanged
        ' Printing the route at the top only makes sense when the route is printed. The Checked
        ' assignments in Load also raise this handler and keep the two boxes in step.
        chkStampaPercorsoInAlto.Enabled = chkStampaPercorso.Checked
    End Sub
End Class
