Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers

''' <summary>
''' Entries by club: the athletes of a club of the master list, not yet entered, are entered
''' together in one category through frmMain.NuovaIscrizione.
''' </summary>
Public Class frmIscrizioniSocieta

    Private Societa As ElencoSocieta

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmIscrizioniSocieta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
    End Sub

    Private Sub cmdSocieta_Click(sender As Object, e As EventArgs) Handles cmdSocieta.Click
        Dim f As New FrmSocieta(False)
        f.Societa = Societa
        f.ShowDialog()
        If f.Societa Is Nothing Then Exit Sub
        Societa = f.Societa
        lblSocieta.Text = Societa.ToString()
        CaricaAtleti()
    End Sub

    Private Sub CaricaAtleti()
        clbAtleti.Items.Clear()
        If Societa Is Nothing Then Exit Sub
        For Each el As ElencoAtleta In Elenchi.Instance.GetAtleti(Societa.Nazione).Values
            If el.CodiceSocieta <> Societa.Codice OrElse el.NazioneSocieta <> Societa.Nazione Then Continue For
            If Gara.ControlloGiaIscrittoTessera(el.Tessera, -1) IsNot Nothing Then Continue For
            clbAtleti.Items.Add(New Voce With {.El = el})
        Next
    End Sub

    Private Class Voce
        Public El As ElencoAtleta
        Public Overrides Function ToString() As String
            Return String.Format("{0} ({1})", El.GetNome(), El.Tessera)
        End Function
    End Class

    Private Sub cmdIscrivi_Click(sender As Object, e As EventArgs) Handles cmdIscrivi.Click
        Dim cat = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        If Societa Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una società."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            For Each v As Voce In clbAtleti.CheckedItems
                Dim el = v.El
                If Not frmMain.Instance.NuovaIscrizione(el.Tessera, el.Nome, el.Cognome, Societa.Codice, Societa.Nome, Societa.Nazione, el.CalleRo.ToString(), chkNoleggio.Checked, el.Nazione, cat.Nome, "", Nothing) Then Exit For
            Next
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Iscrizioni"), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
        If Gara.Atleti.Count > 0 AndAlso Gara.StatoGara < TypeStatoGara.AtletiInseriti Then Gara.StatoGara = TypeStatoGara.AtletiInseriti
        frmMain.Instance.ModificaFile()
        CaricaAtleti()
    End Sub

End Class
