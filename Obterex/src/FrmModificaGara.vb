Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Race information of the project's current race: a new one (File → Nuovo, IOF import) or the
''' open one (Pre-Gara → Informazioni Gara).
''' </summary>
Public Class FrmModificaGara

    Private ReadOnly Progetto As DatiProgetto

    ' The timing systems of FrmPunzonatura, written to the race with the rest on Ok.
    Private Sistema As TypeSistema
    Private TOETouch As Boolean
    Private SoloTempo As Boolean

    Public Sub New(ByVal progetto As DatiProgetto)
        InitializeComponent()
        Me.Progetto = progetto
    End Sub

    Private ReadOnly Property Gara As DatiGara
        Get
            Return Progetto.Gara
        End Get
    End Property

    Private Sub FrmModificaGara_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each tipo As TypeGara In [Enum].GetValues(GetType(TypeGara))
            cmbTipoGara.Items.Add(tipo)
        Next
        For Each tipo As GrigliaType In [Enum].GetValues(GetType(GrigliaType))
            cmbTipoGriglia.Items.Add(tipo)
        Next
        TxtDescrizione.Text = Gara.DescrizioneGara
        txtSocieta.Text = Gara.Societa
        txtLuogo.Text = Gara.Luogo
        ' Dates from 1980 or earlier count as unset and leave the picker on today.
        If Gara.DataGara.Year > 1980 Then txtDataGara.Value = Gara.DataGara
        cmbTipoGara.SelectedItem = Gara.TipoGara
        chkOneManRelay.Checked = Gara.OneManRelay
        chkScoreTeam.Checked = Gara.ScoreTeam
        txtPartenza.Text = Engine.Utils.Instance.TsToString(Gara.TempoPartenza)
        txtTempoMassimo.Text = Engine.Utils.Instance.TsToString(Gara.TempoMassimo)
        cmbTipoGriglia.SelectedItem = Gara.TipoGriglia
        Sistema = Gara.Sistema
        TOETouch = Gara.TOETouch
        SoloTempo = Gara.TrailSoloTempo
    End Sub

    Private Sub cmdPunzonatura_Click(sender As Object, e As EventArgs) Handles cmdPunzonatura.Click
        Dim frm As New FrmPunzonatura(Sistema, TOETouch, SoloTempo)
        If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Sistema = frm.SistemaTempi
        TOETouch = frm.SistemaPre = TypeSistemaEx.ToeTouch
        ' Answers not punched on the timing system leave it the race time only.
        SoloTempo = frm.SistemaPre = TypeSistemaEx.Nessuno OrElse TOETouch
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If TxtDescrizione.Text.Trim = "" Then
            MsgBox(LM.T("Non è stata inserita nessuna descrizione della gara."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Obterex")
            Exit Sub
        End If
        If Not Engine.Utils.Instance.IsValidStringTs(txtPartenza.Text) OrElse Not Engine.Utils.Instance.IsValidStringTs(txtTempoMassimo.Text) Then
            MsgBox(LM.T("Tempo non valido."), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Obterex")
            Exit Sub
        End If

        ' Every check runs before any write, so a rejected entry leaves the race unchanged.
        Gara.DescrizioneGara = TxtDescrizione.Text.Trim
        Gara.Societa = txtSocieta.Text
        Gara.Luogo = txtLuogo.Text
        Gara.DataGara = txtDataGara.Value.Date
        If cmbTipoGara.SelectedItem IsNot Nothing Then Gara.TipoGara = CType(cmbTipoGara.SelectedItem, TypeGara)
        Gara.OneManRelay = chkOneManRelay.Checked
        Gara.ScoreTeam = chkScoreTeam.Checked
        Gara.TempoPartenza = Engine.Utils.Instance.StringToTs(txtPartenza.Text)
        Gara.TempoMassimo = Engine.Utils.Instance.StringToTs(txtTempoMassimo.Text)
        If cmbTipoGriglia.SelectedItem IsNot Nothing Then Gara.TipoGriglia = CType(cmbTipoGriglia.SelectedItem, GrigliaType)
        Gara.Sistema = Sistema
        Gara.TOETouch = TOETouch
        Gara.TrailSoloTempo = SoloTempo
        ' A new race is ready for its courses once its information is in.
        If Gara.StatoGara < TypeStatoGara.FileNuovo Then Gara.StatoGara = TypeStatoGara.FileNuovo

        DialogResult = DialogResult.OK
    End Sub

End Class
