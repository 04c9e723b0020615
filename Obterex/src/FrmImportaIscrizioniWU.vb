' Imports athlete entries from a chosen folder into the current competition, putting women in one
' chosen category and men in another. On load, both category lists are filled from the
' competition. On confirm, the code checks the folder and that at least one category is chosen,
' reads the entries with WUImport, turns each one into a DatiAtleta and adds it. If reading
' reported errors, they appear in a log window with the count; otherwise a message box shows the
' count.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Impex

Public Class FrmImportaIscrizioniWU

    ''' <summary>
    ''' Each access reads the engine singleton's competition, so entries go to whichever competition
    ''' is current when the button is pressed.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmImportaIscrizioniWU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' Both lists hold the same category objects, which is why SelectedItem can be cast back to
        ' DatiCategoria later.
        For Each si As DatiCategoria In Gara.Categorie.Values
            cmbFemminile.Items.Add(si)
            cmbMaschile.Items.Add(si)
        Next
    End Sub

    Private Sub cmdFolder_Click(sender As Object, e As EventArgs) Handles cmdFolder.Click
        Using fb As New FolderBrowserDialog()

            If fb.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFolder.Text = fb.SelectedPath
            End If
        End Using

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click

        If Not IO.Directory.Exists(txtFolder.Text) Then
            MessageBox.Show(LM.T("Selezionare una cartella"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only one category is required, and athletes of a sex with no selected category are
        ' skipped in the loop.
        If cmbFemminile.SelectedIndex < 0 AndAlso cmbMaschile.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare almeno una categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim catF As DatiCategoria = TryCast(cmbFemminile.SelectedItem, DatiCategoria)
        Dim catM As DatiCategoria = TryCast(cmbMaschile.SelectedItem, DatiCategoria)
        Dim errori As New List(Of DatiErrore)

        Dim athletes = WUImport.Instance.ImportEntries(txtFolder.Text, errori)

        Dim n As Integer = 0
        For Each ath In athletes

            ' Any sex value other than "M" counts as female, so an empty or unexpected value goes
            ' to the female category.
            If ath.Sex <> "M" AndAlso catF Is Nothing Then
                Continue For
            End If

            If ath.Sex = "M" AndAlso catM Is Nothing Then
                Continue For
            End If

            Dim at As New DatiAtleta
            at.Cognome = ath.Surname
            at.Nome = ath.Name
            at.Data = ath.Date
            at.Nazione = ath.CountryCode
            at.NazioneSocieta = ath.CountryCode
            at.Societa = ath.Country

            ' Every imported athlete gets club code 1, and the country name is used as the club
            ' name.
            at.CodiceSocieta = 1

            If ath.Sex = "M" Then
                at.Sesso = TypeSesso.M
                at.Categoria = catM.Nome
            Else
                at.Sesso = TypeSesso.F
                at.Categoria = catF.Nome
            End If

            Gara.AddAtleta(at)
            n += 1

        Next

        ' When reading reported errors, the count is added as an Info entry so the log window
        ' shows both.
        If errori.Count > 0 Then
            errori.Add(New DatiErrore(Enums.TypeErrore.Info, LM.T("importate {0} iscrizioni", n)))
            Dim frm As New FrmLog(errori)
            frm.ShowDialog()
        Else
            MessageBox.Show(LM.T("importate {0} iscrizioni", n), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
End Class
