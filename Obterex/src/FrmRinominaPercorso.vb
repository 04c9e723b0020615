' Renames one course, following the same steps as the category dialog. The combo is filled from
' the passed course list. On OK, matching courses take the new name. Athletes of the current race
' whose course text equals the old name are also rewritten, and the number changed is then shown.
Imports Obterex.Engine.Dati

Public Class FrmRinominaPercorso

    Private mPercorsi As List(Of DatiPercorso)
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Sub New(ByVal percorsi As List(Of DatiPercorso))
        InitializeComponent()
        For Each p As DatiPercorso In percorsi

            cmbNomeOld.Items.Add(p.Nome)

        Next
        Me.mPercorsi = percorsi
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Both fields must be non-empty. If not, the dialog stays open after the warning.
        If String.IsNullOrEmpty(cmbNomeOld.Text) OrElse String.IsNullOrEmpty(txtNome.Text) Then
            MessageBox.Show(LM.T("Selezionare un nome di percorso"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        For Each c As DatiPercorso In mPercorsi
            If c.Nome = cmbNomeOld.Text Then
                c.Nome = txtNome.Text
            End If
        Next
        Dim count As Integer = 0

        ' Matching is exact, case-sensitive string equality. For example, "Lungo" does not match
        ' "lungo".
        For Each a As DatiAtleta In Gara.Atleti.Values
            If a.Percorso = cmbNomeOld.Text Then
                a.Percorso = txtNome.Text
                count += 1
            End If
        Next
        MessageBox.Show(LM.T("Sostituito percorso per {0} atleta/i", count), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub


    Private Sub FrmRinominaPercorso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
