' Shifts, for every athlete in the current race, each split time recorded at one chosen control
' code by a fixed offset, either added or subtracted. The offset is the hour, minute and second of
' a time picker, which is set to zero when the form loads. Each run reports how many split times
' it changed.
Imports Evnovo
Imports Evnovo.Vb
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmCambiaTempoPunto
    Private Modificato As Boolean = False

    ''' <summary>
    ''' Read from the engine instance on every access, so edits below change the shared race data
    ''' directly.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        Dim nCodice As Integer
        Dim sfasa As TimeSpan
        Dim punto As Integer, conta As Integer

        ' Non-numeric text converts to -1, which the check below rejects.
        nCodice = Evnovo.Utils.Instance.ConvertTo(txtPunto.Text, -1)
        If nCodice < 0 Then
            MessageBox.Show(LM.T("Selezionare un codice valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only the picker's time of day is used; its date part is ignored.
        sfasa = New TimeSpan(dtSfasaPartenza.Value.Hour, dtSfasaPartenza.Value.Minute, dtSfasaPartenza.Value.Second)
        conta = 0
        For Each atleta As DatiAtleta In Gara.Atleti.Values
            For punto = 0 To atleta.NumeroPunti - 1
                If atleta.CodicePunto(punto) <> nCodice Then Continue For
                conta += 1

                If optPiu.Checked Then atleta.TempoSplit(punto) = atleta.TempoSplit(punto).Add(sfasa) Else atleta.TempoSplit(punto) = atleta.TempoSplit(punto).Subtract(sfasa)
                ' A subtraction that goes below zero is moved
                ' forward 12 hours, e.g. 01:00 minus 03:00 gives -02:00, which becomes 10:00.
                If atleta.TempoSplit(punto) < TimeSpan.Zero Then atleta.TempoSplit(punto) = atleta.TempoSplit(punto).Add(New TimeSpan(12, 0, 0))
                ' Hours is the hours component, not total hours, so only values whose hour is 13
                ' or more wrap back, e.g. 10:00 plus 03:00 gives 13:00, which becomes 01:00.
                If atleta.TempoSplit(punto).Hours > 12 Then atleta.TempoSplit(punto) = atleta.TempoSplit(punto).Add(New TimeSpan(-12, 0, 0))

            Next punto
        Next atleta

        MessageBox.Show(LM.T("Modificati '{0}' tempi.", conta), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Modificato = True
    End Sub

    Private Sub FrmCambiaTempoPunto_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        dtSfasaPartenza.Value = New DateTime(2000, 1, 1, 0, 0, 0)
    End Sub
End Class
