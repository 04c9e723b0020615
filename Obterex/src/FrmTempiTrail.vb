' Dialog for the current race's trail settings: a maximum trail time and two error penalties, one
' of them for relays. Load translates the form and fills three up-down controls from the race. The
' race data changes only when OK writes the control values back.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class FrmTempiTrail

    ''' <summary>
    ''' The race is fetched from the engine singleton on every access, so edits land on whichever
    ''' race is current at that moment.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        Me.Gara.TempoTrailMAX = Me.udMAX.Value
        Me.Gara.PenalitaTrailERR = Me.udERR.Value
        Me.Gara.PenalitaTrailRelayERR = Me.udERR_R.Value
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmTempiTrail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Module1.LM.Translate(Me)
        Me.udMAX.Value = Me.Gara.TempoTrailMAX
        Me.udERR.Value = Me.Gara.PenalitaTrailERR
        Me.udERR_R.Value = Me.Gara.PenalitaTrailRelayERR
    End Sub


    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

    End Sub
End Class
