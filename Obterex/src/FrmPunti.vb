' Declares a Windows Forms form with a tooltip, the txtTempoLimite text box, two Boolean flags, a
' separator string and a Dati.DatiPercorso field.
Imports Obterex.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FrmPunti
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this text box's events, and assigning another
    ''' control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtTempoLimite As System.Windows.Forms.TextBox
#End Region

	Private BlnModifica As Boolean
    Private Last As Dati.DatiPercorso
    Private BlnControllo As Boolean
	Private strSeparatore As String

End Class
