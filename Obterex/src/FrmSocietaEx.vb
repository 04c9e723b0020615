''' <summary>
''' Lets the user pick a club enrolled in the current race, narrowing the list by nation and by a
''' text filter. The clubs are fetched once in the constructor, and every reload filters that cached
''' list. OK leaves the chosen club in Societa, and cancelling clears it.
''' </summary>
Public Class FrmSocietaEx

#Region " Costanti "

    ''' <summary>
    ''' Only its translation is shown and compared, never the constant itself.
    ''' </summary>
    Private Const TUTTE As String = "Tutte"
#End Region

#Region " ** MEMBRI PRIVATI **"
    Private SocietaIscritte As List(Of Engine.Dati.DatiSocieta)
#End Region

#Region " PROPRIETA' "
    ''' <summary>
    ''' Se non annullato, contiene la società selezionata
    ''' </summary>
    Public Societa As Engine.Dati.DatiSocieta = Nothing

    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
#End Region

    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Recupera le società iscritte
        SocietaIscritte = Gara.GetSocietaIscritte()
    End Sub

    Private Sub cmdAnnulla_Click(sender As Object, e As System.EventArgs) Handles cmdAnnulla.Click
        Societa = Nothing
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As System.EventArgs) Handles cmdOk.Click
        Societa = TryCast(listSocieta.SelectedItem, Engine.Dati.DatiSocieta)
        If Societa Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una società"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Carica le società per una determinata nazione
    ''' </summary>
    ''' <param name="nazione">codice nazionale. Tutte => carica tutte le nazioni</param>
    Private Sub CaricaElenco(nazione As String, filtro As String)
        Societa = Nothing
        listSocieta.Items.Clear()
        For Each soc In SocietaIscritte
            ' A club passes if the all-nations entry is chosen or its nation matches, and its text
            ' contains the filter; e.g. the filter "abc" keeps "XABCY".
            If (nazione = LM.T(TUTTE) OrElse nazione = soc.Nazione) AndAlso Valido(soc, filtro) Then
                listSocieta.Items.Add(soc)
            End If
        Next
    End Sub

    Private Function Valido(soc As Engine.Dati.DatiSocieta, filtro As String) As Boolean
        If String.IsNullOrEmpty(filtro) Then Return True
        ' The match ignores case and can fall anywhere in the club's display text.
        Return soc.ToString.IndexOf(filtro, StringComparison.InvariantCultureIgnoreCase) >= 0
    End Function

    Private Sub listSocieta_DoubleClick(sender As Object, e As System.EventArgs) Handles listSocieta.DoubleClick
        ' Reuses the OK logic, so a double-click either confirms or warns.
        cmdOk_Click(Nothing, Nothing)
    End Sub

    Private Sub FrmSocietaEx_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        ' Carica la combo con le nazioni
        cmbElenco.Items.Add(LM.T(TUTTE))
        Dim lstNazioni As New List(Of String)
        For Each soc In SocietaIscritte
            ' Each nation is added once, in order of first appearance.
            If Not lstNazioni.Contains(soc.Nazione) Then
                lstNazioni.Add(soc.Nazione)
            End If
        Next
        For Each naz In lstNazioni
            cmbElenco.Items.Add(naz)
        Next
        ' Moving from -1 to 0 fires SelectedIndexChanged, which loads the list before the explicit
        ' call below.
        cmbElenco.SelectedIndex = 0

        CaricaElenco(LM.T(TUTTE), "")
    End Sub

    Private Sub cmbElenco_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbElenco.SelectedIndexChanged
        ' Both handlers rebuild from both controls, so each filter stays in force while the other
        ' changes.
        CaricaElenco(Helpers.Instance.GetNazione(cmbElenco), txtFiltro.Text)
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        CaricaElenco(Helpers.Instance.GetNazione(cmbElenco), txtFiltro.Text)
    End Sub
End Class
