''' <summary>
''' Edits a DatiAttraversamento in place. The constructor loads the object's values into the
''' controls, and Salva validates the controls and writes them back into that same object. Both the
''' OK button and an unprompted close go through Salva. ChiusoDaUtente is set by the OK and Annulla
''' handlers so that FormClosing does not ask again. The Start and Finish checkboxes exclude each
''' other, and each one disables its matching point field.
''' </summary>
Public Class FrmAttraversamento

    Public Attraversamento As Engine.Dati.DatiAttraversamento
    Private Societa As Engine.Dati.ElencoSocieta
    Private ChiusoDaUtente As Boolean = False

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' A Nothing argument is replaced with a new default object, so Salva can always write into
    ''' Attraversamento.
    ''' </summary>
    Sub New(ByVal att As Engine.Dati.DatiAttraversamento)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If att Is Nothing Then att = New Engine.Dati.DatiAttraversamento

        udPunto1.Value = att.Punto1
        udPunto2.Value = att.Punto2
        chkUsaStart.Checked = att.Punto1Start
        chkUsaFinish.Checked = att.Punto2Finish
        udPunto1.Enabled = Not chkUsaStart.Checked
        udPunto2.Enabled = Not chkUsaFinish.Checked
        TempoMax.Value = att.TempoMaxEditor
        chkAnnulla.Checked = att.AnnullaTratta
        udPassaggio.Value = att.Passaggio

        Attraversamento = att

    End Sub

    Private Function Salva() As Boolean

        ' Equal codes are rejected only when neither checkbox is ticked. For example, 5 and 5 with
        ' Start ticked passes.
        If udPunto1.Value = udPunto2.Value AndAlso Not chkUsaFinish.Checked AndAlso Not chkUsaStart.Checked Then
            MessageBox.Show(LM.T("Inserire codici differenti."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Disabled fields are still copied. CInt rounds the Decimal control values.
        Attraversamento.Punto1 = CInt(udPunto1.Value)
        Attraversamento.Punto2 = CInt(udPunto2.Value)
        Attraversamento.Punto1Start = chkUsaStart.Checked
        Attraversamento.Punto2Finish = chkUsaFinish.Checked

        Attraversamento.TempoMaxEditor = TempoMax.Value

        Attraversamento.AnnullaTratta = chkAnnulla.Checked
        Attraversamento.Passaggio = CInt(udPassaggio.Value)

        Return True

    End Function

    Private Sub FrmAttraversamento_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Answering Yes to the save prompt with invalid input cancels the close and keeps the form
        ' open. Answering No closes without writing anything.
        If Not ChiusoDaUtente AndAlso MessageBox.Show(LM.T("Salvare le modifiche?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If Not Salva() Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If Not Salva() Then Return

        ' The flag must be set before DialogResult, which closes the form and raises FormClosing,
        ' or the save prompt would appear after saving.
        ChiusoDaUtente = True
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        ' Any close that follows skips the prompt and discards the edits.
        ChiusoDaUtente = True
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1108")
    End Sub

    Private Sub FrmAttraversamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub chkUsaStart_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUsaStart.CheckedChanged
        udPunto1.Enabled = Not chkUsaStart.Checked
        ' Unticking the other box raises its own handler, which re-enables its point field.
        If chkUsaStart.Checked Then chkUsaFinish.Checked = False
    End Sub

    Private Sub chkUsaFinish_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUsaFinish.CheckedChanged
        udPunto2.Enabled = Not chkUsaFinish.Checked
        If chkUsaFinish.Checked Then chkUsaStart.Checked = False
    End Sub
End Class
