' Edits two trail flags of the currently open race. On load, the checkboxes are filled from the
' race, and each checkbox change writes straight back to the race object.
Imports Obterex.Engine.Dati

Public Class frmTrailRisposte

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmTrailRisposte_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' Setting Checked here fires the CheckedChanged handlers, which write the same values back
        ' to the race.
        Me.chkRisposteTempo.Checked = Gara.TrailNonCompilareRisposteTempo
        Me.chkNonCompilare.Checked = Gara.TrailNonCompilare
    End Sub

    Private Sub chkNonCompilare_CheckedChanged(sender As Object, e As EventArgs) Handles chkNonCompilare.CheckedChanged
        Gara.TrailNonCompilare = chkNonCompilare.Checked
    End Sub

    Private Sub chkRisposteTempo_CheckedChanged(sender As Object, e As EventArgs) Handles chkRisposteTempo.CheckedChanged
        Gara.TrailNonCompilareRisposteTempo = Me.chkRisposteTempo.Checked
    End Sub
End Class
