' Builds the GSS start grids for the current race. On load it clears vacant requests, checks that
' athletes' nations hold region codes and suggests a gap in minutes from the region count. On OK
' it warns if the gap exceeds that count, then creates the grids and keeps the returned errors for
' the caller.
Option Explicit On
Imports Obterex.Engine.Dati

Public Class FrmGriglieGSS
    ''' <summary>
    ''' Set only when OK is confirmed, so it stays Nothing if the dialog is cancelled.
    ''' </summary>
    Public Errori As List(Of DatiErrore)
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Regioni is the count stored during Load.
        If Me.Regioni < Me.udDistacco.Value Then
            If MessageBox.Show(LM.T("I minuti di distacco sono maggiori del numero di regioni presenti, potrebbero essere creati parecchi spazi liberi. Continuare lo stesso?"), LM.T("Griglie CS"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If
        Dim gr As New Engine.Helpers.GrigliaGSS(Gara)
        Errori = gr.CreaGriglie(Convert.ToInt32(udDistacco.Value))
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Regioni As Integer
    Private Sub FrmGriglieGSS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        Gara.CancellaVacantiRichiesta()
        Dim g As New Engine.Helpers.GrigliaGSS(Gara)
        If Not g.VerificaRegioni Then
            MessageBox.Show("Impossibile creare la griglia GSS: Impostare le nazioni degli atleti con i codici delle regioni.", LM.T("Griglie CS"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Ends the dialog with Cancel when regions are missing.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Dim statRegioni = g.StatisticheRegioni
            lblRegioniTrovate.Text = statRegioni.Count
            Me.Regioni = statRegioni.Count
            ' The suggestion grows with the region count: 4 gives 1, 12 gives 7, and 20 or more
            ' gives 15.
            Select Case statRegioni.Count
                Case Is < 6
                    udDistacco.Value = 1
                Case Is < 20
                    udDistacco.Value = CDec(statRegioni.Count - 5)
                Case Else
                    udDistacco.Value = 15
            End Select
            lblSuggerito.Text = CStr(udDistacco.Value)
        End If
    End Sub
    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1130")
    End Sub
End Class
