' Shows a dialog for picking a company from the list for one nation, narrowed by a text filter. On
' load it fills the nation combo, selects the starting nation and preselects the starting company.
' Changing the nation or the filter rebuilds the list. OK or a double click returns the choice
' through the public fields, and closes with DialogResult.OK only when a company is selected.
Imports Obterex.Engine

Public Class FrmSelezionaSocieta
    Public Sub New()
        ' Starts with no company to preselect, an empty label and the nation taken from the
        ' engine's default archive option.
        Me.New(0, "", [MyEngine].Instance.Opzioni.DefaultArchivio)
    End Sub
    ''' <summary>
    ''' Nation and company codes given to the constructor, read only at load time to preselect
    ''' entries.
    ''' </summary>
    Private SelNazione As String = ""
    Private SelCodice As Integer = 0
    Public Sub New(ByVal code As String, ByVal societa As String, ByVal nazione As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.lblSelezionata.Text = societa
        Me.SelCodice = code
        ' Add any initialization after the InitializeComponent() call.
        Me.SelNazione = nazione
    End Sub
    ''' <summary>
    ''' Results read by the caller; Societa is not Nothing only after OK found a selected company.
    ''' </summary>
    Public Societa As Engine.Dati.ElencoSocieta = Nothing
    Public Nazione As Engine.Dati.ElencoNazione = Nothing

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Societa = Nothing
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Societa = TryCast(Me.listSocieta.SelectedItem, Engine.Dati.ElencoSocieta)
        Nazione = TryCast(Me.cmbElenco.SelectedItem, Engine.Dati.ElencoNazione)
        If Societa Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una società"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub CaricaElenco(ByVal nazione As String, ByVal filtro As String, Optional ByVal code As Integer = 0)
        Me.Societa = Nothing
        Me.listSocieta.Items.Clear()
        Dim corrispondente As Dati.ElencoSocieta = Nothing
        For Each item As Dati.ElencoSocieta In Engine.Managers.Elenchi.Instance.GetSocieta(nazione).Values
            If Valido(item, filtro) Then
                Me.listSocieta.Items.Add(item)
                ' A code of 0, which the combo and filter handlers pass by default, never
                ' preselects; only an item that passes the filter can be preselected.
                If code > 0 AndAlso item.Codice = code Then corrispondente = item
            End If

        Next
        If Not (corrispondente Is Nothing) Then
            Me.listSocieta.SelectedItem = corrispondente
        End If
    End Sub

    Private Function Valido(ByVal soc As Engine.Dati.ElencoSocieta, ByVal filtro As String) As Boolean
        If String.IsNullOrEmpty(filtro) Then Return True
        ' Case-insensitive substring match on the item's display text, so filter "ros" keeps an
        ' item shown as "Rossi Spa".
        Return soc.ToString().IndexOf(filtro, StringComparison.InvariantCultureIgnoreCase) >= 0
    End Function

    Private Sub listSocieta_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles listSocieta.DoubleClick
        ' Reuses the OK logic, so a double click with nothing selected shows the warning instead
        ' of closing.
        cmdOk_Click(Nothing, Nothing)
    End Sub

    Private Sub FrmSelezionaSocieta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Dim selind As Engine.Dati.ElencoNazione = Nothing
        For Each nazione As Engine.Dati.ElencoNazione In Engine.Managers.Elenchi.Instance.NazioniSocieta
            cmbElenco.Items.Add(nazione)
            If nazione.Codice = Me.SelNazione Then selind = nazione
        Next
        If Not (selind Is Nothing) Then
            Me.cmbElenco.SelectedItem = selind
            ' Setting SelectedItem above already raises SelectedIndexChanged, which reloads
            ' without a code; this second load is what preselects the starting company.
            CaricaElenco(selind.Codice, "", SelCodice)
        End If
    End Sub

    Private Sub cmbElenco_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbElenco.SelectedIndexChanged
        CaricaElenco([Helpers].Instance.GetNazione(cmbElenco), txtFiltro.Text)
    End Sub

    Private Sub txtFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFiltro.TextChanged
        CaricaElenco([Helpers].Instance.GetNazione(cmbElenco), txtFiltro.Text)
    End Sub
End Class
