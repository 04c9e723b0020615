' Filters the current race's athletes: each criterion checkbox turns on one test in ShowAtleta,
' and an athlete is kept only if it passes every test that is on. Changing a combo, a status box,
' the rental box or the leg counter ticks its checkbox and searches at once. The three text boxes
' only tick theirs, and the search waits for Enter or the search button. Cerca rebuilds
' AtletiFiltrati, redraws the tree in extended mode and raises UpdateChanged. Picking a tree node
' raises AtletaSelezionato with the athlete found in Gara.Atleti from the id in the node key.
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Api
Imports Evnovo.Utils

Public Class FrmCercaFiltro

    ''' <summary>
    ''' Raised at the end of every Cerca, after AtletiFiltrati has been rebuilt, so handlers can
    ''' read the new result straight away.
    ''' </summary>
    Public Event UpdateChanged()
    ''' <summary>
    ''' Raised only from the tree, which is visible only in extended mode.
    ''' </summary>
    Public Event AtletaSelezionato(ByVal atleta As DatiAtleta)

    ''' <summary>
    ''' Read from the engine singleton on every access, so combos, enabled states and node lookups
    ''' use whatever race is current then, not the gara given to CreateForm.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Always the same list instance: Filtro clears and refills it instead of replacing it, so a
    ''' reference held by the owner stays current.
    ''' </summary>
    Public AtletiFiltrati As New List(Of DatiAtleta)
    ''' <summary>
    ''' The caller's list, kept as given. If it is Nothing, Cerca does nothing at all.
    ''' </summary>
    Private AtletiList As List(Of DatiAtleta)
    Private Extended As Boolean

    Public Sub New(ByVal atleti As List(Of DatiAtleta))
        Call Me.New(atleti, False)
    End Sub

    Public Sub New(ByVal atleti As List(Of DatiAtleta), ByVal extended As Boolean)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        AtletiList = atleti
        Me.Extended = extended

        ' Aggiungere eventuale codice di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    ''' <summary>
    ''' Copies the race's athletes into a new list sorted with OrdinaPerNome; Filtro keeps source
    ''' order, so results and tree come out in that order.
    ''' </summary>
    Public Shared Function CreateForm(ByVal gara As DatiGara, ByVal extended As Boolean) As FrmCercaFiltro
        Dim atleti As List(Of DatiAtleta) = New List(Of DatiAtleta)()
        atleti.AddRange(gara.Atleti.Values)
        atleti.Sort(New Obterex.Engine.Compare.OrdinaPerNome())
        Return New FrmCercaFiltro(atleti, extended)
    End Function

#Region "Routines private"

    ''' <summary>
    ''' Adds the data objects themselves as combo items; CheckCategoria, CheckPercorso and
    ''' CheckSocieta read SelectedItem back as those types.
    ''' </summary>
    Private Sub LoadCombobox()
        For Each cat In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
        For Each perc In Gara.Percorsi.Values
            cmbPercorso.Items.Add(perc)
        Next
        For Each socit In Gara.GetSocietaIscritte()
            cmbSocieta.Items.Add(socit)
        Next
    End Sub

    ''' <summary>
    ''' Ticking any status box also ticks the master box so CheckSituazione applies. Unticking one
    ''' never clears the master, so with the master on and no status ticked every athlete is
    ''' rejected.
    ''' </summary>
    Private Sub chkSIT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSJ.CheckedChanged, chkSQU.CheckedChanged, chkRIT.CheckedChanged, chkPAR.CheckedChanged, chkNPA.CheckedChanged, chkMAN.CheckedChanged, chkGAR.CheckedChanged, chkFTM.CheckedChanged, chkERR.CheckedChanged, chkDIS.CheckedChanged, chkCLA.CheckedChanged
        Dim chk As CheckBox = TryCast(sender, CheckBox)
        If chk IsNot Nothing AndAlso chk.Checked Then chkSituazione.Checked = True
        Cerca()
    End Sub

    ''' <summary>
    ''' The controls are enabled for the race type before the reset. The reset then unticks
    ''' everything and runs the first Cerca, so the result starts as the full list.
    ''' </summary>
    Private Sub FrmCercaFiltro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Call LoadCombobox()
        txtNome.Focus()
        chkPercorso.Enabled = Gara.MultiPercorso
        cmbPercorso.Enabled = Gara.MultiPercorso
        chkFrazione.Enabled = Gara.TipoGara = TypeGara.Staffetta
        udFrazione.Enabled = Gara.TipoGara = TypeGara.Staffetta

        Call cmdReset_Click(Nothing, Nothing)

        ' In extended mode the form grows to 474 px and the tree is stretched down to 40 px above
        ' the form's bottom edge.
        If Extended Then
            Me.Height = 474
            Tree.Visible = True
            Tree.Height = Me.Height - Tree.Top - 40
        End If

    End Sub

    ''' <summary>
    ''' Only ticks the filter; no search runs until Enter or the search button.
    ''' </summary>
    Private Sub txtNome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.TextChanged
        chkNome.Checked = True
    End Sub

    ''' <summary>
    ''' Combo changes tick their filter and search immediately, and this also happens when the reset
    ''' clears a selection.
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

    Private Sub cmdCerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerca.Click
        Cerca()
    End Sub

    Private Sub Cerca()
        If AtletiList Is Nothing Then Return

        ' Strips leading zeros so that, for example, "007" becomes "7" before CheckPettorale's
        ' substring test against the bib number's plain text; text that gives no number becomes
        ' "0".
        If chkPettorale.Checked AndAlso txtPettorale.Text.StartsWith("0") Then
            Dim p As Integer = Evnovo.Utils.Instance.ConvertTo(txtPettorale.Text, 0)
            txtPettorale.Text = String.Format("{0}", p)
        End If

        Filtro()

        If Extended Then
            Call CaricaListaAtleti(AtletiFiltrati)
        End If

        RaiseEvent UpdateChanged()
    End Sub

    ''' <summary>
    ''' Athletes that pass get Selezionato reset to False; those that fail keep whatever flag they
    ''' had.
    ''' </summary>
    Private Sub Filtro()
        AtletiFiltrati.Clear()
        For Each atleta In AtletiList
            If ShowAtleta(atleta) Then
                atleta.Selezionato = False
                AtletiFiltrati.Add(atleta)
            End If
        Next
    End Sub

    ''' <summary>
    ''' An AND of the enabled tests; with no checkbox ticked every athlete passes.
    ''' </summary>
    Private Function ShowAtleta(ByVal at As DatiAtleta) As Boolean
        Dim v As Boolean = True

        If chkNome.Checked Then v = v AndAlso CheckNome(at)
        If chkCategoria.Checked Then v = v AndAlso CheckCategoria(at)
        If chkSocieta.Checked Then v = v AndAlso CheckSocieta(at)
        If chkPercorso.Checked Then v = v AndAlso CheckPercorso(at)
        If chkSituazione.Checked Then v = v AndAlso CheckSituazione(at)
        If chkCalleRo.Checked Then v = v AndAlso CheckCallero(at)
        If chkNoleggio.Checked Then v = v AndAlso at.Noleggio0

        If chkFrazione.Checked Then v = v AndAlso CheckFrazione(at)
        If chkPettorale.Checked Then v = v AndAlso CheckPettorale(at)

        Return v
    End Function

    ''' <summary>
    ''' Case-insensitive substring match. Empty search text matches every athlete with a name, while
    ''' athletes with no name fail whenever the filter is on.
    ''' </summary>
    Private Function CheckNome(ByVal at As DatiAtleta) As Boolean
        Dim n1 As String = at.GetNome
        If String.IsNullOrEmpty(n1) Then Return False

        n1 = n1.ToLower(Globalization.CultureInfo.InvariantCulture)
        Dim n2 As String = txtNome.Text.ToLower(Globalization.CultureInfo.InvariantCulture)
        Return n1.Contains(n2)
    End Function

    ''' <summary>
    ''' Substring match on the bib's text: "12" matches 12, 112 and 120, and empty text matches
    ''' everyone.
    ''' </summary>
    Private Function CheckPettorale(ByVal at As DatiAtleta) As Boolean
        Dim n1 As String = String.Format("{0}", at.Pettorale)
        If String.IsNullOrEmpty(n1) Then Return False
        Return n1.Contains(txtPettorale.Text)
    End Function

    Private Function CheckCallero(ByVal at As DatiAtleta) As Boolean
        ' With the -1 fallback, text that gives no number, or a negative one, makes the CalleRo
        ' filter reject everyone.
        Dim n1 As Integer = Evnovo.Utils.Instance.ConvertTo(txtCallero.Text, -1)
        If n1 < 0 Then Return False
        ' A match on either of the two CalleRo fields is enough.
        Return n1 = at.CalleRo OrElse n1 = at.CalleRo2
    End Function

    ''' <summary>
    ''' With the filter ticked but nothing selected, everyone is rejected; categories are matched by
    ''' name.
    ''' </summary>
    Private Function CheckCategoria(ByVal at As DatiAtleta) As Boolean
        If cmbCategoria.SelectedItem Is Nothing Then Return False
        Dim c As DatiCategoria = cmbCategoria.SelectedItem
        If c Is Nothing Then Return False
        Return at.Categoria = c.Nome
    End Function

    Private Function CheckPercorso(ByVal at As DatiAtleta) As Boolean
        If cmbPercorso.SelectedItem Is Nothing Then Return False
        Dim p As DatiPercorso = cmbPercorso.SelectedItem
        If p Is Nothing Then Return False
        Return at.Percorso = p.Nome
    End Function

    ''' <summary>
    ''' Both the nation and the club code must equal the selected club's.
    ''' </summary>
    Private Function CheckSocieta(ByVal at As DatiAtleta) As Boolean
        If cmbSocieta.SelectedItem Is Nothing Then Return False
        Dim p As DatiSocieta = cmbSocieta.SelectedItem
        If p Is Nothing Then Return False
        If p.Nazione <> at.NazioneSocieta Then Return False
        Return at.CodiceSocieta = p.Codice
    End Function

    ''' <summary>
    ''' An OR over the ticked status boxes: an athlete passes if its Situazione equals any ticked
    ''' one. The SJ box tests the SubJudice flag on its own, whatever the Situazione.
    ''' </summary>
    Private Function CheckSituazione(ByVal at As DatiAtleta) As Boolean

        If chkCLA.Checked And at.Situazione = TypeSituazione.CLA Then Return True
        If chkNPA.Checked And at.Situazione = TypeSituazione.NPA Then Return True
        If chkPAR.Checked And at.Situazione = TypeSituazione.PAR Then Return True
        If chkRIT.Checked And at.Situazione = TypeSituazione.RIT Then Return True
        If chkSQU.Checked And at.Situazione = TypeSituazione.SQU Then Return True
        If chkMAN.Checked And at.Situazione = TypeSituazione.MAN Then Return True
        If chkFTM.Checked And at.Situazione = TypeSituazione.FTM Then Return True
        If chkERR.Checked And at.Situazione = TypeSituazione.ERR Then Return True
        If chkDIS.Checked And at.Situazione = TypeSituazione.DIS Then Return True
        If chkGAR.Checked And at.Situazione = TypeSituazione.GAR Then Return True
        If chkSJ.Checked And at.SubJudice Then Return True
        Return False
    End Function

    Private Function CheckFrazione(ByVal at As DatiAtleta) As Boolean
        ' Compares the athlete's leg with the up-down counter's current value.
        Return at.Frazione = udFrazione.Value
    End Function

    ''' <summary>
    ''' Each value is reset before its checkbox is unticked. Clearing text, combos or the counter
    ''' fires the handlers that tick the box again, so the reverse order would leave those filters
    ''' on. Several of those handlers also run Cerca along the way, and the final call gives the
    ''' clean result.
    ''' </summary>
    Private Sub cmdReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReset.Click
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
        chkSJ.Checked = False
        chkSituazione.Checked = False

        txtPettorale.Text = ""
        chkPettorale.Checked = False

        txtCallero.Text = ""
        chkCalleRo.Checked = False

        chkNoleggio.Checked = False

        ' Leg 1 is the starting value; the filter stays off until the counter is changed or Cerca
        ' runs with chkFrazione ticked.
        udFrazione.Value = 1
        chkFrazione.Checked = False

        Cerca()
    End Sub

    ''' <summary>
    ''' Enter in any of the three text boxes runs the search their TextChanged handlers only
    ''' prepared.
    ''' </summary>
    Private Sub Text_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNome.KeyDown, txtCallero.KeyDown, txtPettorale.KeyDown
        If e.KeyCode = Keys.Enter Then Cerca()
    End Sub

    Private Sub chkNoleggio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoleggio.CheckedChanged
        Cerca()
    End Sub

    Private Sub txtCallero_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCallero.TextChanged
        chkCalleRo.Checked = True
    End Sub

    ''' <summary>
    ''' Finds the club picked in the dialog by code and nation and selects it, which through
    ''' SelectedIndexChanged ticks the club filter and searches. If no item matches, nothing
    ''' changes.
    ''' </summary>
    Private Sub cmdCercaSocietà_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCercaSocietà.Click
        Using frm As New FrmSocietaEx
        If frm.ShowDialog() = DialogResult.OK Then
            For i As Integer = 0 To cmbSocieta.Items.Count - 1
                Dim soc As DatiSocieta = TryCast(cmbSocieta.Items(i), DatiSocieta)

                If soc.Codice = frm.Societa.Codice AndAlso soc.Nazione = frm.Societa.Nazione Then
                    cmbSocieta.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
        End Using
    End Sub

#End Region

#Region "Routines per Tree"

    ''' <summary>
    ''' Rebuilt from scratch on each search. The key is "AT" plus MyId, e.g. id 42 gives "AT42", and
    ''' NodeSelected parses it back.
    ''' </summary>
    Private Sub CaricaListaAtleti(ByVal atleti As List(Of DatiAtleta))
        Tree.Nodes.Clear()
        For Each at As DatiAtleta In atleti
            Dim chiave As String = "AT" & CStr(at.MyId)
            Dim icona As String = IconaAtleta(at)
            Tree.Nodes.Add(chiave, at.GetNome, icona, icona)
        Next
    End Sub

    Private Function IconaAtleta(ByVal atleta As DatiAtleta) As String
        Dim nomeImage As String = ""

        ' A loaded and checked SportIdent card takes priority over any situation colour.
        ' Situations with no case below get an empty image key.
        If atleta.SportIdentCaricato And atleta.SportIdentControllo Then
            nomeImage = "FacciaGialla"
        Else
            Select Case atleta.Situazione
                Case TypeSituazione.CLA
                    nomeImage = "FacciaVerde"
                Case TypeSituazione.DIS, TypeSituazione.FTM, TypeSituazione.NPA
                    nomeImage = "FacciaGrigia"
                Case TypeSituazione.GAR, TypeSituazione.GAR
                    nomeImage = "FacciaBianca"
                Case TypeSituazione.MAN, TypeSituazione.ERR, TypeSituazione.RIT
                    nomeImage = "FacciaRossa"
                Case TypeSituazione.SQU
                    nomeImage = "FacciaViola"
            End Select
        End If
        Return nomeImage
    End Function

    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
        Call NodeSelected()
    End Sub

    ''' <summary>
    ''' Undoes the node key: drops the "AT" prefix, requires a numeric rest and looks the id up in
    ''' the current race, returning silently at the first failure.
    ''' </summary>
    Private Sub NodeSelected()
        If Tree.SelectedNode Is Nothing Then Return

        If Not Tree.SelectedNode.Name.StartsWith("AT") Then Return
        Dim s1 As String = Tree.SelectedNode.Name.Substring(2)
        If Not TestNumero(s1) Then Return
        Dim i1 As Integer = Evnovo.Utils.Instance.ConvertTo(s1)
        If Not Gara.Atleti.ContainsKey(i1) Then Return

        RaiseEvent AtletaSelezionato(Gara.Atleti(i1))
    End Sub

    ''' <summary>
    ''' Focus set during Load comes before the form is visible, so the first paint puts the caret
    ''' into the name box once.
    ''' </summary>
    Private first As Boolean = True
    Private Sub FrmCercaFiltro_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If first Then
            txtNome.Focus()
            first = False
        End If
    End Sub

#End Region

End Class
