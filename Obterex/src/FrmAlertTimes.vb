Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Alert times of the radio controls: how long a runner may take to each radio control and to
''' the finish before the alert monitor reports it. The times are automatic (the recorded times
''' plus a percentage), typed per category and control (shown along the course by ucAlertCourse),
''' or one fixed time.
''' </summary>
Public Class FrmAlertTimes

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Categoria As DatiCategoria
        Get
            Return TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        End Get
    End Property

    Private Sub FrmAlertTimes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        optDisabilitato.Checked = (Gara.AlertTimeMode = AlertTimeMode.Disable)
        optAutomatico.Checked = (Gara.AlertTimeMode = AlertTimeMode.Automatic)
        optManuale.Checked = (Gara.AlertTimeMode = AlertTimeMode.Manual)
        optFisso.Checked = (Gara.AlertTimeMode = AlertTimeMode.Fixed)
        udPercentuale.Value = Math.Max(udPercentuale.Minimum, Math.Min(udPercentuale.Maximum, Gara.AlertTimePercent))
        txtFisso.Text = Engine.Utils.Instance.TsToString(Gara.AlertTimeFixed)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            ' The controls of each category follow its course and the race's radio controls.
            PuntoRadioTemp.CaricaDaPercorso(cat.AlertTime, Gara.GetPercorso(cat), Gara)
            cmbCategoria.Items.Add(cat)
        Next
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        MostraCategoria(-1)
    End Sub

    Private Shared Function NomePunto(codice As Integer) As String
        If codice = DatiAlertTime.FINISH_ID Then Return LM.T("Arrivo")
        ' The pass number sits in the high 16 bits: the second pass at 45 is 45 #2.
        If codice > &HFFFF Then Return String.Format("{0} #{1}", codice And &HFFFF, (codice >> 16) + 1)
        Return codice.ToString()
    End Function

    Private Sub MostraCategoria(seleziona As Integer)
        pnlPercorso.Controls.Clear()
        lstTempi.Items.Clear()
        Dim cat = Categoria
        If cat Is Nothing Then Exit Sub
        Dim corso As New ucAlertCourse(cat.AlertTime)
        pnlPercorso.Controls.Add(corso)
        corso.Carica()
        Dim dati = cat.AlertTime
        For i As Integer = 0 To Math.Min(dati.Codici.Count, dati.Tempi.Count) - 1
            lstTempi.Items.Add(String.Format("{0} - {1}", NomePunto(dati.Codici(i)), Engine.Utils.Instance.TsToString(dati.Tempi(i))))
        Next
        If seleziona >= 0 AndAlso seleziona < lstTempi.Items.Count Then lstTempi.SelectedIndex = seleziona
    End Sub

    Private Sub lstTempi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTempi.SelectedIndexChanged
        If lstTempi.SelectedIndex >= 0 Then txtTempo.Text = Engine.Utils.Instance.TsToString(Categoria.AlertTime.Tempi(lstTempi.SelectedIndex))
    End Sub

    Private Sub cmdImposta_Click(sender As Object, e As EventArgs) Handles cmdImposta.Click
        Dim i = lstTempi.SelectedIndex
        If i < 0 Then
            MessageBox.Show(LM.T("Selezionare un punto."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim valido As Boolean
        Dim tempo = Engine.Utils.Instance.StringToTs(txtTempo.Text, valido)
        If Not valido Then
            MessageBox.Show(LM.T("Tempo non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Categoria.AlertTime.Tempi(i) = tempo
        MostraCategoria(i)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim valido As Boolean
        Dim fisso = Engine.Utils.Instance.StringToTs(txtFisso.Text, valido)
        If optFisso.Checked AndAlso Not valido Then
            MessageBox.Show(LM.T("Tempo non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If optAutomatico.Checked Then
            Gara.AlertTimeMode = AlertTimeMode.Automatic
        ElseIf optManuale.Checked Then
            Gara.AlertTimeMode = AlertTimeMode.Manual
        ElseIf optFisso.Checked Then
            Gara.AlertTimeMode = AlertTimeMode.Fixed
        Else
            Gara.AlertTimeMode = AlertTimeMode.Disable
        End If
        Gara.AlertTimePercent = CInt(udPercentuale.Value)
        If valido Then Gara.AlertTimeFixed = fisso
        frmMain.Instance.ModificaFile()
        DialogResult = DialogResult.OK
    End Sub

End Class
