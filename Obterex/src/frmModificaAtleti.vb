' Designer half of a partial Windows Forms class for editing an athlete record. The constructor
' builds the controls through InitializeComponent, and Dispose releases the designer's component
' container before the base form. The fields declared here give the other half of the class its
' controls, the DatiAtleta being edited and a set of state flags and lists.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmModificaAtleti
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Managed components are released only on explicit disposal; when Disposing is False, they
		' are left alone.
		If Disposing Then
			' components may be Nothing when no designer item needed a container.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs whether or not Disposing is set, so the base form always gets its own cleanup.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkGSSIndividuale As System.Windows.Forms.CheckBox
	''' <summary>
	''' Currency amount is split across two third-party numeric up-downs, one for euros and one for
	''' cents.
	''' </summary>
	Friend WithEvents txtEuro As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents txtCent As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents DataNascita As DateTimePicker
	Friend WithEvents lblPartenza As System.Windows.Forms.Label
	Friend WithEvents TempoPartenza As System.Windows.Forms.DateTimePicker
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents chkT As System.Windows.Forms.CheckBox
	Friend WithEvents chkP As System.Windows.Forms.CheckBox
	Friend WithEvents picMVP As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents groupAtleta As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lstGare As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupMD As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSelezionaTutto As System.Windows.Forms.Button
    Friend WithEvents cmdDeselezionaTutto As System.Windows.Forms.Button
    Friend WithEvents ChkM As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAgo As System.Windows.Forms.CheckBox
    Friend WithEvents chkF As System.Windows.Forms.CheckBox
    Friend WithEvents cmdVacante As System.Windows.Forms.Button
    Friend WithEvents picMVPArgento As System.Windows.Forms.PictureBox
    Friend WithEvents picMD As System.Windows.Forms.PictureBox
    Friend WithEvents dtQualification As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblQualification As System.Windows.Forms.Label
    ''' <summary>
    ''' Third-party time picker, held separately from the standard TempoPartenza picker.
    ''' </summary>
    Friend WithEvents TempoPartenzaDecimi As Evnovo.Windows.TimePicker
    Friend WithEvents picCertificato As System.Windows.Forms.PictureBox
    Friend WithEvents picCertificatoDisable As System.Windows.Forms.PictureBox
    Friend WithEvents PicCertificatoScaduto As System.Windows.Forms.PictureBox
    Friend WithEvents udCompensazioneTrail As NumericUpDown
#End Region

    ''' <summary>
    ''' Public and initially Nothing, so code outside the form can set it.
    ''' </summary>
    Public Atleta As DatiAtleta = Nothing
    ''' <summary>
    ''' Shared, so one value is kept across every instance of this form for the life of the process.
    ''' </summary>
    Private Shared AbilitaModificaCategoria As Boolean = False
    Private FormVacanti As Boolean = False
    Private Chiusura As Boolean = False
    Private IsObterex As Boolean = True
    Private Loading As Boolean = False
    ''' <summary>
    ''' Each form instance starts with its own empty list.
    ''' </summary>
    Private Ids As New List(Of Integer)
    Private LoadInProgress As Boolean = False
    ''' <summary>
    ''' The only flag here that starts True; the others start False.
    ''' </summary>
    Private FirstActivated As Boolean = True
    Private Omonimi As New List(Of String)

End Class
