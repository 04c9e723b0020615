' Edits one club's point adjustments, one for each competition in the project. On load,
' LoadAbbuoni fills List with a row for every competition, taking points from the club's Abbuoni
' dictionary by competition id. LoadGrid then binds List to the grid, where only the points column
' can be edited. On OK, the dictionary is rebuilt from the rows. LoadAbbuoni must run before
' LoadGrid because the binding list wraps the already filled List.
Imports System.ComponentModel
Imports DevAge.ComponentModel
Imports Obterex.Engine.Dati

Public Class frmSocietaAbbuoni

    Private ReadOnly Property Gara As DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property

    ''' <summary>
    ''' Backing rows shared by the loader, the grid binding and the save handler.
    ''' </summary>
    Private List As New List(Of DatiAbbuono)
    Private BindingList As BoundList(Of DatiAbbuono)
    Private Societa As DatiSocietaMD

    Public Sub New(soc As DatiSocietaMD)
        MyBase.New()
        InitializeComponent()
        Societa = soc
    End Sub

    Private Sub LoadGrid()
        ' Grid edits write straight into the DatiAbbuono objects in List. Blocking add and delete
        ' keeps one row per competition.
        BindingList = New BoundList(Of DatiAbbuono)(List)
        BindingList.AllowNew = False
        BindingList.AllowDelete = False
        BindingList.AllowSort = False
        Griglia.Columns.Clear()

        Dim ed As New SourceGrid.Cells.Editors.TextBox(GetType(String))
        ed.EnableEdit = False
        Dim c As SourceGrid.ColumnInfo = Griglia.Columns.Add("NomeGara",  LM.T("Gara"), ed)
        c.Width = 200

        ' A decimal spinner limited to ±10000 with a step of 10.
        Dim e As New SourceGrid.Cells.Editors.NumericUpDown(GetType([Decimal]), 10000D, -10000D, 10D)
        c = Griglia.Columns.Add("Punti",  LM.T("Punti"), e)
        c.Width = 80
        Griglia.DataSource = BindingList
    End Sub

    Private Sub frmSocietaAbbuoni_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
        LoadAbbuoni()
        LoadGrid()
    End Sub

    Private Sub LoadAbbuoni()
        List.Clear()
        For Each g As DatiGaraHeader In MyEngine.Instance.Progetto.Gare
            Dim a As New DatiAbbuono()
            a.IdGara = g.IdGara
            a.NomeGara = g.DescrizioneGara
            Dim [Double] As Double
            ' A competition with no stored entry shows 0 points.
            If Not Societa.Abbuoni.TryGetValue(g.IdGara, [Double]) Then [Double] = 0
            a.Punti = CDec([Double])
            List.Add(a)
        Next
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' The dictionary is cleared and refilled. A row set to 0 drops its key, and keys for ids
        ' no longer in the project also disappear. For example, {3: 5.0} with competition 3's row
        ' edited to 0 becomes empty.
        Societa.Abbuoni.Clear()
        For Each a As DatiAbbuono In List
            If a.Punti <> 0 Then Societa.Abbuoni(a.IdGara) = CDbl(a.Punti)
        Next
        Me.Close()
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me,  FileGuida,  HelpNavigator.TopicId,  "1135")
    End Sub

    ''' <summary>
    ''' One grid row: a competition's id, its display name and the points applied to the club.
    ''' </summary>
    Public Class DatiAbbuono
        Private _NomeGara As String = ""
        Public Property [NomeGara] As String
            Get
                Return _NomeGara
            End Get
            Set(ByVal value As String)
                _NomeGara = value
            End Set
        End Property

        Private _IdGara As Integer = 0
        Public Property [IdGara] As Integer
            Get
                Return _IdGara
            End Get
            Set(ByVal value As Integer)
                _IdGara = value
            End Set
        End Property

        Private _Punti As [Decimal] = 0D
        Public Property [Punti] As [Decimal]
            Get
                Return _Punti
            End Get
            Set(ByVal value As [Decimal])
                _Punti = value
            End Set
        End Property

    End Class
End Class
