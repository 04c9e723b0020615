Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Defines one sub-ranking: its names, the filters that pick its athletes and how it is ranked. A
''' given sub-ranking is changed in place on OK; with Nothing a new one is made.
''' </summary>
Public Class FrmSottoClassifica

    Public ReadOnly Property SottoClassifica As DatiSottoclassifica

    ''' <summary>
    ''' Each filter's check box and its flag in DatiSottoclassifica.Filtri.
    ''' </summary>
    Private Filtri As Dictionary(Of CheckBox, TypeFiltroSC)

    Public Sub New(sc As DatiSottoclassifica)
        InitializeComponent()
        SottoClassifica = If(sc, New DatiSottoclassifica)
        Filtri = New Dictionary(Of CheckBox, TypeFiltroSC) From {
            {chkCategoria, TypeFiltroSC.Categoria}, {chkPercorso, TypeFiltroSC.Percorso},
            {chkNazione, TypeFiltroSC.Nazione}, {chkNazioneSocieta, TypeFiltroSC.NazioneSocieta},
            {chkRegione, TypeFiltroSC.Regione}, {chkData, TypeFiltroSC.Data},
            {chkSocieta, TypeFiltroSC.Societa}, {chkSesso, TypeFiltroSC.Sesso}}
    End Sub

    Private Sub FrmSottoClassifica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each t As PunteggiType In [Enum].GetValues(GetType(PunteggiType))
            cmbPunteggio.Items.Add(t)
        Next
        For Each t As PunteggioPercorsoType In [Enum].GetValues(GetType(PunteggioPercorsoType))
            cmbPercorsoPunteggio.Items.Add(t)
        Next
        ' The lists are kept apart from races, so the open race, if any, only offers its names.
        If MyEngine.Instance.Gara IsNot Nothing Then
            For Each c As DatiCategoria In MyEngine.Instance.Gara.Categorie.Values
                cmbCategoria.Items.Add(c.Nome)
            Next
            For Each p As DatiPercorso In MyEngine.Instance.Gara.Percorsi.Values
                cmbPercorso.Items.Add(p.Nome)
            Next
        End If
        With SottoClassifica
            txtNome.Text = .Nome
            txtNomeBreve.Text = .NomeBreve
            For Each f In Filtri
                f.Key.Checked = (.Filtri And f.Value) = f.Value
            Next
            cmbCategoria.Text = .Categoria
            cmbPercorso.Text = .Percorso
            txtNazione.Text = .Nazione
            txtNazioneSocieta.Text = .FiltroNazioneSoc
            txtRegione.Text = .Regione
            txtNazioneSoc.Text = .NazioneSoc
            nudSocieta.Value = .Societa
            dtDa.Value = .DataDa
            dtA.Value = .DataA
            chkMaschio.Checked = .Maschio
            chkFemmina.Checked = .Femmina
            chkClassificaGenerale.Checked = .ClassificaGenerale
            chkClassificaPunti.Checked = .ClassificaPunti
            chkRicalcolaPunti.Checked = .RicalcolaPunti
            cmbPunteggio.SelectedItem = .Punteggio
            cmbPercorsoPunteggio.SelectedItem = .PercorsoPunteggio
        End With
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If Trim(txtNome.Text) = "" Then
            MessageBox.Show(LM.T("Inserire il nome della sottoclassifica."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        With SottoClassifica
            .Nome = Trim(txtNome.Text)
            .NomeBreve = Trim(txtNomeBreve.Text)
            .Filtri = TypeFiltroSC.None
            For Each f In Filtri
                If f.Key.Checked Then .Filtri = .Filtri Or f.Value
            Next
            .Categoria = cmbCategoria.Text
            .Percorso = cmbPercorso.Text
            .Nazione = Trim(txtNazione.Text)
            .FiltroNazioneSoc = Trim(txtNazioneSocieta.Text)
            .Regione = Trim(txtRegione.Text)
            .NazioneSoc = Trim(txtNazioneSoc.Text)
            .Societa = CInt(nudSocieta.Value)
            .DataDa = dtDa.Value.Date
            .DataA = dtA.Value.Date
            .Maschio = chkMaschio.Checked
            .Femmina = chkFemmina.Checked
            .ClassificaGenerale = chkClassificaGenerale.Checked
            .ClassificaPunti = chkClassificaPunti.Checked
            .RicalcolaPunti = chkRicalcolaPunti.Checked
            .Punteggio = CType(cmbPunteggio.SelectedItem, PunteggiType)
            .PercorsoPunteggio = CType(cmbPercorsoPunteggio.SelectedItem, PunteggioPercorsoType)
        End With
        DialogResult = DialogResult.OK
    End Sub

End Class
