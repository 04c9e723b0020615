Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class FrmSpeciali
    Inherits System.Windows.Forms.Form
    Private Sub CmbPunto_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbPunto.TextChanged

    End Sub


    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click

        Close()


    End Sub

    Private Sub CmdCancella_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancella.Click
        ' The control-array index is the row number, 0 to 4; row N keeps its symbol in
        ' IntSimboli(N + 1).
        Dim Index As Short = CmdCancella.GetIndex(eventSender)
        ' Setting the slot to 0 makes Ok skip the row, so clearing a row leaves any existing point
        ' of that name in the document as it is.
        Select Case Index
            Case 0
                ImgSpeciale(0).Image = Nothing
                CmbPunto(0).Text = ""
                TxtDistanza(0).Text = ""

                IntSimboli(1) = 0
            Case 1
                ImgSpeciale(1).Image = Nothing
                CmbPunto(1).Text = ""
                TxtDistanza(1).Text = ""

                IntSimboli(2) = 0
            Case 2
                ImgSpeciale(2).Image = Nothing
                CmbPunto(2).Text = ""
                TxtDistanza(2).Text = ""

                IntSimboli(3) = 0
            Case 3
                ImgSpeciale(3).Image = Nothing
                CmbPunto(3).Text = ""
                TxtDistanza(3).Text = ""

                IntSimboli(4) = 0
            Case 4
                ImgSpeciale(4).Image = Nothing
                CmbPunto(4).Text = ""
                TxtDistanza(4).Text = ""

                IntSimboli(5) = 0

        End Select


    End Sub

    ''' <summary>
    ''' Each row with a symbol becomes a special point of the document, named by its Punto box:
    ''' the point of that name is updated, or a new one is added.
    ''' </summary>
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim I As Short
        For I = 0 To 4
            ' Every row is checked before any point is written, so one unnamed row with a symbol
            ' stops the whole Ok. For example, with symbols in rows 0 and 2 and row 2's name
            ' blank, no point changes.
            If IntSimboli(I + 1) <> 0 AndAlso CmbPunto(I).Text.Trim() = "" Then
                MsgBox(LM.T("Inserire un nome"), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next
        For I = 0 To 4
            If IntSimboli(I + 1) = 0 Then Continue For
            Dim p As Obterex.Engine.Dati.DatiPunto = Doc.File.GetPunto(CmbPunto(I).Text.Trim())
            If p Is Nothing Then
                p = New Obterex.Engine.Dati.DatiPunto
                p.Name = CmbPunto(I).Text.Trim()
                Doc.File.Points.Add(p)
            End If
            p.Type = Obterex.Engine.Enums.TypePunto.Special
            p.ImgA = IntSimboli(I + 1)
            p.Dim1 = TxtDistanza(I).Text
        Next
        ' The dialog result is set to OK only after every row with a symbol has been written to
        ' the document.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' IntSimbolo holds the symbol chosen in FrmElencoSpeciali, and IntIndex is the row it goes to.
    ''' Both are read by VisualizzaSimbolo.
    ''' </summary>
    Public IntSimbolo As Short
    Dim IntIndex As Short
    ''' <summary>
    ''' Slots 1 to 5 hold the symbols of rows 0 to 4, and 0 means the row has no symbol.
    ''' </summary>
    Dim IntSimboli(5) As Short

    Public Doc As frmDocument

    Public Sub New(ByVal doc As frmDocument)
        InitializeComponent()
        Me.Doc = doc
    End Sub

    ''' <summary>
    ''' The rows show the document's special points, in list order, five at most.
    ''' </summary>
    Private Sub FrmSpeciali_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Dim speciali = Doc.File.Points.Where(Function(p) p.Type = Obterex.Engine.Enums.TypePunto.Special).ToList()
        ' Every row's list gets all special point names, so any row can pick any point.
        For I As Short = 0 To 4
            For Each p In speciali
                CmbPunto(I).Items.Add(p.Name)
            Next
            ' With two special points, rows 0 and 1 are filled and rows 2 to 4 only get the name
            ' list.
            If I >= speciali.Count Then Continue For
            CmbPunto(I).Text = speciali(I).Name
            TxtDistanza(I).Text = speciali(I).Dim1
            ' IntIndex and IntSimbolo are set first because VisualizzaSimbolo reads them.
            IntIndex = I
            IntSimbolo = speciali(I).ImgA
            VisualizzaSimbolo()
        Next
    End Sub

    Private Sub ImgSpeciale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgSpeciale.Click
        Dim Index As Short = ImgSpeciale.GetIndex(eventSender)

        ' IntSimbolo is reset to 0, and IntIndex marks which row the picked symbol will fill.
        IntSimbolo = 0
        IntIndex = Index

        ShowForm(FrmElencoSpeciali, FormShowConstants.Modal, Me)


    End Sub

    Private Sub LblNessun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblNessun.Click
        Dim Index As Short = LblNessun.GetIndex(eventSender)

        IntSimbolo = 0
        IntIndex = Index

        ShowForm(FrmElencoSpeciali, FormShowConstants.Modal, Me)

    End Sub

    ''' <summary>
    ''' Shows IntSimbolo, chosen in FrmElencoSpeciali, in row IntIndex and keeps it for Ok.
    ''' </summary>
    Public Sub VisualizzaSimbolo()
        IntSimboli(IntIndex + 1) = IntSimbolo
        ' The resource name is "bmp" followed by the number, so symbol 7 loads "bmp7". For symbol
        ' 0, GetObject returns Nothing if there is no such resource, which blanks the image.
        ImgSpeciale(IntIndex).Image = CType(My.Resources.ResourceManager.GetObject("bmp" & IntSimbolo), System.Drawing.Image)
        ' The "none" label shows only while the row has no symbol.
        LblNessun(IntIndex).Visible = IntSimbolo = 0
    End Sub

    Private Sub TxtDistanza_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtDistanza.TextChanged
        Dim Index As Short = TxtDistanza.GetIndex(eventSender)

        ' With Option Strict Off the text is converted to Short. Text that won't convert jumps to
        ' SIMBOLO and is cleared: "abc" and "40000", which is past 32767, are cleared. "12.5"
        ' converts without error, so it stays as typed.
        On Error GoTo SIMBOLO
        Dim I As Short
        I = TxtDistanza(Index).Text
        Exit Sub

SIMBOLO:
        TxtDistanza(Index).Text = ""

    End Sub
End Class
