' Lets the user pick a category and edit its cancellation state: a cancelled flag, a flag for not
' printing the ranking, a display text and a reason. Either constructor fills the combo with plain
' or merged categories. Choosing one copies its values into the controls. Button1 writes them back
' onto the same object. Both handlers cast the selection with TryCast to ICategoria and do nothing
' further when that fails.
Imports Obterex.Engine.Dati

Public Class FrmAnnullaCategoria

    Public Sub New(ByVal categorie As List(Of DatiCategoria))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For Each c In categorie
            cmbCategorie.Items.Add(c)
        Next
    End Sub

    Public Sub New(ByVal categorie As List(Of DatiCategoriaAccorpata))

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        For Each c In categorie
            cmbCategorie.Items.Add(c)
        Next
    End Sub

    Private Sub chkAnnulla_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAnnulla.CheckedChanged
        ' Checking the box suggests the translated default text. Unchecking clears the text, the
        ' reason and the no-ranking box.
        If chkAnnulla.Checked Then
            txtTesto.Text = LM.T("ANNULLATA")

        Else
            txtTesto.Text = ""
            txtMotivazione.Text = ""
            chkNonStampareClassifica.Checked = False
        End If
    End Sub

    Private Sub cmbCategorie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategorie.SelectedIndexChanged
        Dim c As ICategoria = TryCast(cmbCategorie.SelectedItem, ICategoria)

        If c Is Nothing Then
            Exit Sub
        End If

        chkAnnulla.Checked = c.Annullata
        ' This comes after setting chkAnnulla because unchecking it at the line above clears this
        ' box through chkAnnulla_CheckedChanged.
        chkNonStampareClassifica.Checked = c.AnnullataNC
        ' Text and reason are assigned last because setting chkAnnulla can overwrite or clear them
        ' in its CheckedChanged handler.
        txtTesto.Text = c.TestoAnnullata
        txtMotivazione.Text = c.MotivoAnnullata
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim c As ICategoria = TryCast(cmbCategorie.SelectedItem, ICategoria)

        If c Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Edits go straight onto the selected object only here, so switching category before
        ' clicking discards them.
        c.Annullata = chkAnnulla.Checked
        c.AnnullataNC = chkNonStampareClassifica.Checked
        c.TestoAnnullata = txtTesto.Text
        c.MotivoAnnullata = txtMotivazione.Text

        MessageBox.Show(LM.T("Modifiche salvate"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub FrmAnnullaCategoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
