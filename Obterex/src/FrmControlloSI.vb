' Holds the designer-declared controls of the FrmControlloSI form together with its private
' per-instance fields and one shared flag.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Obterex.Engine.Dati

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmControlloSI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared Public rather than Friend, so code outside this assembly can also reach the
    ''' tooltip.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach handlers to these
    ''' controls through Handles clauses.
    ''' </summary>
    Friend WithEvents cTotale As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkEliminaDoppie As System.Windows.Forms.CheckBox
    Friend WithEvents ImageListDoppia As System.Windows.Forms.ImageList
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents colErrore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIcona As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMessaggio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkExpand As System.Windows.Forms.CheckBox
    Friend WithEvents ImageListTreeView As System.Windows.Forms.ImageList
    Friend WithEvents chkSubJudice As CheckBox
    Friend WithEvents udFotofinish As NumericUpDown

    Private Atleta As Obterex.Engine.Dati.DatiAtleta
    Private Percorso As Obterex.Engine.Dati.DatiPercorso
    Private strSeparatore As String
    Private FrmLeggenda As FrmLeggenda
    Private BlnModifica As Boolean
    Private FrmCerca As FrmCercaFiltro
    ''' <summary>
    ''' Shared, so one value is common to every instance of this form and carries over between
    ''' instances; it starts False.
    ''' </summary>
    Private Shared ExpandAll As Boolean = False
End Class
