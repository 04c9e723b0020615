Imports Obterex.Engine
Public Class FrmPuntoRadio
    ''' <summary>
    ''' The record being edited; Salva writes the control values straight into it, so the caller
    ''' reads its changes from this field after the dialog closes.
    ''' </summary>
    Public Punto As PuntoRadioTemp
    ''' <summary>
    ''' Set by the OK and Annulla handlers so that FormClosing skips the save prompt when the user
    ''' closed through a button.
    ''' </summary>
    Private ChiusoDaUtente As Boolean = False
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Public Sub New()
        InitializeComponent()
        Punto = New PuntoRadioTemp
    End Sub
    ''' <summary>
    ''' Codice is clamped into txtCodice's Minimum to Maximum range, because a NumericUpDown rejects
    ''' a Value outside it; an out-of-range code shows as the nearest limit.
    ''' </summary>
    Public Sub New(ByVal punto As PuntoRadioTemp)
        InitializeComponent()
        Me.Punto = punto
        If punto.Codice > txtCodice.Maximum Then
            txtCodice.Value = txtCodice.Maximum
        ElseIf punto.Codice < txtCodice.Minimum Then
            txtCodice.Value = txtCodice.Minimum
        Else
            txtCodice.Value = punto.Codice
        End If
        Me.udPassaggio.Value = punto.Passaggio
        Me.txtDesc.Text = punto.Descrizione
    End Sub

    ''' <summary>
    ''' An empty description shows a warning and returns False, leaving Punto unchanged; otherwise
    ''' all three fields are copied in.
    ''' </summary>
    Private Function Salva() As Boolean
        If String.IsNullOrEmpty(txtDesc.Text) Then
            MessageBox.Show(LM.T("Inserire la descrizione."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Punto.Codice = Convert.ToInt32(Me.txtCodice.Value)
        Punto.Passaggio = Convert.ToInt32(Me.udPassaggio.Value)
        Punto.Descrizione = txtDesc.Text
        Return True
    End Function
    Private Sub FrmPuntoRadio_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ChiusoDaUtente Then Exit Sub
        ' Answering Yes saves, and a failed save cancels the close; answering No closes without
        ' touching Punto.
        If MessageBox.Show(LM.T("Salvare le modifiche?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If Not Salva() Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Setting DialogResult closes the form, so it is set only after a successful save.
        If Not Salva() Then Exit Sub
        Me.ChiusoDaUtente = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        ChiusoDaUtente = True
    End Sub
    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1127")
    End Sub
    Private Sub FrmPuntoRadio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
    End Sub
End Class
