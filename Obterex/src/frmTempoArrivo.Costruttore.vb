' Declares the controls of a Windows Forms form as public WithEvents fields, so any handler in the
' partial class can bind to their events through Handles, and supplies the constructor and Dispose
' override. The constructor runs the base form constructor, then InitializeComponent builds the
' controls; Dispose releases the components container before the base form disposes itself.
Imports System.ComponentModel
Imports Obterex.Engine
Imports Obterex.Engine.Db
Imports Obterex.Engine.Configurazione

Partial Friend Class frmTempoArrivo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents ChkMAN As System.Windows.Forms.CheckBox
    Public WithEvents TxtCategoria As System.Windows.Forms.TextBox
    Public WithEvents ChkFTM As System.Windows.Forms.CheckBox
    Public WithEvents ChkCLA As System.Windows.Forms.CheckBox
    Public WithEvents CmbSituazione As System.Windows.Forms.ComboBox
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents TxtNome As System.Windows.Forms.TextBox
    Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
    Public WithEvents TxtCodiceSocieta As System.Windows.Forms.TextBox
    Public WithEvents CmdCerca As System.Windows.Forms.Button
    Public WithEvents CmdSuccessivo As System.Windows.Forms.Button
    Public WithEvents TxtTotale As System.Windows.Forms.TextBox
    Public WithEvents TxtArrivo As System.Windows.Forms.TextBox
    Public WithEvents TxtPartenza As System.Windows.Forms.TextBox
    Public WithEvents TxtPettorale As System.Windows.Forms.TextBox
    Public WithEvents LblSfasamento2 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents LblTempo As System.Windows.Forms.Label
    Public WithEvents LblTempo2 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label11 and Label13 are VB6 compatibility LabelArrays, grouping labels by index as a VB6
    ''' control array did, so one handler on the array serves each member.
    ''' </summary>
    Public WithEvents Label11 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label13 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Line2 As LineShapeArray
    Public WithEvents Line3 As LineShapeArray
    Public WithEvents Line4 As LineShapeArray
    Public WithEvents Line5 As LineShapeArray
    Public WithEvents Line6 As LineShapeArray
    Public WithEvents Line7 As LineShapeArray
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer

    ''' <summary>
    ''' Created at declaration, so the list already exists, empty, when InitializeComponent runs.
    ''' </summary>
    Private ChkLanterna As New List(Of LanternaCheckBox)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' VB runs field initializers such as ChkLanterna right after MyBase.New, before the rest
        ' of the constructor.
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only on an explicit Dispose call, not from the finalizer.
        If disposing Then
            ' components may be Nothing, so the check avoids a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' Runs in every case so the base form can release its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
