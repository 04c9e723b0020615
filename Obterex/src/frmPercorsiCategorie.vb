Imports System.Globalization
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Courses and categories of the open race, each list edited through the fields beside it. When
''' the window closes the race moves on to "courses entered" and "categories entered".
''' </summary>
Public Class frmPercorsiCategorie

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmPercorsiCategorie_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' The main race of a multi-day event holds categories only; its days hold the courses.
        grpPercorsi.Enabled = Not Gara.IsMain
        lblFrazionisti.Visible = (Gara.TipoGara = TypeGara.Staffetta)
        udFrazionisti.Visible = lblFrazionisti.Visible
        cmdFrazioni.Visible = Gara.MultiPercorso
        cmdPercorsiCategoria.Visible = Gara.MultiPercorso
        CaricaPercorsi()
        CaricaCategorie()
    End Sub

    Private Sub CaricaPercorsi()
        lstPercorsi.Items.Clear()
        cmbPercorso.Items.Clear()
        For Each per As DatiPercorso In Gara.Percorsi.Values
            lstPercorsi.Items.Add(per)
            cmbPercorso.Items.Add(per.Nome)
        Next
    End Sub

    Private Sub CaricaCategorie()
        lstCategorie.Items.Clear()
        For Each cat As DatiCategoria In Gara.Categorie.Values
            lstCategorie.Items.Add(cat)
        Next
    End Sub

    ''' <summary>
    ''' An empty name, or one already held by another item (found), is refused with a message.
    ''' </summary>
    Private Function NomeValido(nome As String, found As Object, current As Object) As Boolean
        If nome = "" Then
            MessageBox.Show(LM.T("Inserire il nome."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If found IsNot Nothing AndAlso found IsNot current Then
            MessageBox.Show(LM.T("Nome '{0}' già presente.", nome), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function

#Region "Percorsi"

    Private Sub lstPercorsi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstPercorsi.SelectedIndexChanged
        Dim per = TryCast(lstPercorsi.SelectedItem, DatiPercorso)
        If per Is Nothing Then Exit Sub
        txtNomePercorso.Text = per.Nome
        txtLunghezza.Text = per.Lunghezza
        txtDislivello.Text = per.Dislivello
    End Sub

    Private Sub ScriviPercorso(per As DatiPercorso)
        per.Lunghezza = txtLunghezza.Text.Trim
        per.Dislivello = txtDislivello.Text.Trim
        per.CalcolaKmsf()
    End Sub

    Private Sub cmdAggiungiPercorso_Click(sender As Object, e As EventArgs) Handles cmdAggiungiPercorso.Click
        Dim nome = txtNomePercorso.Text.Trim
        If Not NomeValido(nome, Gara.GetPercorso(nome), Nothing) Then Exit Sub
        Dim per As New DatiPercorso
        per.Nome = nome
        ScriviPercorso(per)
        Gara.AddPercorso(per)
        CaricaPercorsi()
        lstPercorsi.SelectedItem = per
    End Sub

    Private Sub cmdModificaPercorso_Click(sender As Object, e As EventArgs) Handles cmdModificaPercorso.Click
        Dim per = TryCast(lstPercorsi.SelectedItem, DatiPercorso)
        If per Is Nothing Then Exit Sub
        Dim nome = txtNomePercorso.Text.Trim
        If Not NomeValido(nome, Gara.GetPercorso(nome), per) Then Exit Sub
        If nome <> per.Nome Then
            ' Categories and athletes refer to the course by name, so they follow the new name.
            For Each cat As DatiCategoria In Gara.Categorie.Values
                If cat.Percorso = per.Nome Then cat.Percorso = nome
                Dim i = cat.Percorsi.IndexOf(per.Nome)
                If i >= 0 Then cat.Percorsi(i) = nome
            Next
            For Each at As DatiAtleta In Gara.Atleti.Values
                If at.Percorso = per.Nome Then at.Percorso = nome
            Next
            per.Nome = nome
        End If
        ScriviPercorso(per)
        CaricaPercorsi()
        lstPercorsi.SelectedItem = per
    End Sub

    Private Sub cmdEliminaPercorso_Click(sender As Object, e As EventArgs) Handles cmdEliminaPercorso.Click
        Dim per = TryCast(lstPercorsi.SelectedItem, DatiPercorso)
        If per Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Eliminare il percorso '{0}'?", per.Nome), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Gara.Percorsi.Remove(per.MyId)
        CaricaPercorsi()
    End Sub

    Private Sub cmdRinominaPercorso_Click(sender As Object, e As EventArgs) Handles cmdRinominaPercorso.Click
        Dim f As New FrmRinominaPercorso(New List(Of DatiPercorso)(Gara.Percorsi.Values))
        If f.ShowDialog() = DialogResult.OK Then CaricaPercorsi()
    End Sub

    ''' <summary>
    ''' The leg courses of a relay course; its control sequence is rebuilt from them.
    ''' </summary>
    Private Sub cmdFrazioni_Click(sender As Object, e As EventArgs) Handles cmdFrazioni.Click
        Dim per = TryCast(lstPercorsi.SelectedItem, DatiPercorso)
        If per Is Nothing Then Exit Sub
        Dim f As New frmMultiPercorso(per, New List(Of DatiPercorso)(Gara.Percorsi.Values))
        f.ShowDialog()
    End Sub

