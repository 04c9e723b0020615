' Declares the main window's state: fixed slot indexes, file names in use, printer settings,
' references to the monitor and download windows, and public flags and buffers for the card
' reader's connection, card presence and reading progress. These lines only declare fields. They
' hold no logic and set no starting values.
Imports System.IO

Imports Obterex.Net
Imports Obterex.engine.compiledvariables
Imports evnovo.nations
Imports SFR_U5_Reader
Imports Obterex.LearnJoy
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Ts

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mnuStampaClassifichePodio As ToolStripMenuItem
    Friend WithEvents tbMonitor As ToolStripButton
    Friend WithEvents mnuUtilitaMostraMonitor As ToolStripMenuItem
    Friend WithEvents mnuGaraNote As ToolStripMenuItem
    Friend WithEvents mnuUtilitaControlloPunzonature As ToolStripMenuItem

#Region " Private Const "
    ''' <summary>
    ''' Consecutive values from 0 to 6 give each named slot its own index. A new slot should take 7
    ''' so that the indexes stay unique.
    ''' </summary>
    Const SB_MESSAGE As Integer = 0
    Const SB_MISSING As Integer = 1
    Const SB_ICON_CTX As Integer = 2
    Const SB_PORT As Integer = 3
    Const SB_BAUD_RATE As Integer = 4
    Const SB_DATE As Integer = 5
    Const SB_TIME As Integer = 6
#End Region
#Region "Variabili Private"


    ''' <summary>
    ''' Data ultima sincronizzazione
    ''' </summary>
    ''' <remarks></remarks>
    Dim SincLastDate As DateTime

    Dim WebResults As CalleroResults
    Dim Sirap As Sirap
    'nome del file 
    Dim ServerFile As String
    Dim UltimoFileAperto As String
    Dim CurrentFile As String

    Dim PrinterSettings As PrinterSettings

    Public FileSymbols As FileSymbols

    Dim ModuloInsider As Boolean
    Dim ModuloExtreme As Boolean

    Dim Monitor As FrmMonitor

    Dim FrmScarico As FrmScarico

    Dim TempFileWebServer As String
#End Region
#Region "Variabili Pubbliche"
    Public Stato As ReaderStato
    Public StatoStazione As StatoStation
    ''' <summary>
    ''' Declared as Short, so the count can reach at most 32767. Going past that raises an overflow
    ''' error.
    ''' </summary>
    Public intTotLetture As Short
    ''' <summary>
    ''' Also a Short, so the same limit of 32767 applies to this index.
    ''' </summary>
    Public indexDati As Short
    Public blnFileModificato As Boolean
    Public blnConnect As Boolean
    Public blnCardIn As Boolean
    Public blnReadyToRead As Boolean
    Public blnReadBlock3 As Boolean
    Public strInput As String
    Public blnLeggiCOM As Boolean
    Public imgLogo As System.Drawing.Image
    Public imgQR As System.Drawing.Image
    Public LastAtleta As DatiAtleta
    Private FormVerifica As FrmVerificaPercorso
#End Region
End Class
