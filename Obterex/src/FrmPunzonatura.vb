''' <summary>
''' Dialog for choosing two linked settings: the system for the first section (SistemaPre, a
''' TypeSistemaEx) and the system for timing (SistemaTempi, a TypeSistema), each shown as a group of
''' radio buttons. The constructor seeds both public fields, and Load copies them onto the buttons.
''' Each CheckedChanged handler writes its value back into the matching field. Choosing a
''' first-section system other than manual or ToeTouch also checks the timing button of the same
''' name and disables GroupTempi. Manual and ToeTouch re-enable that group.
''' </summary>
Public Class FrmPunzonatura

    Public SistemaPre As Obterex.Engine.Enums.TypeSistemaEx
    Public SistemaTempi As Obterex.Engine.Enums.TypeSistema

    Public Sub New(sistema As Obterex.Engine.Enums.TypeSistema, toetouch As Boolean, soloTempoGara As Boolean)

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        SistemaTempi = sistema
        ' Starts from the numeric value of the timing system, and the two flags below may override
        ' it.
        SistemaPre = sistema
        If soloTempoGara = True Then SistemaPre = Engine.Enums.TypeSistemaEx.Nessuno
        ' This is tested after soloTempoGara, so when both flags are True the result is ToeTouch.
        If toetouch = True Then SistemaPre = Engine.Enums.TypeSistemaEx.ToeTouch

    End Sub

    Private Sub FrmPunzonatura_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' SetTypePre runs first because checking a locked first-section button also checks a
        ' timing button through its handler. SetTypeTempi then checks the button for SistemaTempi.
        SetTypePre()
        SetTypeTempi()

    End Sub

    Private Sub SetTypePre()

        ' Checking a button raises its CheckedChanged handler, which writes the value back into
        ' SistemaPre and may lock the timing group. A value with no Case changes none of the
        ' buttons.
        Select Case SistemaPre
            Case Engine.Enums.TypeSistemaEx.Nessuno
                Me.optPREManuale.Checked = True
            Case Engine.Enums.TypeSistemaEx.ToeTouch
                Me.optPREToeTouch.Checked = True
            Case Engine.Enums.TypeSistemaEx.sportIdent
                Me.optPRESportident.Checked = True
            Case Engine.Enums.TypeSistemaEx.SFR
                Me.optPRESFR.Checked = True
            Case Engine.Enums.TypeSistemaEx.LearnJoy
                Me.optPRELearnJoy.Checked = True
            Case Engine.Enums.TypeSistemaEx.ObterexTS
                Me.optPREObterexTS.Checked = True
            Case Engine.Enums.TypeSistemaEx.Misto
                Me.optPREMisto.Checked = True

        End Select

    End Sub

    Private Sub SetTypeTempi()

        ' There is no ToeTouch case here. A value with no Case changes none of the timing buttons.
        Select Case SistemaTempi
            Case Engine.Enums.TypeSistema.Nessuno
                Me.optTimeManuale.Checked = True

            Case Engine.Enums.TypeSistema.sportIdent
                Me.optTimeSportident.Checked = True

            Case Engine.Enums.TypeSistema.SFR
                Me.optTimeSFR.Checked = True

            Case Engine.Enums.TypeSistema.LearnJoy
                Me.optTimeLearnJoy.Checked = True

            Case Engine.Enums.TypeSistema.ObterexTS
                Me.optTimeObterexTS.Checked = True

            Case Engine.Enums.TypeSistema.Misto
                Me.optTimeMisto.Checked = True

        End Select

    End Sub

    Private Sub optPREManuale_CheckedChanged(sender As Object, e As EventArgs) Handles optPREManuale.CheckedChanged

        ' With a manual first section the timing system is chosen freely, so the group is
        ' re-enabled.
        Me.GroupTempi.Enabled = True

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.Nessuno

    End Sub

    Private Sub optPREToeTouch_CheckedChanged(sender As Object, e As EventArgs) Handles optPREToeTouch.CheckedChanged

        Me.GroupTempi.Enabled = True

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.ToeTouch

    End Sub

    Private Sub optPRESportident_CheckedChanged(sender As Object, e As EventArgs) Handles optPRESportident.CheckedChanged

        ' The timing choice is forced to the same system and locked. The check below raises
        ' optTimeSportident_CheckedChanged, which stores the value in SistemaTempi.
        Me.GroupTempi.Enabled = False

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.sportIdent
        Me.optTimeSportident.Checked = True

    End Sub


    Private Sub optPRESFR_CheckedChanged(sender As Object, e As EventArgs) Handles optPRESFR.CheckedChanged

        Me.GroupTempi.Enabled = False

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.SFR
        Me.optTimeSFR.Checked = True

    End Sub

    Private Sub optPRELearnJoy_CheckedChanged(sender As Object, e As EventArgs) Handles optPRELearnJoy.CheckedChanged

        Me.GroupTempi.Enabled = False

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.LearnJoy
        Me.optTimeLearnJoy.Checked = True

    End Sub

    Private Sub optPREObterexTS_CheckedChanged(sender As Object, e As EventArgs) Handles optPREObterexTS.CheckedChanged

        Me.GroupTempi.Enabled = False

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.ObterexTS
        Me.optTimeObterexTS.Checked = True

    End Sub

    Private Sub optPREMisto_CheckedChanged(sender As Object, e As EventArgs) Handles optPREMisto.CheckedChanged

        Me.GroupTempi.Enabled = False

        Me.SistemaPre = Engine.Enums.TypeSistemaEx.Misto
        Me.optTimeMisto.Checked = True

    End Sub

    Private Sub optTimeManuale_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeManuale.CheckedChanged

        ' Each optTime handler stores its system in SistemaTempi. These handlers run both on user
        ' clicks and when the first-section handlers or SetTypeTempi check a timing button.
        Me.SistemaTempi = Engine.Enums.TypeSistema.Nessuno

    End Sub

    Private Sub optTimeSportident_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeSportident.CheckedChanged

        Me.SistemaTempi = Engine.Enums.TypeSistema.sportIdent

    End Sub

    Private Sub optTimeSFR_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeSFR.CheckedChanged

        Me.SistemaTempi = Engine.Enums.TypeSistema.SFR

    End Sub

    Private Sub optTimeLearnJoy_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeLearnJoy.CheckedChanged

        Me.SistemaTempi = Engine.Enums.TypeSistema.LearnJoy

    End Sub

    Private Sub optTimeObterexTS_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeObterexTS.CheckedChanged

        Me.SistemaTempi = Engine.Enums.TypeSistema.ObterexTS

    End Sub

    Private Sub optTimeMisto_CheckedChanged(sender As Object, e As EventArgs) Handles optTimeMisto.CheckedChanged

        Me.SistemaTempi = Engine.Enums.TypeSistema.Misto

    End Sub
End Class
