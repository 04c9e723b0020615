' Edits the race's start time offset. On load, the stored offset's hours, minutes and seconds and
' its sign fill the controls. On OK, those values are written back, the user is asked whether to
' recalculate arrival times only when the race is in its start state, and the file is always
' marked modified.
Option Strict Off
Option Explicit On

Imports Obterex.Engine

Friend Class FrmTempoPartenza

    Private ReadOnly Property Gara As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

	Private Sub cmdAnnulla_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdAnnulla.Click
		Me.Close()
	End Sub

	Private Sub CmdAzzera_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdAzzera.Click
		txtOra.Value = 0
		txtMin.Value = 0
		txtSec.Value = 0
	End Sub
    Private Sub cmdOk_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdOk.Click
        Gara.SfasamentoPositivo = OptPiu.Checked

        Gara.TempoSfasamentoPartenza = New TimeSpan(CInt(txtOra.Value), CInt(txtMin.Value), CInt(txtSec.Value))

        ' 7 equals MsgBoxResult.No, so outside the start state no question is asked and the times
        ' are not recalculated.
        Dim rispTempiIn As Short = 7
        If (Gara.StatoGara = Enums.TypeStatoGara.Partenza) Then
            rispTempiIn = MsgBox(LM.T("Ricalcolare i tempi di arrivo?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Tempo Partenza"))
        End If
        If rispTempiIn = MsgBoxResult.Yes Then
            frmMain.Instance.RicalcolaTempi()
        End If
        frmMain.Instance.ModificaFile()
        Me.Close()
    End Sub
    Private Sub FrmTempoPartenza_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        LM.Translate(Me, Me.ToolTip1)

        ' Only the Hours, Minutes and Seconds parts are shown, so whole days in the stored offset
        ' are not displayed; for example, 1.02:00:00 loads as 2 hours.
        txtOra.Value = Gara.TempoSfasamentoPartenza.Hours
        txtMin.Value = Gara.TempoSfasamentoPartenza.Minutes
        txtSec.Value = Gara.TempoSfasamentoPartenza.Seconds
        OptPiu.Checked = Gara.SfasamentoPositivo
        OptMeno.Checked = Not Gara.SfasamentoPositivo
    End Sub
    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1041")
    End Sub
End Class
