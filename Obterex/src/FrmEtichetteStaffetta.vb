' Builds a PDF of relay labels or Trail-O cards for a filtered set of athletes from the current
' race, then opens the file. The print type is fixed in the constructor and selects both the
' window title and the exporter. On print, the click handler validates the checked filter,
' GetAtleti copies the bib range or category from the controls into fields, AddAtleta tests every
' athlete against the checked filter, and the result is sorted by the checked order option. The
' club filter relies on the club chosen earlier through the club dialog.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Obterex.Engine
Imports Obterex.Engine.Compare
Imports Evnovo

Friend Class FrmEtichetteStaffetta
Inherits System.Windows.Forms.Form
#Region "Finestra"
    Private ReadOnly Property Gara() As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
#End Region

#Region "Etichetta"

    ''' <summary>
    ''' Inclusive bib range, written only by GetAtleti when the bib option is checked and read only
    ''' by AddAtleta under that same option.
    ''' </summary>
    Private Min As Integer = 0
    Private Max As Integer = 0
    Private Categoria As Dati.DatiCategoria = Nothing
    Private Tipo As TipoStampaEtichetta = TipoStampaEtichetta.Staffetta
    Private Societa As Dati.DatiSocieta = Nothing
#End Region

    Friend Sub New(ByVal type As TipoStampaEtichetta)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Tipo = type
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click

        Me.Close()

    End Sub

    Private Sub CmdSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSocieta.Click

        Dim fSoc As New FrmSocietaEx
        If (fSoc.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            TxtSocieta.Text = fSoc.Societa.ToString
            ' The chosen club object is kept for AddAtleta, which compares its code and nation;
            ' the text box only displays it.
            Me.Societa = fSoc.Societa
        End If


    End Sub

    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click


        If Me.OptSocieta.Checked And Me.Societa Is Nothing Then
            VB.MsgBox(LM.T("Selezionare una società."), MsgBoxStyle.Information, "Obterex")
            Exit Sub
        End If

        If Me.OptPettorale.Checked Then
            ' The two fallback values differ, so this test only compares the fields once both
            ' convert; with Min 50 and Max 20 the range is reversed and the message appears before
            ' the per-field checks below.
            If Evnovo.Utils.Instance.ConvertTo(Me.TxtPettoraleMin.Text, Integer.MaxValue) > Evnovo.Utils.Instance.ConvertTo(Me.TxtPettoraleMax.Text, Integer.MinValue) Then
                VB.MsgBox(LM.T("Controllare i dati pettorale."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
            If String.IsNullOrEmpty(Me.TxtPettoraleMin.Text) OrElse Not Evnovo.Utils.Instance.IsValidNumber(Me.TxtPettoraleMin.Text) Then
                VB.MsgBox(LM.T("Inserire codice pettorale valido (Min)."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
            If String.IsNullOrEmpty(Me.TxtPettoraleMax.Text) OrElse Not Evnovo.Utils.Instance.IsValidNumber(Me.TxtPettoraleMax.Text) Then
                VB.MsgBox(LM.T("Inserire codice pettorale valido (Max)."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
        End If
        If Me.optCategoria.Checked Then
            If Me.cmbCategoria.SelectedIndex < 0 Then
                VB.MsgBox(LM.T("Selezionare categoria."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
        End If


        ' An empty list also results when no filter option is checked, because AddAtleta then
        ' rejects every athlete.
        Dim l As List(Of Dati.DatiAtleta) = GetAtleti()

        If l.Count <= 0 Then
            MessageBox.Show(LM.T("Nessun atleta da stampare"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim fl As String = Exp.GetFreeFile("Stampa", "pdf")

        ' Each type has its own test, so a type matching none of them silently produces no PDF;
        ' the two Trail card types call the same exporter and differ only in the first flag.
        If Tipo = TipoStampaEtichetta.Staffetta Then
            If ExpPDF2.Instance.ExpPDFEtichetteStaffetta(fl, l) Then
                OpenLink(fl)
            End If
        End If

        If Tipo = TipoStampaEtichetta.CartellinoTrail Then
            If ExpPDF2.Instance.ExpPDFCartellinoTrail(fl, l, True, False) Then
                OpenLink(fl)
            End If
        End If

        If Tipo = TipoStampaEtichetta.CartellinoTrailPercorso Then
            If ExpPDF2.Instance.ExpPDFCartellinoTrail(fl, l, False, False) Then
                OpenLink(fl)
            End If
        End If

        If Tipo = TipoStampaEtichetta.CartellinoTrailGSS Then
            If ExpPDF2.Instance.ExpPDFCartellinoTrailGSS(fl, l) Then
                OpenLink(fl)
            End If
        End If


    End Sub

    Private Sub FrmEtichetteStaffetta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)

        ' Only the two Trail card types retitle the window; GSS cards keep the designer title.
        If Tipo = TipoStampaEtichetta.CartellinoTrail Or Tipo = TipoStampaEtichetta.CartellinoTrailPercorso Then
            Me.Text = LM.T("Stampa Cartellini Trail-O")
        End If

        Dim d As Dati.DatiCategoria
        ' The combo holds the category objects themselves, so GetAtleti can cast SelectedItem
        ' straight back to DatiCategoria.
        cmbCategoria.Items.Clear()
        For Each d In Gara.Categorie.Values
            cmbCategoria.Items.Add(d)
        Next d

    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        If Tipo = TipoStampaEtichetta.Staffetta Then
            Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1175")
        End If
    End Sub

#Region "Funzioni di stampa"

    Private Function GetAtleti() As List(Of Dati.DatiAtleta)

        ' The click handler has already rejected empty or non-numeric bib fields, so the fallback
        ' of 0 is not expected to be used here.
        If Me.OptPettorale.Checked Then
            Min = Evnovo.Utils.Instance.ConvertTo(Me.TxtPettoraleMin.Text, 0)
            Max = Evnovo.Utils.Instance.ConvertTo(Me.TxtPettoraleMax.Text, 0)
        End If

        If Me.optCategoria.Checked Then
            Categoria = CType(Me.cmbCategoria.SelectedItem, Dati.DatiCategoria)
        End If

        Dim l As New List(Of Dati.DatiAtleta)

        Dim at As Dati.DatiAtleta
        For Each at In Gara.Atleti.Values
            If AddAtleta(at) Then l.Add(at)
        Next at

        ' If no order option is checked, the list stays in the enumeration order of
        ' Gara.Atleti.Values.
        If Me.optOrdinePettorale.Checked Then
            l.Sort(New OrdinaPettorale)
        ElseIf Me.optOrdineSocieta.Checked Then
            l.Sort(New OrdinaPerSocieta)
        ElseIf Me.optOrdineTempo.Checked Then
            l.Sort(New OrdinaTempiGriglia)
        ElseIf Me.optOrdineCategoria.Checked Then
            l.Sort(New OrdinaPerCategoria)
        End If


        Return l

    End Function

    Private Function AddAtleta(ByVal at As Dati.DatiAtleta) As Boolean

        ' The "all" option bypasses every filter; otherwise exactly the first checked filter among
        ' bib, category and club decides.
        If Me.OptTutte.Checked Then Return True

        If Me.OptPettorale.Checked Then
            ' Both ends are inclusive: with Min 10 and Max 20, bibs 10 and 20 are kept and 21 is
            ' dropped.
            If at.Pettorale < Min OrElse at.Pettorale > Max Then
                Return False
            End If
        ElseIf Me.optCategoria.Checked Then
            ' Athletes store the category by name, so matching is on the name string rather than
            ' on the object.
            If at.Categoria <> Categoria.Nome Then
                Return False
            End If
        ElseIf Me.OptSocieta.Checked Then
            ' Both the club code and its nation must match, so clubs sharing a code across nations
            ' stay separate.
            If at.CodiceSocieta <> Me.Societa.Codice OrElse at.NazioneSocieta <> Me.Societa.Nazione Then Return False
        Else
            Return False
        End If

        Return True

    End Function

#End Region

End Class
