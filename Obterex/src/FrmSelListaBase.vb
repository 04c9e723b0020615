Imports Obterex.Engine

Friend Class FrmSelListaBase
    Inherits System.Windows.Forms.Form

	Public Sub New(ByVal listaCategoria As String)
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Stored here because the combo box is filled only later, in Load, where this name is used
        ' to preselect an entry.
        SelLista = listaCategoria
		'Add any initialization after the InitializeComponent() call.
		
	End Sub

    ''' <summary>
    ''' Result read by the caller after the form closes; Cancel resets it to Nothing, OK sets it to
    ''' the chosen list.
    ''' </summary>
    Public Lista As Dictionary(Of String, Dati.ElencoListaBase) = Nothing
    ''' <summary>
    ''' Changes only when the checkbox state changes.
    ''' </summary>
    Public ListaInvertita As Boolean = True
    Private SelLista As String = Nothing

	Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Lista = Nothing
		Me.Close()
	End Sub

    Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        ' The selected item's text is the key looked up in ListeBase.
        If CmbLista.Text <> "" Then
            Lista = Managers.Elenchi.Instance.ListeBase(CStr(CmbLista.SelectedItem))
            Me.Close()
        Else
            MsgBox(LM.T("Nessuna lista base selezionata."), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, LM.T("Seleziona Lista Base"))
        End If
    End Sub

    Private Sub CaricaListe()
        CmbLista.Items.Clear()
        ' The combo holds the ListeBase keys as strings, in the dictionary's enumeration order.
        For Each L As String In Managers.Elenchi.Instance.ListeBase.Keys
            CmbLista.Items.Add(L)
        Next
    End Sub

    Private Sub FrmSelListaBase_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, Me.ToolTip1)
        CaricaListe()
        ' If no key equals SelLista, nothing is preselected and OK warns until the user picks one.
        For Each item As String In CmbLista.Items
            If item = SelLista Then CmbLista.SelectedItem = item
        Next
    End Sub

    Private Sub chkOrdineInverso_CheckedChanged(sender As Object, e As EventArgs) Handles chkOrdineInverso.CheckedChanged
        ListaInvertita = chkOrdineInverso.Checked
    End Sub
End Class
