' Renames one category in a dialog. The combo lists the names of the passed categories. On OK,
' every category in that list with the chosen name takes the new name. Every athlete in the
' current race whose category text equals the old name is updated the same way, and the number of
' athletes changed is reported.
Imports Obterex.Engine.Dati

Public Class FrmRinominaCategoria
    Private mCategorie As List(Of DatiCategoria)
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Sub New(ByVal categorie As List(Of DatiCategoria))
        InitializeComponent()
        For Each c As DatiCategoria In categorie

            cmbNomeOld.Items.Add(c.Nome)

        Next
        ' Kept so that the OK handler can rename the entries it was built from.
        Me.mCategorie = categorie
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The combo's text can be typed freely. A name that matches no category still renames any
        ' athlete holding that exact text.
        If String.IsNullOrEmpty(cmbNomeOld.Text) OrElse String.IsNullOrEmpty(txtNome.Text) Then
            MessageBox.Show(LM.T("Selezionare un nome di categoria"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        For Each c As DatiCategoria In mCategorie
            If c.Nome = cmbNomeOld.Text Then
                c.Nome = txtNome.Text
            End If
        Next
        Dim count As Integer = 0

        ' Athletes hold the category as a plain string, so they need their own pass. The count
        ' covers athletes only, not categories.
        For Each a As DatiAtleta In Gara.Atleti.Values
            If a.Categoria = cmbNomeOld.Text Then
                a.Categoria = txtNome.Text
                count += 1
            End If
        Next
        MessageBox.Show(LM.T("Sostituita categoria per {0} atleta/i", count), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Private Sub FrmRinominaCategoria_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
