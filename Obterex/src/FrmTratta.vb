' Edits a DatiTrattaMinima in a dialog: the constructor copies its fields into the controls, and
' Salva writes them back into that same instance, so the caller sees the changes in the object it
' passed. The ChiusoDaUtente flag separates closing through the OK or Cancel buttons from any
' other close, which asks whether to save first. The Start and Finish checkboxes exclude each
' other and disable the point field they replace.
Imports Obterex.Engine
Imports Evnovo.Vb
Imports Obterex.Engine.Dati

Public Class FrmTratta
    Public Tratta As DatiTrattaMinima
    Public Sub New(ByVal att As DatiTrattaMinima)
        InitializeComponent()
        ' With no object passed, the form edits a fresh default instance, which the caller can
        ' read back through Tratta.
        If att Is Nothing Then
            att = New DatiTrattaMinima
        End If

        udPunto1.Value = att.Punto1
        udPunto2.Value = att.Punto2
        chkUsaStart.Checked = att.Punto1Start
        chkUsaFinish.Checked = att.Punto2Finish
        udPunto1.Enabled = Not chkUsaStart.Checked
        udPunto2.Enabled = Not chkUsaFinish.Checked
        TempoMin.Value = att.TempoMinEditor
        udPassaggio.Value = att.Passaggio
        Tratta = att


    End Sub

    Private ChiusoDaUtente As Boolean = False

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Function Salva() As Boolean
        ' Equal codes are rejected only when neither checkbox is ticked. For example, 5 and 5 with
        ' Start ticked pass, because point 1 is replaced by the start.
        If Me.udPunto1.Value = Me.udPunto2.Value AndAlso Not chkUsaFinish.Checked AndAlso Not chkUsaStart.Checked Then
            MessageBox.Show(LM.T("Inserire codici differenti."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Me.Tratta.Punto1 = udPunto1.Value
        Me.Tratta.Punto2 = udPunto2.Value
        Me.Tratta.Punto1Start = chkUsaStart.Checked
        Me.Tratta.Punto2Finish = chkUsaFinish.Checked
        Me.Tratta.TempoMinEditor = Me.TempoMin.Value
        Me.Tratta.Passaggio = udPassaggio.Value
        Return True
    End Function

    Private Sub FrmTratta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.ChiusoDaUtente Then
            If MessageBox.Show(LM.T("Salvare le modifiche?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' A failed save keeps the form open so the codes can be corrected, while answering
                ' No closes it without saving.
                If Not Me.Salva Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If Not Me.Salva Then Exit Sub
        ' The flag is set before DialogResult closes the form, so FormClosing does not ask again.
        Me.ChiusoDaUtente = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        ' With the flag set, FormClosing skips the save prompt, so the edits are discarded.
        Me.ChiusoDaUtente = True
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1108")
    End Sub
    Private Sub FrmTratta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub chkUsaStart_CheckedChanged(sender As Object, e As EventArgs) Handles chkUsaStart.CheckedChanged
        udPunto1.Enabled = Not chkUsaStart.Checked
        ' Unchecking Finish here fires its own handler, which enables udPunto2 again.
        If chkUsaStart.Checked Then chkUsaFinish.Checked = False

    End Sub

    Private Sub chkUsaFinish_CheckedChanged(sender As Object, e As EventArgs) Handles chkUsaFinish.CheckedChanged

        udPunto2.Enabled = Not chkUsaFinish.Checked
        If chkUsaFinish.Checked Then chkUsaStart.Checked = False
    End Sub
End Class