#End Region

#Region "Categorie"

    Private Sub lstCategorie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCategorie.SelectedIndexChanged
        Dim cat = TryCast(lstCategorie.SelectedItem, DatiCategoria)
        If cat Is Nothing Then Exit Sub
        txtNomeCategoria.Text = cat.Nome
        cmbPercorso.SelectedItem = cat.Percorso
        txtQuota.Text = cat.Quota.ToString("0.00", CultureInfo.InvariantCulture)
        udFrazionisti.Value = Math.Max(udFrazionisti.Minimum, Math.Min(udFrazionisti.Maximum, cat.Frazionisti))
    End Sub

    ''' <summary>
    ''' An empty fee is 0; either decimal separator is taken. Anything else is refused.
    ''' </summary>
    Private Function LeggiQuota(ByRef quota As Double) As Boolean
        Dim s = txtQuota.Text.Trim.Replace(",", ".")
        If s = "" Then quota = 0 : Return True
        If Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, quota) AndAlso quota >= 0 Then Return True
        MessageBox.Show(LM.T("Quota non valida."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    Private Sub ScriviCategoria(cat As DatiCategoria, quota As Double)
        cat.Percorso = If(cmbPercorso.SelectedItem Is Nothing, "", CStr(cmbPercorso.SelectedItem))
        If udFrazionisti.Visible Then cat.Frazionisti = CInt(udFrazionisti.Value)
        If cat.Quota <> quota Then
            cat.Quota = quota
            ' Athletes' fees include the category fee.
            If Gara.Atleti.Count > 0 Then Helpers.Instance.RicalcolaQuote()
        End If
    End Sub

    Private Sub cmdAggiungiCategoria_Click(sender As Object, e As EventArgs) Handles cmdAggiungiCategoria.Click
        Dim nome = txtNomeCategoria.Text.Trim
        Dim quota As Double
        If Not NomeValido(nome, Gara.GetCategoria(nome), Nothing) OrElse Not LeggiQuota(quota) Then Exit Sub
        Dim cat As New DatiCategoria
        cat.Nome = nome
        Gara.AddCategoria(cat)
        ScriviCategoria(cat, quota)
        CaricaCategorie()
        lstCategorie.SelectedItem = cat
    End Sub

    Private Sub cmdModificaCategoria_Click(sender As Object, e As EventArgs) Handles cmdModificaCategoria.Click
        Dim cat = TryCast(lstCategorie.SelectedItem, DatiCategoria)
        If cat Is Nothing Then Exit Sub
        Dim nome = txtNomeCategoria.Text.Trim
        Dim quota As Double
        If Not NomeValido(nome, Gara.GetCategoria(nome), cat) OrElse Not LeggiQuota(quota) Then Exit Sub
        If nome <> cat.Nome Then
            ' Athletes and merged categories refer to the category by name.
            For Each at As DatiAtleta In Gara.Atleti.Values
                If at.Categoria = cat.Nome Then at.Categoria = nome
            Next
            For Each acc As DatiCategoriaAccorpata In Gara.Accorpate
                Dim i = acc.Categorie.IndexOf(cat.Nome)
                If i >= 0 Then acc.Categorie(i) = nome
            Next
            cat.Nome = nome
        End If
        ScriviCategoria(cat, quota)
        CaricaCategorie()
        lstCategorie.SelectedItem = cat
    End Sub

    Private Sub cmdEliminaCategoria_Click(sender As Object, e As EventArgs) Handles cmdEliminaCategoria.Click
        Dim cat = TryCast(lstCategorie.SelectedItem, DatiCategoria)
        If cat Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Eliminare la categoria '{0}'?", cat.Nome), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Gara.Categorie.Remove(cat.MyId)
        CaricaCategorie()
    End Sub

    Private Sub cmdRinominaCategoria_Click(sender As Object, e As EventArgs) Handles cmdRinominaCategoria.Click
        Dim f As New FrmRinominaCategoria(New List(Of DatiCategoria)(Gara.Categorie.Values))
        If f.ShowDialog() = DialogResult.OK Then CaricaCategorie()
    End Sub

    Private Sub cmdPercorsiCategoria_Click(sender As Object, e As EventArgs) Handles cmdPercorsiCategoria.Click
        Dim cat = TryCast(lstCategorie.SelectedItem, DatiCategoria)
        If cat Is Nothing Then Exit Sub
        Dim f As New frmMultiPercorso(cat, New List(Of DatiPercorso)(Gara.Percorsi.Values))
        f.ShowDialog()
        cmbPercorso.SelectedItem = cat.Percorso
    End Sub

    Private Sub cmdAnnullaCategoria_Click(sender As Object, e As EventArgs) Handles cmdAnnullaCategoria.Click
        Dim f As New FrmAnnullaCategoria(New List(Of DatiCategoria)(Gara.Categorie.Values))
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds the federation's categories of a race type; ones already present by name are kept.
    ''' </summary>
    Private Sub cmdCategorieFiso_Click(sender As Object, e As EventArgs) Handles cmdCategorieFiso.Click
        Dim f As New FrmSelTipoGara
        If f.ShowDialog() <> DialogResult.OK Then Exit Sub
        If f.CancellaCategorie Then Gara.Categorie.Clear()
        For Each fc As Engine.Helpers.FisoCat In f.Categorie
            If Gara.GetCategoria(fc.Nome) IsNot Nothing Then Continue For
            Dim cat As New DatiCategoria
            cat.Nome = fc.Nome
            cat.NomeBreve = fc.NomeBreve
            cat.EtaMin = fc.EtaMin
            cat.EtaMax = fc.EtaMax
            cat.Agonista = fc.Agonista
            cat.Sesso = fc.Sesso
            If fc.Frazionisti > 0 Then cat.Frazionisti = fc.Frazionisti
            Gara.AddCategoria(cat)
        Next
        CaricaCategorie()
    End Sub

#End Region

    Private Sub frmPercorsiCategorie_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not Gara.IsMain Then
            If Gara.Percorsi.Count > 0 AndAlso Gara.StatoGara < TypeStatoGara.PercorsiInseriti Then Gara.StatoGara = TypeStatoGara.PercorsiInseriti
            If Gara.Categorie.Count > 0 AndAlso Gara.StatoGara < TypeStatoGara.CategorieInserite Then Gara.StatoGara = TypeStatoGara.CategorieInserite
        End If
        frmMain.Instance.ModificaFile()
    End Sub

End Class
