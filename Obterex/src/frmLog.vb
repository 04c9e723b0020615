' A dialog that lists DatiErrore entries as coloured lines in a rich text box: dark red for
' errors, dark orange for warnings and black otherwise. The list is stored at construction and is
' only written out on Load, after LM.Translate. AddLog is public, so entries can also be appended
' while the dialog is open.
Imports Obterex.Langs

Public Class FrmLog

    Private ListaErrori As List(Of Engine.Dati.DatiErrore)

    Public Sub New(ByVal errori As List(Of Engine.Dati.DatiErrore))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.ListaErrori = errori
    End Sub

    Private Sub Carica()
        For Each errore In Me.ListaErrori
            Me.AddLog(errore)
        Next
        Me.txtLog.ScrollToCaret()
    End Sub


    Public Sub AddLog(ByVal errore As Engine.Dati.DatiErrore)
        Dim color As Drawing.Color

        Select Case errore.Tipo
            Case Engine.Enums.TypeErrore.Errore
                color = Drawing.Color.DarkRed
            Case Engine.Enums.TypeErrore.Warning
                color = Drawing.Color.DarkOrange
            Case Else
                color = Drawing.Color.Black
        End Select

        ' The caret goes to the end with an empty selection, so assigning SelectedText appends
        ' rather than replaces. The colour is set first so that it applies to the inserted text.
        Me.txtLog.SelectionStart = Len(Me.txtLog.Text)
        Me.txtLog.SelectionColor = color
        Me.txtLog.SelectedText = errore.Messaggio & vbCrLf
    End Sub

    Private Sub FrmLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
        Me.Carica()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
