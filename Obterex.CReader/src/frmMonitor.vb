' Shows a station monitor made of labels for the current unloading record, a station state line
' and a traffic-light control. SetScarico fills the record labels. When the main form's
' PulisciMonitor setting is on, it also restarts Timer1. The timer's tick then blanks everything
' except the station state and stops itself, so the display clears once after each record.
Imports Obterex.Engine

Public Class frmMonitor

    Public Sub Clear()
        lblNoleggio.Text = ""
        lblNome.Text = ""
        lblSituazioneOK.Text = ""
        lblErrore.Text = ""
        lblSocieta.Text = ""
        lblTempo.Text = ""
        lblStatoStazione.Text = ""
    End Sub

    Public Sub SetStop()
        ' Clear runs first so that only the STOP text remains on screen.
        Clear()
        lblNoleggio.Text = LM.T("STOP")
    End Sub
    Public Sub SetError(message As String)
        lblNoleggio.Text = LM.T(message)
    End Sub

    Public Sub SetStatoStazione(message As String)
        lblStatoStazione.Text = LM.T(message).ToUpperInvariant
    End Sub

    Public Sub SetScarico(nome As String, societa As String, tempo As String, errore As Boolean, situazione As String, noleggio As String)
        lblNome.Text = nome
        lblSocieta.Text = societa.ToUpperInvariant
        lblTempo.Text = tempo.ToUpperInvariant
        ' The errore flag chooses which of the two situation labels is shown and hides the other,
        ' so exactly one is visible at a time.
        If errore Then
            lblErrore.Text = situazione
            lblErrore.Visible = True
            lblSituazioneOK.Visible = False
        Else
            lblSituazioneOK.Text = situazione
            lblErrore.Visible = False
            lblSituazioneOK.Visible = True
        End If
        lblNoleggio.Text = noleggio

        If FrmMain.Impostazioni.PulisciMonitor Then
            ' Disabling and then re-enabling restarts the interval, so each new record gets a full
            ' display period before the tick clears it.
            Timer1.Enabled = False
            Timer1.Enabled = True
        End If

    End Sub

    Friend Sub CambiaSemaforo(ByRef msg As FrmMain.StatoMessaggio)
        ' The light is made visible first so that every state except Nessuno shows it, even after
        ' an earlier Nessuno hid it.
        Me.UCSemaforo.Visible = True
        Select Case msg
            Case FrmMain.StatoMessaggio.Nessuno
                Me.UCSemaforo.Visible = False
            Case FrmMain.StatoMessaggio.Inserire
                Me.UCSemaforo.LedVerde()
            Case FrmMain.StatoMessaggio.Inserita
                Me.UCSemaforo.LedGiallo()
            Case FrmMain.StatoMessaggio.Lettura
                Me.UCSemaforo.LedGiallo()
            Case FrmMain.StatoMessaggio.Rimuovere
                Me.UCSemaforo.LedVerde()
            Case FrmMain.StatoMessaggio.Errore
                Me.UCSemaforo.LedRosso()
        End Select
    End Sub

    Private Sub frmMonitor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Clear()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim statoAttuale As String
        ' The station state is saved because Clear also blanks it, and it is restored right after.
        statoAttuale = Me.lblStatoStazione.Text
        Clear()
        lblNoleggio.Text = ""
        lblStatoStazione.Text = statoAttuale
        ' Stopping the timer here means it fires only once per restart from SetScarico.
        Timer1.Enabled = False
    End Sub

End Class
