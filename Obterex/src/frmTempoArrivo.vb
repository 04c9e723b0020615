' Designer-managed part of a Windows Forms form that declares its tooltip, score panel, numeric
' input, labels and buttons, plus private fields holding a DatiAtleta, a DatiPercorso, a
' FrmCercaFiltro, a Short, a Boolean flag and a separator string.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmTempoArrivo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in this partial class bind to these controls'
    ''' events.
    ''' </summary>
    Friend WithEvents PanelScore As System.Windows.Forms.Panel
    Friend WithEvents TxtAltrePenalita As NumericUpDown
    Friend WithEvents lblPenalitaH As Label
    Friend WithEvents lblAbbuonoH As Label
    Friend WithEvents lblAttraversamentiH As Label
    Friend WithEvents lblAttraversamenti As Label
    Friend WithEvents lblAbbuono As Label
    Friend WithEvents lblPenalita As Label
    Friend WithEvents cmdPenalita As Button
    Friend WithEvents cmdOkTutti1 As Button
    Friend WithEvents cmdOkTutti2 As Button

    ''' <summary>
    ''' As a Const, this is fixed at compile time and is the same for every form instance.
    ''' </summary>
    Const MAX_PUNTI As Integer = 100

    Private Atleta As Engine.Dati.DatiAtleta
    Private Percorso As Engine.Dati.DatiPercorso

    Private FrmCerca As FrmCercaFiltro

    Private IntPercorso As Short

    Private BlnModifica As Boolean

    Private strSeparatore As String

End Class
