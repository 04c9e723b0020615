' Half of the form: builds its designer controls, fixes minimum split-pane sizes, and frees the
' designer components when the form is disposed.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Objects

Partial Class FrmControlloSI
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Public WithEvents Lanterne As System.Windows.Forms.ImageList
    Public WithEvents ImageList As System.Windows.Forms.ImageList

    Dim ErroriList As New List(Of ErroreImport)

    Private LoadInProgress As Boolean = False

    Private BlnModificaSituazione As Boolean = False

    Private TimerOn As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent, which creates SplitContainer1; the first panel then
        ' stays at least 300 pixels and the second at least 430.
        SplitContainer1.Panel1MinSize = 300
        SplitContainer1.Panel2MinSize = 430
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The designer components are released only when Disposing is True; the base call runs in
        ' both cases.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
