' Lets the user move the shared race's phase back and forth and force the race to close with a
' chosen classification for runners still out. On load it reads the current phase, checks the
' matching option and disables options and controls that don't fit that phase. The closing tab is
' enabled only during the start phase. The main OK writes the chosen phase back and marks the file
' modified through frmMain. The closing OK asks for confirmation and passes the selected mode to
' frmMain.ForzaChiusura. The three info buttons only explain each closing mode.
Imports Obterex.Engine.Enums

Friend Class FrmOpzioni
    ''' <summary>
    ''' Reads the race from the engine instance on every access, so reads and writes always go to
    ''' the engine's current race.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    '''''''''''OPZIONI
    Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Close()
    End Sub
    '''''''''''OPZIONI
    Private Sub CmdChiusuraAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdChiusuraAnnulla.Click
        Close()
    End Sub
    Private Sub CmdDIS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDIS.Click
        MsgBox(LM.T("La gara viene chiusa e gli atleti che risultano ancora in gara vengono classificati come DI (Disperso). Nella classifica finale gli atleti non vengono visualizzati."), MsgBoxStyle.Information, LM.T("Forza Chiusura"))
    End Sub

    Private Sub CmdFTM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFTM.Click
        MsgBox(LM.T("La gara viene chiusa e gli atleti che risultano ancora in gara vengono classificati come FT (Fuori Tempo Massimo). Nella classifica finale gli atleti vengono visualizzati."), MsgBoxStyle.Information, LM.T("Forza Chiusura"))
    End Sub

    Private Sub cmdNP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNP.Click
        MsgBox(LM.T("La gara viene chiusa e gli atleti che risultano ancora in gara vengono classificati come NP (Non Partiti). Nella classifica finale gli atleti non vengono visualizzati, mentre vengono inseriti nei file per la FISO."), MsgBoxStyle.Information, LM.T("Forza Chiusura"))
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim ris As Short

        ' Each option is tested with its own If rather than ElseIf, so if several were checked the
        ' last one in this order would win. The insertion phase is applied only after the user
        ' confirms that the grid must be rebuilt.
        If OptInserimento.Checked = True Then
            ris = MsgBox(LM.T("Griglia già creata. Se si vogliono modificare i percorsi,") & vbCr & LM.T("le categorie e gli atleti occorrerà rielaborare la griglia.") & vbCr & LM.T("Continuare?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Obterex")
            If ris = MsgBoxResult.Yes Then
                Gara.StatoGara = TypeStatoGara.AtletiInseriti
            End If
        End If

        If OptPregara.Checked = True Then
            Gara.StatoGara = TypeStatoGara.Griglie
        End If

        If OptPreGaraChiuso.Checked = True Then
            Gara.StatoGara = TypeStatoGara.PreGaraChiuso
        End If

        If OptPartenza.Checked = True Then
            Gara.StatoGara = TypeStatoGara.Partenza
        End If

        If OptGaraChiusa.Checked = True Then
            Gara.StatoGara = TypeStatoGara.GaraCHiusa
            frmMain.Instance.ModificaFile()
        End If

        ' Runs even when the user declined at the prompt above, so the file is marked modified and
        ' the form closes without any change of phase.
        frmMain.Instance.ModificaFile()
        Close()
    End Sub

    Private Sub CmdOkChiusura_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOkChiusura.Click
        Dim ris As Short
        ' Stays False when the user declines or picks no mode, which keeps the form open so the
        ' user can choose again.
        Dim giaFatto As Boolean = False
        ris = MsgBox(LM.T("Forzare la chiusura della gara?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, LM.T("Forza Chiusura"))
        If ris = MsgBoxResult.Yes Then

            ' The first checked mode in the order FTM, DIS, NP is used. NP maps to
            ' TypeSituazione.NPA.
            If OptFTM.Checked = True Then
                frmMain.ForzaChiusura(TypeSituazione.FTM)
                giaFatto = True
            ElseIf OptDIS.Checked = True Then
                frmMain.ForzaChiusura(TypeSituazione.DIS)
                giaFatto = True
            ElseIf optNP.Checked = True Then
                frmMain.ForzaChiusura(TypeSituazione.NPA)
                giaFatto = True
            Else
                MsgBox(LM.T("Nessuna Modalità Selezionata."), MsgBoxStyle.Information, LM.T("Forza Chiusura"))
            End If

        End If
        If giaFatto = True Then
            Close()
        End If
    End Sub

    Private Sub FrmOpzioni_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)
        ' Disabled by default and re-enabled only in the Partenza branch below. In any phase these
        ' branches don't match, nothing is pre-checked and every option stays enabled.
        CartellaChiusura.Enabled = False

        ' In the grid phase the later phases and the FTM and DIS modes are disabled. optNP is not
        ' disabled here.
        If Gara.StatoGara = TypeStatoGara.Griglie Then
            OptPregara.Checked = True
            OptPreGaraChiuso.Enabled = False
            OptPartenza.Enabled = False
            OptGaraChiusa.Enabled = False
            OptFTM.Enabled = False
            OptDIS.Enabled = False
            CmdOkChiusura.Enabled = False
        End If

        If Gara.StatoGara = TypeStatoGara.PreGaraChiuso Then
            OptPreGaraChiuso.Checked = True
            OptPartenza.Enabled = False
            OptGaraChiusa.Enabled = False
            OptFTM.Enabled = False
            OptDIS.Enabled = False
            CmdOkChiusura.Enabled = False
        End If

        If Gara.StatoGara = TypeStatoGara.Partenza Then
            OptPartenza.Checked = True
            OptGaraChiusa.Enabled = False
            CartellaChiusura.Enabled = True
        End If

        ' The closing tab is already disabled from above. These lines also turn off its modes and
        ' its OK button in the closed phase.
        If Gara.StatoGara = TypeStatoGara.GaraCHiusa Then
            OptFTM.Enabled = False
            OptDIS.Enabled = False
            CmdOkChiusura.Enabled = False
            OptGaraChiusa.Checked = True
        End If

    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Picks the help topic from the selected tab: index 0 opens "1015", and any other tab
        ' opens "1026".
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, IIf(Cartella.SelectedIndex = 0, "1015", "1026"))
    End Sub

End Class
