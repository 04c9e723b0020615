Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Editor of one point of the description list: name, code, start flag, score, text and the
''' symbols of columns C to H, which frmSimboli writes into ImgC..ImgH and SelectC..SelectH.
''' Column F holds either a symbol or the dimensions chosen with OptF8..OptF11.
''' </summary>
Friend Class FrmPunti

    ''' <summary>
    ''' Used only on OK, to look up an existing point by name through Doc.File.GetPunto.
    ''' </summary>
    Public Doc As frmDocument
    ''' <summary>
    ''' The point being edited; no field of it is changed until OK passes both name checks.
    ''' </summary>
    Public Punto As DatiPunto

    ''' <summary>
    ''' SelectC to SelectH hold the pending symbol ids of columns C to H; 0 means no symbol, and
    ''' they are copied into Punto only on OK.
    ''' </summary>
    Public SelectC As Integer
    Public SelectD As Integer
    Public SelectE As Integer
    Public SelectF As Integer
    Public SelectG As Integer
    Public SelectH As Integer
    ''' <summary>True while frmSimboli is open for column E: its D symbols then go to column E.</summary>
    Public BlnColonnaE As Boolean

    ''' <summary>
    ''' Created on the first click on a column and then reused for every column, so its
    ''' VisibleChanged handler is attached only once.
    ''' </summary>
    Private Simboli As frmSimboli
    ''' <summary>
    ''' Remembers which column the picker was last opened for; Simboli_VisibleChanged acts only when
    ''' it is "F".
    ''' </summary>
    Private ColonnaSimboli As String

    Public Sub New(doc As frmDocument, punto As DatiPunto)
        InitializeComponent()
        Me.Doc = doc
        ' A missing point is replaced by a new one, so the rest of the form never has to check
        ' Punto for Nothing.
        If punto Is Nothing Then punto = New DatiPunto
        Me.Punto = punto
    End Sub

    Private Sub FrmPunti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        TxtNome.Text = Punto.Name
        TxtCodice.Text = Punto.Code
        ChkPartenza.Checked = Punto.Type = TypePunto.Start
        TxtPunteggio.Text = Punto.Score.ToString()
        TxtTesto.Text = Punto.Text
        SelectC = Punto.ImgC : ImgC.Image = Immagine(SelectC)
        SelectD = Punto.ImgD : ImgD.Image = Immagine(SelectD)
        SelectE = Punto.ImgE : ImgE.Image = Immagine(SelectE)
        ' No image is set for column F here: AggiornaDimensioni, called at the end of Load, shows
        ' the symbol only when no dimension option is checked.
        SelectF = Punto.ImgF
        SelectG = Punto.ImgG : ImgG.Image = Immagine(SelectG)
        SelectH = Punto.ImgH : ImgH.Image = Immagine(SelectH)
        TxtDim1.Text = Punto.Dim1
        TxtDim2.Text = Punto.Dim2
        ' Since Dimension holds one value, at most one option ends up checked, and none for None;
        ' each change also raises CheckedChanged, which redraws column F.
        OptF8.Checked = Punto.Dimension = TypeDimensioni.Altezza
        OptF9.Checked = Punto.Dimension = TypeDimensioni.Dimensione
        OptF10.Checked = Punto.Dimension = TypeDimensioni.AltezzaPendio
        OptF11.Checked = Punto.Dimension = TypeDimensioni.AltezzaDueOggetti
        AggiornaDimensioni()
    End Sub

    ''' <summary>
    ''' Zero gives no image; any other id names a resource, so 305 loads "bmp305".
    ''' </summary>
    Private Shared Function Immagine(id As Integer) As Image
        If id = 0 Then Return Nothing
        Return CType(My.Resources.ResourceManager.GetObject("bmp" & id.ToString()), Image)
    End Function

    ''' <summary>
    ''' The first checked option in the order F8, F9, F10, F11 wins; with none checked the result is
    ''' None.
    ''' </summary>
    Private Function Dimensione() As TypeDimensioni
        If OptF8.Checked Then Return TypeDimensioni.Altezza
        If OptF9.Checked Then Return TypeDimensioni.Dimensione
        If OptF10.Checked Then Return TypeDimensioni.AltezzaPendio
        If OptF11.Checked Then Return TypeDimensioni.AltezzaDueOggetti
        Return TypeDimensioni.None
    End Function

    ''' <summary>
    ''' Column F shows the symbol, one value ("2.5" or "3x4"), or two values in opposite corners,
    ''' with the slope line for a height on a slope.
    ''' </summary>
    Private Sub AggiornaDimensioni() Handles OptF8.CheckedChanged, OptF9.CheckedChanged, OptF10.CheckedChanged, OptF11.CheckedChanged, TxtDim1.TextChanged, TxtDim2.TextChanged
        ' With TxtDim1 "3" and TxtDim2 "4", Dimensione shows "3x4" in one label, Altezza shows
        ' "3", and AltezzaPendio shows "3" and "4" in two labels plus the slope line.
        Dim tipo As TypeDimensioni = Dimensione()
        ImgF.Image = If(tipo = TypeDimensioni.None, Immagine(SelectF), Nothing)
        LblDimensioni1.Visible = tipo = TypeDimensioni.Altezza OrElse tipo = TypeDimensioni.Dimensione
        LblDimensioni1.Text = If(tipo = TypeDimensioni.Dimensione, TxtDim1.Text & "x" & TxtDim2.Text, TxtDim1.Text)
        LblDimensioni2a.Visible = tipo = TypeDimensioni.AltezzaPendio OrElse tipo = TypeDimensioni.AltezzaDueOggetti
        LblDimensioni2b.Visible = LblDimensioni2a.Visible
        LblDimensioni2a.Text = TxtDim1.Text
        LblDimensioni2b.Text = TxtDim2.Text
        picAltezza.Visible = tipo = TypeDimensioni.AltezzaPendio
        ' Only the kinds with two values enable TxtDim2, and CmdOk_Click uses this same Enabled
        ' state to decide whether Dim2 is saved.
        TxtDim2.Enabled = tipo <> TypeDimensioni.None AndAlso tipo <> TypeDimensioni.Altezza
    End Sub

    Private Sub picAltezza_Paint(sender As Object, e As PaintEventArgs) Handles picAltezza.Paint
        ' Draws the diagonal from the bottom-left to the top-right corner.
        e.Graphics.DrawLine(Pens.Black, 0, picAltezza.Height, picAltezza.Width, 0)
    End Sub

    Private Sub ImgC_Click(sender As Object, e As EventArgs) Handles ImgC.Click
        MostraSimboli("C")
    End Sub

    Private Sub ImgD_Click(sender As Object, e As EventArgs) Handles ImgD.Click
        MostraSimboli("D")
    End Sub

    Private Sub ImgE_Click(sender As Object, e As EventArgs) Handles ImgE.Click
        MostraSimboli("E")
    End Sub

    ''' <summary>
    ''' When a dimension is shown ImgF has no image, so the labels and the slope line also open the
    ''' column F picker.
    ''' </summary>
    Private Sub ImgF_Click(sender As Object, e As EventArgs) Handles ImgF.Click, LblDimensioni1.Click, LblDimensioni2a.Click, LblDimensioni2b.Click, picAltezza.Click
        MostraSimboli("F")
    End Sub

    Private Sub ImgG_Click(sender As Object, e As EventArgs) Handles ImgG.Click
        MostraSimboli("G")
    End Sub

    Private Sub ImgH_Click(sender As Object, e As EventArgs) Handles ImgH.Click
        MostraSimboli("H")
    End Sub

    ''' <summary>
    ''' Opens the symbol picker, owned by this form, on the panel of the column. For column F, a
    ''' dimension chosen in the picker's own panel is taken over when the picker is hidden.
    ''' </summary>
    Private Sub MostraSimboli(colonna As String)
        If Simboli Is Nothing Then
            Simboli = New frmSimboli(Me)
            AddHandler Simboli.VisibleChanged, AddressOf Simboli_VisibleChanged
        End If
        ColonnaSimboli = colonna
        BlnColonnaE = colonna = "E"
        Simboli.CartellaC.Visible = colonna = "C"
        Simboli.CartellaD.Visible = colonna = "D"
        Simboli.CartellaE.Visible = colonna = "E"
        Simboli.CartellaF.Visible = colonna = "F"
        Simboli.CartellaG.Visible = colonna = "G"
        Simboli.CartellaH.Visible = colonna = "H"
        Simboli.CartellaF2.Visible = colonna = "F"
        ' Clearing the picker's options means that hiding it without choosing a dimension leaves
        ' this form's dimension as it was.
        Simboli.OptF8.Checked = False
        Simboli.OptF9.Checked = False
        Simboli.OptF10.Checked = False
        Simboli.OptF11.Checked = False
        ' Show(Me) makes the picker owned by this form; if it is already visible it is only
        ' brought to the front.
        If Simboli.Visible Then Simboli.Activate() Else Simboli.Show(Me)
    End Sub

    Private Sub Simboli_VisibleChanged(sender As Object, e As EventArgs)
        ' Showing the picker also raises VisibleChanged, so only the change to hidden after
        ' opening for column F goes on.
        If Simboli.Visible OrElse ColonnaSimboli <> "F" Then Return
        With Simboli
            If .OptF8.Checked Then
                ' Altezza has a single value, so Dim2 is cleared.
                LeggiDimensioni(OptF8, .TxtF8.Text, "")
            ElseIf .OptF9.Checked Then
                LeggiDimensioni(OptF9, .TxtF9A.Text, .TxtF9B.Text)
            ElseIf .OptF10.Checked Then
                LeggiDimensioni(OptF10, .TxtF10A.Text, .TxtF10B.Text)
            ElseIf .OptF11.Checked Then
                LeggiDimensioni(OptF11, .TxtF11A.Text, .TxtF11B.Text)
            End If
        End With
    End Sub

    Private Sub LeggiDimensioni(opt As RadioButton, dim1 As String, dim2 As String)
        TxtDim1.Text = dim1
        TxtDim2.Text = dim2
        ' The texts are set before the option so that its CheckedChanged redraws with the new
        ' values; the explicit call covers the case where the option was already checked and the
        ' texts did not change, so no event fires.
        opt.Checked = True
        AggiornaDimensioni()
    End Sub

    Private Sub CmdOk_Click(sender As Object, e As EventArgs) Handles CmdOk.Click
        If TxtNome.Text.Trim() = "" Then
            MessageBox.Show(LM.T("Inserire un nome"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The lookup uses the trimmed name; finding this same object is allowed, so saving a point
        ' under its own name passes.
        Dim altro As DatiPunto = Doc.File.GetPunto(TxtNome.Text.Trim())
        If altro IsNot Nothing AndAlso altro IsNot Punto Then
            MessageBox.Show(LM.T("Il punto '{0}' esiste già.", TxtNome.Text.Trim()), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Punto.Name = TxtNome.Text.Trim()
        Punto.Code = TxtCodice.Text.Trim()
        ' A non-start point left unchecked keeps its Type and ImgA untouched; only clearing the
        ' flag of a start point resets them to Normal and 0.
        If ChkPartenza.Checked Then
            Punto.Type = TypePunto.Start
            Punto.ImgA = 1001
        ElseIf Punto.Type = TypePunto.Start Then
            Punto.Type = TypePunto.Normal
            Punto.ImgA = 0
        End If
        ' 0 is passed as the fallback value of the conversion.
        Punto.Score = Evnovo.Utils.Instance.ConvertTo(TxtPunteggio.Text, 0)
        Punto.Text = TxtTesto.Text
        Punto.ImgC = SelectC
        Punto.ImgD = SelectD
        Punto.ImgE = SelectE
        ' The column F symbol is kept even when a dimension is chosen, so unchecking the dimension
        ' later shows it again.
        Punto.ImgF = SelectF
        Punto.ImgG = SelectG
        Punto.ImgH = SelectH
        Punto.Dimension = Dimensione()
        ' For example, Altezza with TxtDim2 "4" saves Dim1 from the text box and an empty Dim2,
        ' because TxtDim2 is disabled for that kind.
        Punto.Dim1 = If(Punto.Dimension = TypeDimensioni.None, "", TxtDim1.Text)
        Punto.Dim2 = If(TxtDim2.Enabled, TxtDim2.Text, "")
        ' When the form is shown with ShowDialog, setting DialogResult closes it; the early exits
        ' above leave it open with Punto unchanged.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub FrmPunti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The picker exists only if a column was clicked; once it exists it is closed along with
        ' this form.
        If Simboli Is Nothing Then Return
        Simboli.ForceClose = True
        Simboli.Close()
    End Sub

End Class
