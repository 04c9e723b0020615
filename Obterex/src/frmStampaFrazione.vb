' Dialog that picks a Frazione and optionally one category from the current Gara, then prints the
' Frazionisti grid as a PDF on OK.
Imports Obterex.Engine.Dati

Public Class frmStampaFrazione

    ''' <summary>
    ''' Zero means every Frazione. If no option button is checked, the value from the previous OK is
    ''' kept.
    ''' </summary>
    Public Frazione As Integer = 0

    Public Categoria As DatiCategoria

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If optTutteFrazioni.Checked Then
            Frazione = 0
        ElseIf opt01.Checked Then
            Frazione = 1
        ElseIf opt02.Checked Then
            Frazione = 2
        ElseIf opt03.Checked Then
            Frazione = 3
        ElseIf opt04.Checked Then
            Frazione = 4
        ElseIf opt05.Checked Then
            Frazione = 5
        ElseIf opt06.Checked Then
            Frazione = 6
        ElseIf opt07.Checked Then
            Frazione = 7
        ElseIf opt08.Checked Then
            Frazione = 8
        ElseIf opt09.Checked Then
            Frazione = 9
        ElseIf opt10.Checked Then
            Frazione = 10
        End If

        ' Passes Nothing when optTutte is checked, otherwise the selected DatiCategoria, which is
        ' also Nothing if the combo has no selection.
        StampePdf.Instance.StampaGrigliaFrazionisti(chkStampaCheck.Checked, IIf(optTutte.Checked, Nothing, cmbCategoria.SelectedItem), Frazione)

    End Sub

    Private Sub frmStampaFrazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me)

        ' The items are the category objects themselves, so SelectedItem can be passed straight to
        ' the print call.
        For Each obj As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(obj)
        Next

    End Sub

End Class
