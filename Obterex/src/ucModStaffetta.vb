' A user control for one relay team slot. ImpostaAtletaMaster copies a master runner's bib, start
' time, category and course into fields and labels. VisualizzaAtleta switches between an empty
' panel and a details panel for Atleta. Dropping a runner onto the control adds it to Staffetta
' once it passes the category check.
Imports Obterex.Engine

Public Class ucModStaffetta

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Read from the engine on each access, so it always reflects the current race.
    ''' </summary>
    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Property Staffetta() As Dati.DatiStaffetta

    Public Property Atleta() As Dati.DatiAtleta

    Public Pettorale As Integer
    Public Tempo As TimeSpan

    Public Categoria As String
    Public Percorso As String

    ''' <summary>
    ''' Header fields are filled only when a master runner is given; the details panel is
    ''' refreshed either way.
    ''' </summary>
    Public Sub ImpostaAtletaMaster(ByVal atleta As Dati.DatiAtleta)

        If atleta IsNot Nothing Then
            Pettorale = atleta.Pettorale
            Tempo = atleta.TempoPartenza

            Categoria = atleta.Categoria
            Percorso = atleta.Percorso

            lblPettorale.Text = atleta.Pettorale.ToString
            lblCategoria.Text = atleta.Categoria
            lblPercorso.Text = atleta.Percorso
            lblPartenza.Text = Utils.Instance.TsToString(atleta.TempoPartenza)
        End If

        VisualizzaAtleta(Me.Atleta)

    End Sub

    Private Sub VisualizzaAtleta(ByVal atleta As Dati.DatiAtleta)
        ' Skips the refresh when the panels are not created yet.
        If groupNothing Is Nothing Or groupDatiAtleta Is Nothing Then Return

        If Me.Atleta Is Nothing Then
            groupNothing.Visible = True : groupDatiAtleta.Visible = False
        Else
            groupNothing.Visible = False : groupDatiAtleta.Visible = True

            lblNome.Text = atleta.GetNome
            lblSocieta.Text = atleta.Societa
        End If

    End Sub

    Private Sub Box_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)

        If Not e.Data.GetDataPresent(DataFormats.StringFormat) Then Return
        Dim dataForAtleta As String = TryCast(e.Data.GetData(DataFormats.StringFormat), String)
        If String.IsNullOrEmpty(dataForAtleta) Then Return
        ' "AT17" becomes 17; -1 is passed as the fallback for text that isn't numeric, and the
        ' next line rejects it as an unknown id.
        Dim idAtleta As Integer = Evnovo.Utils.Instance.ConvertTo(dataForAtleta.Replace("AT", ""), -1)
        If Not Gara.Atleti.ContainsKey(idAtleta) Then Return
        Dim atleta As Dati.DatiAtleta = Gara.Atleti(idAtleta)


        ' Only a team that already has members is checked, so the first runner dropped sets the
        ' category the others must match.
        If Staffetta.Atleti.Count > 0 Then
            Dim catStaffetta As Dati.DatiCategoria = Staffetta.GetCategoria(Gara)
            If catStaffetta Is Nothing Then
                MessageBox.Show("Verificare categoria primo atleta.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            If atleta.Categoria <> catStaffetta.Nome Then
                MessageBox.Show("Atleta di categoria diversa.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
        End If


        Staffetta.Atleti.Add(idAtleta)
        ' The runner just added becomes the one shown in the details panel.
        Me.Atleta = atleta
        VisualizzaAtleta(Me.Atleta)
    End Sub

    Private Sub Box_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Every drag is accepted here; the payload is only checked on drop.
        e.Effect = DragDropEffects.All
    End Sub
End Class
