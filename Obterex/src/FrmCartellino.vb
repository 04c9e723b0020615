''' <summary>
''' Lets the user choose which athletes get a competitor card printed: all of them, one club, a bib
''' range or one category. The choice is then passed to frmMain.StampaEtichette. A club comes from a
''' FrmSocietaEx dialog and is held in the Societa field, and categories are loaded into
''' cmbCategoria from the current race on Load. Printing first validates the chosen mode, then shows
''' FrmWait, and calls frmMain.Instance.ResetWaitForm once the print call returns.
''' </summary>
Friend Class FrmCartellino

    ''' <summary>
    ''' Read from MyEngine.Instance on every access, so it reflects whichever race is loaded at Load
    ''' or print time.
    ''' </summary>
    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
   

    ''' <summary>
    ''' Stays Nothing until the club dialog closes with OK; club mode refuses to print while it is
    ''' Nothing.
    ''' </summary>
    Dim Societa As Engine.Dati.DatiSocieta = Nothing

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    Private Sub CmdSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSocieta.Click
        Dim Frm As New FrmSocietaEx

        ' Only OK updates both the textbox and the field, so cancelling keeps the previous club.
        If Frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TxtSocieta.Text = Frm.Societa.ToString
            Societa = Frm.Societa
        End If
        Frm.Dispose()

    End Sub

    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
        Dim Continua As Boolean

        Continua = True

        ' Continua gathers the validation result, and most later checks test it so that only the
        ' first problem is reported.
        If Not OptTutte.Checked And Not OptSocieta.Checked And Not OptPettorale.Checked And Not Me.optCategoria.Checked Then
            MsgBox(LM.T("Selezionare un opzione di stampa."), MsgBoxStyle.Information, "Obterex")
            Continua = False
        End If

        If OptSocieta.Checked And Societa Is Nothing And Continua Then
            MsgBox(LM.T("Selezionare una società."), MsgBoxStyle.Information, "Obterex")
            Continua = False
        End If

        If OptPettorale.Checked Then
            ' Runs only when both bib fields are filled: min "20" and max "10" gives 20 > 10 and
            ' fails, and non-numeric text fails too. Empty fields are caught by the two checks
            ' below.
            If Continua AndAlso TxtPettoraleMin.Text <> "" AndAlso TxtPettoraleMax.Text <> "" AndAlso (Not IsNumeric(TxtPettoraleMin.Text) OrElse Not IsNumeric(TxtPettoraleMax.Text) OrElse Int(TxtPettoraleMin.Text) > Int(TxtPettoraleMax.Text)) Then
                MsgBox(LM.T("Controllare i dati pettorale."), MsgBoxStyle.Information, "Obterex")
                Continua = False
            End If
            If TxtPettoraleMin.Text = "" And Continua Then
                MsgBox(LM.T("Inserire codice pettorale."), MsgBoxStyle.Information, "Obterex")
                Continua = False
            End If
            If TxtPettoraleMax.Text = "" And Continua Then
                MsgBox(LM.T("Inserire codice pettorale."), MsgBoxStyle.Information, "Obterex")
                Continua = False
            End If
        End If

        If Me.optCategoria.Checked Then
            If cmbCategoria.SelectedIndex < 0 Then
                MsgBox(LM.T("Selezionare categoria."), MsgBoxStyle.Information, "Obterex")
                Continua = False
            End If
        End If

        ' Only full-size cards for more than 100 athletes ask for confirmation; cancelling returns
        ' before the wait form is shown.
        If OptTutte.Checked AndAlso Gara.Atleti.Count > 100 AndAlso chkCartellinoRidotto.Checked = False Then
            If (MsgBox(LM.T("La stampa di tutti gli atleti potrebbere metterci più tempo, continuare?"), MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Obterex")) <> MsgBoxResult.Ok Then Return
        End If
        FrmWait.Show()
        ' Lets the wait form paint before the print call occupies the UI thread.
        Application.DoEvents()

        If Continua Then
            ' Each mode passes only its own selector (club object, bib min/max, or category item)
            ' and Nothing or 0 for the others.
            If OptTutte.Checked Then
                frmMain.StampaEtichette(TipoEtichetta.Cartellino, TipoModalitaEtichetta.Tutte, Nothing, Nothing, Nothing, 0, False, Nothing, chkStampaQR.Checked, chkCartellinoRidotto.Checked, chkStampaCodiceLanterne.Checked)

            End If
            If OptSocieta.Checked Then
                frmMain.StampaEtichette(TipoEtichetta.Cartellino, TipoModalitaEtichetta.Societa, Nothing, Societa, Nothing, 0, False, Nothing, chkStampaQR.Checked, chkCartellinoRidotto.Checked, chkStampaCodiceLanterne.Checked)

            End If
            If OptPettorale.Checked Then
                frmMain.StampaEtichette(TipoEtichetta.Cartellino, TipoModalitaEtichetta.Pettorali, Nothing, Nothing, Int(TxtPettoraleMin.Text), Int(TxtPettoraleMax.Text), False, Nothing, chkStampaQR.Checked, chkCartellinoRidotto.Checked, chkStampaCodiceLanterne.Checked)
            End If
            If Me.optCategoria.Checked Then
                frmMain.StampaEtichette(TipoEtichetta.Cartellino, TipoModalitaEtichetta.Categoria, Nothing, Nothing, Nothing, 0, False, Me.cmbCategoria.SelectedItem, chkStampaQR.Checked, chkCartellinoRidotto.Checked, chkStampaCodiceLanterne.Checked)
            End If

        End If

        frmMain.Instance.ResetWaitForm()

    End Sub

    Private Sub FrmCartellino_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, Me.ToolTip1)

        Dim cat As Engine.Dati.DatiCategoria

        cmbCategoria.Items.Clear()
        ' The combo holds DatiCategoria objects, so SelectedItem can be passed straight to the
        ' category print.
        For Each cat In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next

    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1023")
    End Sub

    Private Sub chkCartellinoRidotto_CheckedChanged(sender As Object, e As EventArgs) Handles chkCartellinoRidotto.CheckedChanged
        ' The lantern-code option is usable only with the reduced card.
        Me.chkStampaCodiceLanterne.Enabled = Me.chkCartellinoRidotto.Checked
    End Sub

End Class
