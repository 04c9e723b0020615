' Narrows a list of web competitor records to those that match every enabled criterion, and shows
' the result in a search form. The constructor receives the full list. A search runs from a filter
' change, the search button, Enter in a text box, or reset. Each search calls Cerca, which
' rebuilds the public AtletiFiltrati list through Filtro and ShowAtleta and then raises
' UpdateChanged so a listener can read the result. A criterion applies only while its checkbox is
' ticked, and most edits tick that box. Course, leg and rental are checked against the race's own
' competitor, found by id in the engine's current race.
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Evnovo

Public Class FrmCercaFiltroWeb

    ''' <summary>
    ''' Reads the engine's current race on every access instead of keeping a copy.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Source list given to the constructor; Cerca does nothing while it is Nothing, and filtering
    ''' never changes it.
    ''' </summary>
    Dim AtletiList As List(Of DatiAtletaWeb)

    ''' <summary>
    ''' Output list, cleared and refilled in place by each search, so any holder of this reference
    ''' sees the new content when UpdateChanged fires.
    ''' </summary>
    Public AtletiFiltrati As New List(Of DatiAtletaWeb)

    ''' <summary>
    ''' Raised after every completed search, including the first one run by reset during Load.
    ''' </summary>
    Public Event UpdateChanged()

    Public Sub New(atleti As List(Of DatiAtletaWeb))
        MyBase.New()

        InitializeComponent()
        AtletiList = atleti
    End Sub

    ''' <summary>
    ''' The combos hold the race's own objects, so the check functions cast SelectedItem back to
    ''' DatiCategoria, DatiPercorso or DatiSocieta.
    ''' </summary>
    Private Sub LoadCombobox()
        ' Categorie
        For Each c As Obterex.Engine.Dati.DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(c)
        Next

        ' Percorsi
        For Each p As Obterex.Engine.Dati.DatiPercorso In Gara.Percorsi.Values
            cmbPercorso.Items.Add(p)
        Next

        ' Società
        For Each soc As Obterex.Engine.Dati.DatiSocieta In Gara.GetSocietaIscritte()
            cmbSocieta.Items.Add(soc)
        Next
    End Sub

    ''' <summary>
    ''' Ticking any situation box also ticks chkSituazione, but unticking does not clear it. With
    ''' chkSituazione ticked and no situation box ticked, CheckSituazione rejects every competitor.
    ''' </summary>
    Private Sub chkSIT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        chkCLA.CheckedChanged, chkMAN.CheckedChanged, _
        chkERR.CheckedChanged, chkFTM.CheckedChanged, _
        chkPAR.CheckedChanged, chkNPA.CheckedChanged, _
        chkSQU.CheckedChanged, chkRIT.CheckedChanged, _
        chkDIS.CheckedChanged, chkGAR.CheckedChanged
        ' controlla se sender è un checkbox
        Dim _chk As CheckBox = TryCast(sender, CheckBox)
        If Not (_chk Is Nothing) Then
            ' Se è chekato, selezione anche il check per Situazione
            If _chk.Checked Then
                chkSituazione.Checked = True
            End If
        End If
        Cerca()
    End Sub

    Private Sub FrmCercaFiltroWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
        LoadCombobox()
        txtNome.Focus()

        ' Course filtering is offered only for multi-course races, and leg filtering only for
        ' relays.
        chkPercorso.Enabled = Gara.MultiPercorso
        cmbPercorso.Enabled = Gara.MultiPercorso

        chkFrazione.Enabled = (Gara.TipoGara = TypeGara.Staffetta)
        udFrazione.Enabled = (Gara.TipoGara = TypeGara.Staffetta)

        ' Reset clears every filter and runs the first search, so AtletiFiltrati starts as the
        ' full list.
        cmdReset_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Only ticks the filter and does not search; the search waits for Enter or the search button.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        chkNome.Checked = True
    End Sub

    ''' <summary>
    ''' A combo selection ticks its filter and searches at once.
    ''' </summary>
    Private Sub cmbCategoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCategoria.SelectedIndexChanged
        chkCategoria.Checked = True
        Cerca()
    End Sub

    Private Sub cmbSocieta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSocieta.SelectedIndexChanged
        chkSocieta.Checked = True
        Cerca()
    End Sub

    Private Sub cmbPercorso_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPercorso.SelectedIndexChanged
        chkPercorso.Checked = True
        Cerca()
    End Sub

    Private Sub txtPettorale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPettorale.TextChanged
        chkPettorale.Checked = True
    End Sub

    Private Sub udFrazione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udFrazione.ValueChanged
        chkFrazione.Checked = True
        Cerca()
    End Sub

    Private Sub cmdCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCerca.Click
        Cerca()
    End Sub

    ''' <summary>
    ''' Without a source list there is nothing to filter, and no event is raised.
    ''' </summary>
    Private Sub Cerca()
        If AtletiList Is Nothing Then
            Return
        End If

        ' Effettua la ricerca
        Filtro()
        RaiseEvent UpdateChanged()
    End Sub

    ''' <summary>
    ''' Matches are added in the source list's order.
    ''' </summary>
    Private Sub Filtro()
        AtletiFiltrati.Clear()

        For Each at As DatiAtletaWeb In AtletiList
            If ShowAtleta(at) Then
                AtletiFiltrati.Add(at)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Starts at True and ANDs each ticked criterion, so with no box ticked every competitor is
    ''' shown. AndAlso skips later checks once one has failed.
    ''' </summary>
    Private Function ShowAtleta(at As DatiAtletaWeb) As Boolean
        Dim _ret As Boolean = True

        ' Se richiede un filtro Sul nome
        If chkNome.Checked Then
            _ret = _ret AndAlso CheckNome(at)
        End If

        ' Filtro sulla Categoria
        If chkCategoria.Checked Then
            _ret = _ret AndAlso CheckCategoria(at)
        End If

        ' filtro sulla Società
        If chkSocieta.Checked Then
            _ret = _ret AndAlso CheckSocieta(at)
        End If

        ' filtro sulla Situazione
        If chkSituazione.Checked Then
            _ret = _ret AndAlso CheckSituazione(at)
        End If

        ' filtro sulla CalleRo
        If chkCalleRo.Checked Then
            _ret = _ret AndAlso CheckCallero(at)
        End If

        ' filtro sul Nr. di pettorale
        If chkPettorale.Checked Then
            _ret = _ret AndAlso CheckPettorale(at)
        End If

        ' Course, leg and rental are not in the web copy, so they are read from the race's competitor.
        Dim a As DatiAtleta = Nothing
        ' If any race-side filter is ticked and the id is missing from Gara.Atleti, the competitor
        ' is excluded whatever the other checks say. Otherwise a is dereferenced only under a
        ' ticked box, where the lookup has succeeded.
        If (chkPercorso.Checked OrElse chkFrazione.Checked OrElse chkNoleggio.Checked) AndAlso Not Gara.Atleti.TryGetValue(at.MyId, a) Then
            Return False
        End If

        ' filtro sul Percorso
        If chkPercorso.Checked Then
            ' Course is compared by name; with no course selected, every competitor is rejected.
            _ret = _ret AndAlso cmbPercorso.SelectedItem IsNot Nothing AndAlso a.Percorso = CType(cmbPercorso.SelectedItem, DatiPercorso).Nome
        End If

        ' filtro sulla Frazione
        If chkFrazione.Checked Then
            ' The leg must equal the up-down value, e.g. Frazione 2 passes only when udFrazione
            ' shows 2.
            _ret = _ret AndAlso a.Frazione = udFrazione.Value
        End If

        ' filtro sul Noleggio
        If chkNoleggio.Checked Then
            ' Only competitors whose Noleggio0 flag is True pass.
            _ret = _ret AndAlso a.Noleggio0
        End If

        Return _ret
    End Function

    ''' <summary>
    ''' Case-insensitive substring match using invariant lowercasing: "Rossi Mario" matches "ross".
    ''' A missing name never matches, while empty search text matches every non-empty name.
    ''' </summary>
    Private Function CheckNome(at As DatiAtletaWeb) As Boolean
        Dim _str As String = at.GetNome()

        If String.IsNullOrEmpty(_str) Then
            Return False
        End If

        _str = _str.ToLower(System.Globalization.CultureInfo.InvariantCulture)
        Dim _sChk As String = txtNome.Text.ToLower(System.Globalization.CultureInfo.InvariantCulture)
        Return _str.Contains(_sChk)
    End Function

    ''' <summary>
    ''' The bib is matched as text, not as a number: bib 123 matches "2" and "12", and empty text
    ''' matches every bib.
    ''' </summary>
    Private Function CheckPettorale(at As DatiAtletaWeb) As Boolean
        Dim _str As String = String.Format("{0}", at.Pettorale)
        If String.IsNullOrEmpty(_str) Then
            Return False
        End If

        Return _str.Contains(txtPettorale.Text)
    End Function

    ''' <summary>
    ''' The text is converted with -1 as the fallback. Any negative result rejects everyone, and
    ''' otherwise the value must match exactly.
    ''' </summary>
    Private Function CheckCallero(at As DatiAtletaWeb) As Boolean
        Dim _callero As Integer = Evnovo.Utils.Instance.ConvertTo(txtCallero.Text, -1)
        If _callero < 0 Then
            Return False
        End If

        Return _callero = at.CalleRo
    End Function

    ''' <summary>
    ''' Category is compared by name; with no category selected, every competitor is rejected.
    ''' </summary>
    Private Function CheckCategoria(at As DatiAtletaWeb) As Boolean
        If cmbCategoria.SelectedItem Is Nothing Then
            Return False
        End If

        Dim c As DatiCategoria = CType(cmbCategoria.SelectedItem, DatiCategoria)
        If c Is Nothing Then
            Return False
        End If

        Return (at.Categoria = c.Nome)
    End Function

    ''' <summary>
    ''' Both nation and code must match, so two clubs sharing a code in different nations stay
    ''' distinct.
    ''' </summary>
    Private Function CheckSocieta(at As DatiAtletaWeb) As Boolean
        If cmbSocieta.SelectedItem Is Nothing Then
            Return False
        End If

        Dim soc As DatiSocieta = CType(cmbSocieta.SelectedItem, DatiSocieta)
        If soc Is Nothing Then
            Return False
        End If

        If soc.Nazione <> at.NazioneSocieta Then
            Return False
        End If

        Return (at.CodiceSocieta = soc.Codice)
    End Function

    ''' <summary>
    ''' Passes if the competitor's situation equals any ticked situation box, an OR among them; with
    ''' none ticked, it returns False.
    ''' </summary>
    Private Function CheckSituazione(at As DatiAtletaWeb) As Boolean
        If chkCLA.Checked And at.Situazione = TypeSituazione.CLA Then
            Return True
        End If

        If chkNPA.Checked And at.Situazione = TypeSituazione.NPA Then
            Return True
        End If

        If chkPAR.Checked And at.Situazione = TypeSituazione.PAR Then
            Return True
        End If

        If chkRIT.Checked And at.Situazione = TypeSituazione.RIT Then
            Return True
        End If

        If chkSQU.Checked And at.Situazione = TypeSituazione.SQU Then
            Return True
        End If

        If chkMAN.Checked And at.Situazione = TypeSituazione.MAN Then
            Return True
        End If

        If chkFTM.Checked And at.Situazione = TypeSituazione.FTM Then
            Return True
        End If

        If chkERR.Checked And at.Situazione = TypeSituazione.ERR Then
            Return True
        End If

        If chkDIS.Checked And at.Situazione = TypeSituazione.DIS Then
            Return True
        End If

        If chkGAR.Checked And at.Situazione = TypeSituazione.GAR Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Each combo is cleared before its checkbox, because clearing the selection can fire the
    ''' combo's handler, which ticks the box again and searches.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        txtNome.Text = ""
        chkNome.Checked = False
        cmbCategoria.SelectedIndex = -1
        chkCategoria.Checked = False
        cmbPercorso.SelectedIndex = -1
        chkPercorso.Checked = False
        cmbSocieta.SelectedIndex = -1
        chkSocieta.Checked = False
        chkCLA.Checked = False
        chkDIS.Checked = False
        chkERR.Checked = False
        chkFTM.Checked = False
        chkGAR.Checked = False
        chkMAN.Checked = False
        chkNPA.Checked = False
        chkPAR.Checked = False
        chkRIT.Checked = False
        chkSQU.Checked = False
        chkSituazione.Checked = False
        txtPettorale.Text = ""
        chkPettorale.Checked = False
        txtCallero.Text = ""
        chkCalleRo.Checked = False
        chkNoleggio.Checked = False
        ' Same ordering for the leg: ValueChanged can tick chkFrazione, which the next line then
        ' clears.
        udFrazione.Value = 1
        chkFrazione.Checked = False

        ' With everything cleared, this final search restores the full list, whatever intermediate
        ' searches the handlers ran.
        Cerca()
    End Sub

    ''' <summary>
    ''' Enter is the search trigger for these three text boxes, since their text changes do not
    ''' search.
    ''' </summary>
    Private Sub Text_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPettorale.KeyDown, txtCallero.KeyDown, txtNome.KeyDown
        If e.KeyCode = Keys.Enter Then
            Cerca()
        End If
    End Sub

    ''' <summary>
    ''' Rental has no input control of its own, so toggling the box runs the search directly.
    ''' </summary>
    Private Sub chkNoleggio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoleggio.CheckedChanged
        Cerca()
    End Sub
End Class
