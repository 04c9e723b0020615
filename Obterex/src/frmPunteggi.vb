Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers

''' <summary>
''' Scoring of the race: the scoring type, and per category the points of the first, of the other
''' classified and non-classified athletes, and the fixed points table by position.
''' </summary>
Public Class frmPunteggi

    Private Caricato As Boolean

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Categoria As DatiCategoria
        Get
            Return TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        End Get
    End Property

    Private Sub frmPunteggi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        grdPunti.Columns.Add("Pos", LM.T("Pos."))
        grdPunti.Columns.Add("Punti", LM.T("Punti"))
        grdPunti.Columns(0).ReadOnly = True
        grdPunti.Columns(0).Width = 50
        For i As Integer = 1 To Punteggi.MAX_PUNTEGGIO_FISSO
            grdPunti.Rows.Add(i, 0)
        Next
        For Each tipo As PunteggiType In [Enum].GetValues(GetType(PunteggiType))
            cmbTipoPunteggio.Items.Add(tipo)
        Next
        cmbTipoPunteggio.SelectedItem = Gara.TipoPunteggio
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0
        Caricato = True
    End Sub

    ''' <summary>
    ''' A new scoring type may reload every category's default points, on request.
    ''' </summary>
    Private Sub cmbTipoPunteggio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoPunteggio.SelectedIndexChanged
        If Not Caricato Then Exit Sub
        Gara.TipoPunteggio = CType(cmbTipoPunteggio.SelectedItem, PunteggiType)
        If MessageBox.Show(LM.T("Caricare i punteggi predefiniti in tutte le categorie?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Helpers.Instance.RicaricaPunteggiDefaultCategorie()
            MostraCategoria()
        End If
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        MostraCategoria()
    End Sub

    Private Sub MostraCategoria()
        Dim cat = Categoria
        If cat Is Nothing Then Exit Sub
        chkClassifica.Checked = cat.Classifica
        udPuntiPrimo.Value = cat.PuntiPrimo
        udPuntiAltri.Value = cat.PuntiAltri
        udPuntiNoCL.Value = cat.PuntiNoCL
        udPuntiCategoria.Value = cat.PuntiCategoria
        For i As Integer = 0 To grdPunti.Rows.Count - 1
            grdPunti.Rows(i).Cells(1).Value = cat.Punti(i)
        Next
    End Sub

    ''' <summary>
    ''' Writes nothing when a position's points are not a whole number.
    ''' </summary>
    Private Sub cmdSalva_Click(sender As Object, e As EventArgs) Handles cmdSalva.Click
        Dim cat = Categoria
        If cat Is Nothing Then Exit Sub
        Dim punti(grdPunti.Rows.Count - 1) As Integer
        For i As Integer = 0 To grdPunti.Rows.Count - 1
            If Not Integer.TryParse(CStr(grdPunti.Rows(i).Cells(1).Value), punti(i)) Then
                MessageBox.Show(LM.T("Punti non validi in posizione {0}.", i + 1), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next
        cat.Classifica = chkClassifica.Checked
        cat.PuntiPrimo = CInt(udPuntiPrimo.Value)
        cat.PuntiAltri = CInt(udPuntiAltri.Value)
        cat.PuntiNoCL = CInt(udPuntiNoCL.Value)
        cat.PuntiCategoria = CInt(udPuntiCategoria.Value)
        Array.Copy(punti, cat.Punti, punti.Length)
    End Sub

    Private Sub frmPunteggi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMain.Instance.ModificaFile()
    End Sub

End Class
