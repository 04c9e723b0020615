Imports Obterex.Engine.Dati

''' <summary>
''' Stampe → Altre → Numeri Stazioni: one A4 page per station number, printed large, for the
''' numbers in the range; with the box ticked only the controls of the race's courses.
''' </summary>
Public Class FrmStampaNumeriStazioni

    ''' <summary>
    ''' Control codes of all the courses, once each.
    ''' </summary>
    Private Function Lanterne() As SortedSet(Of Integer)
        Dim usate As New SortedSet(Of Integer)
        For Each percorso As DatiPercorso In MyEngine.Instance.Gara.Percorsi.Values
            For i = 0 To percorso.NumeroPunti - 1
                usate.Add(percorso.SequenzaPunti(i))
            Next
        Next
        Return usate
    End Function

    Private Sub FrmStampaNumeriStazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Dim usate = Lanterne()
        If usate.Count > 0 Then
            nudDa.Value = usate.Min
            nudA.Value = usate.Max
        End If
    End Sub

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        Dim usate = Lanterne()
        Dim codici As New List(Of Integer)
        For c As Integer = CInt(nudDa.Value) To CInt(nudA.Value)
            If Not chkSoloUsate.Checked OrElse usate.Contains(c) Then codici.Add(c)
        Next
        If codici.Count = 0 Then
            MessageBox.Show(LM.T("Nessun numero da stampare."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Try
            Dim fileName As String = GetFreeFile("Stampa", "pdf")
            Dim doc As New PDF.clsPDFCreator
            If Not PDF.InizializzaPDF(doc, fileName, LMP.T("Numeri Stazioni")) Then Return
            PDF.SetFontsImmagini(doc)
            For Each c As Integer In codici
                doc.BeginPage()
                doc.DrawText(10.5, 11, CStr(c), "Fnt2", 300, PDF.clsPDFCreator.pdfTextAlign.pdfCenter)
                doc.EndPage()
            Next
            doc.ClosePDFFile()
            OpenLink(fileName)
            Close()
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

End Class
