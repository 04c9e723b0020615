' Edits the main race's description, club name and start and end dates directly on the engine's
' current project. On load the stored values are copied into the controls. On OK each field is
' checked for emptiness, the values are written back, the race is marked as a new file and the
' dialog closes with OK.
Imports Evnovo.Vb
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmModificaEvento

    ''' <summary>
    ''' Looked up on every access, so each read and write goes to whatever project the engine holds
    ''' at that moment.
    ''' </summary>
    Private ReadOnly Property Gara As DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The checks stop at the first empty field, so nothing is written until all four pass.
        If TxtDescrizione.Text = "" Then
            MsgBox(LM.T("Non è stata inserita nessuna descrizione dell'evento."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Obterex")
            Exit Sub
        End If
        If txtSocieta.Text = "" Then
            MsgBox(LM.T("Non è stata inserita il nome società."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Obterex")
            Exit Sub
        End If
        If txtDataGara.Text = "" Then
            MsgBox(LM.T("Non è stata inserita la data di inizio."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Obterex")
            Exit Sub
        End If

        If txtDataGaraFine.Text = "" Then
            MsgBox(LM.T("Non è stata inserita la data di fine."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Obterex")
            Exit Sub
        End If

        Gara.DescrizioneGara = TxtDescrizione.Text
        Gara.Societa = txtSocieta.Text
        Gara.DataGara = txtDataGara.Value
        Gara.DataGaraFine = txtDataGaraFine.Value
        Gara.StatoGara = Enums.TypeStatoGara.FileNuovo

        DialogResult = DialogResult.OK
    End Sub

    Private Sub FrmModificaEvento_Load(sender As Object, e As EventArgs) Handles Me.Load

        LM.Translate(Me)
        TxtDescrizione.Text = Gara.DescrizioneGara
        txtSocieta.Text = Gara.Societa
        ' Dates in 1980 or earlier count as unset and leave the picker at its default; an
        ' unassigned DateTime (year 1) is skipped this way.
        If Gara.DataGara.Year > 1980 Then txtDataGara.Value = Gara.DataGara
        If Gara.DataGaraFine.Year > 1980 Then txtDataGaraFine.Value = Gara.DataGaraFine
    End Sub

    Private Sub FrmModificaEvento_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1111")
    End Sub

End Class
