' Dialog for choosing one club, either from those entered in the current race or from the full
' list Elenchi keeps under "ITA". The constructor fixes the source list once. Load copies it into
' the combo box and preselects any club the caller placed in Societa beforehand. Search runs the
' helper over that same list and selects its result. Select stores the chosen club in Societa,
' while Exit leaves it Nothing for the caller.
Imports Obterex.Engine
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Dati

Friend Class FrmSocieta
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller may set this before showing the form to preselect a club; after closing it holds
    ''' the choice, or Nothing on exit.
    ''' </summary>
    Public Societa As ElencoSocieta = Nothing
    Private SoloSocietaIscritte As Boolean = False
    Private ElencoSocieta As New List(Of ElencoSocieta)

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New()
        ' With no argument the dialog offers the full list rather than only entered clubs.
        MyClass.New(False)
    End Sub

    Public Sub New(ByVal soloiscritte As Boolean)
        MyBase.New()
        InitializeComponent()
        SoloSocietaIscritte = soloiscritte

        If SoloSocietaIscritte Then
            ' Here the helper's list replaces the initially created empty list instead of being
            ' appended to it.
            ElencoSocieta = Helpers.Instance.GetSocietaIscritte
        Else
            ElencoSocieta.AddRange(Elenchi.Instance.Societa("ITA").Values)
        End If
    End Sub


    Private Sub cmdCerca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCerca.Click
        Dim Soc = Helpers.Instance.CercaSocieta(ElencoSocieta)
        If Soc IsNot Nothing Then
            CmbSocieta.SelectedItem = Soc
        End If
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Societa = Nothing
        Me.Close()
    End Sub

    Private Sub CmdSeleziona_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSeleziona.Click
        ' Both checks must pass, so typed text that matches no item is rejected.
        If CmbSocieta.Text <> "" AndAlso CmbSocieta.SelectedItem IsNot Nothing Then
            Societa = CmbSocieta.SelectedItem
            Me.Close()
        Else
            MsgBox(LM.T("Nessuna società selezionata."), MsgBoxStyle.Exclamation, LM.T("Società"))
        End If
    End Sub

    Private Sub FrmSocieta_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        CmbSocieta.Items.Clear()
        For Each eSocieta As ElencoSocieta In ElencoSocieta
            CmbSocieta.Items.Add(eSocieta)
        Next

        ' Preselection runs after the items are loaded, because it refers to one of them.
        If Societa IsNot Nothing Then
            CmbSocieta.SelectedItem = Societa
        End If
    End Sub
End Class
