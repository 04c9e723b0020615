' Declares the main form's designer-generated controls and the fields it keeps between its
' handlers. The controls are open and save dialogs, six drawn lines in one shape container, a
' timer, barcode buttons and text boxes, a debug box, a label and a menu tree. The fields hold a
' Dati.FileCrono, a time span, counters, flags, a file path, a log window, a web data sender, a
' web server window and settings. Being Partial, the class merges these declarations with the
' form's other members when it is compiled.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Evnovo.Crono.Engine
Imports Obterex.Engine
Imports Obterex.Net
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgCommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Public dlgCommonDialogSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' WithEvents lets handlers bind to these lines with Handles clauses, and PowerPacks line
    ''' shapes draw only when hosted in a ShapeContainer, here ShapeContainer1.
    ''' </summary>
    Friend WithEvents Line6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Line5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Line4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Line3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these controls
    ''' without marshalling.
    ''' </summary>
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents ModificaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TempoPartenzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdBarcode As System.Windows.Forms.Button
    Friend WithEvents cmdBarcodeRemove As System.Windows.Forms.Button
    Friend WithEvents txtDebug As System.Windows.Forms.TextBox
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuVisualizzaMostraLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMostraFinestraErrori As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuAutoSaveLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCreaTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSalvaDecimi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStartMode As System.Windows.Forms.Label
    Friend WithEvents mnuModPartenza As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Though named like a menu item, its type makes this a separator line in the menu.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WebServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpostazioniServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWebServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLingua As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestiMancantiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpzioniCaratteri As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares a private field, the same as Private.
    ''' </summary>
    Dim File As Dati.FileCrono
    Dim Tempo As TimeSpan
    Private intTempiAperti As Integer 'numero tempi aperti
    Private IntTempi As Integer 'numero di tempi totali aperti
    Private BlnSplintAttivo As Boolean
    Private StrPercorsoFile As String
    Private BarcodeMode As Boolean

    Private FrmLog As FrmLog

    ''' <summary>
    ''' Created in frmMain_Load before anything there that can fail.
    ''' </summary>
    Private WebData As GenericSendData(Of CronoData)
    Private FrmWebServer As FrmWebServer

#Region "METODI"

    ''' <summary>
    ''' Public, unlike the state above, so code outside this form can read and set this flag and
    ''' Impostazioni directly.
    ''' </summary>
    Public BlnFileAperto As Boolean

    Public Impostazioni As Opzioni


#End Region
End Class
