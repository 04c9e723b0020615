' Dialog that offers the race's radio points and categories, then leaves the user's choices in the
' public fields when it closes with OK.
Imports Obterex.Engine.Dati

Public Class FrmStampaPuntiRadio

    Public Categoria As DatiCategoria
    Public PuntoRadio As PuntoRadioTemp

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        PuntoRadio = CType(cmbPunto.SelectedItem, PuntoRadioTemp)
        ' The first entry is a translated text, not a category, so choosing it leaves Categoria as
        ' Nothing.
        Categoria = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        ' Setting DialogResult closes a modally shown form.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmStampaPuntiRadio_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        cmbCategoria.Items.Add(LM.T("TUTTE"))
        For Each cat In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
        cmbCategoria.SelectedIndex = 0

        For Each pr In PuntoRadioTemp.GetPunti(Gara)
            cmbPunto.Items.Add(pr)
        Next
        ' Setting index 0 on an empty list would throw.
        If cmbPunto.Items.Count > 0 Then
            cmbPunto.SelectedIndex = 0
        End If

    End Sub


End Class
