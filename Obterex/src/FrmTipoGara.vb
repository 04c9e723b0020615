''' <summary>
''' Dialog choosing a single-day or multi-day project: OK stores MultiDays unless optOneDay is
''' checked; the public TipoProgetto field keeps its SingleDay default until OK is clicked.
''' </summary>
Public Class FrmTipoGara
    Public TipoProgetto As Engine.Enums.TypeProgetto = Engine.Enums.TypeProgetto.SingleDay

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If optOneDay.Checked Then
            Me.TipoProgetto = Engine.Enums.TypeProgetto.SingleDay
        Else
            Me.TipoProgetto = Engine.Enums.TypeProgetto.MultiDays
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmTipoGara_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Module1.LM.Translate(Me)
    End Sub
End Class
