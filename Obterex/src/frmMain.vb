' Part of the main window form: the constructor resets the form's state fields to fixed defaults
' and then builds the controls, the Dispose override releases the designer component container,
' and the rest declares the menu item fields. Field resets come first so that anything running
' during InitializeComponent sees known values. The menu fields are declared WithEvents so that
' Handles clauses in this class can bind to their events.
Imports System.Drawing.Printing
Imports Obterex.Engine
Imports Nato
Imports Obterex.Engine.Enums
Imports System.Drawing
Imports Obterex.Impex
Imports Obterex.Prints
Imports Obterex.Langs
Imports Obterex.Reader
Imports System.Net.Sockets
Imports System.IO.Ports
Imports Evnovo.Vb
Imports System.Drawing.Imaging
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Editors
Imports SourceGrid.Cells.Controllers
Imports System.Net.Mail
Imports Obterex.LiveCenter
Imports SourceGrid.Cells.Views

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Set to False in the constructor, so every new form starts with it off.
    ''' </summary>
    Private TEST_TEMPI As Boolean
    ''' <summary>The temp file that races opened from the web server are downloaded into.</summary>
    Private ServerFile As String

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' All these defaults are assigned before InitializeComponent, so any event raised while
        ' the controls are built sees them instead of uninitialized state.
        Slave = False
        Lite = False
        GaraSlave = Nothing
        TEST_TEMPI = False
        TipoAggiornamento = Nothing
        ' Errori starts as an empty list rather than Nothing, so code can add ErroreImport entries
        ' or count them without a null check.
        Errori = New List(Of ErroreImport)()
        SaveWebServer = 0
        ' Every dialog reference starts as Nothing, so no dialog instance exists when the form is
        ' first created.
        DlgMancanti = Nothing
        DlgCaen = Nothing
        DlgIndirizziIp = Nothing
        DlgPuntiRadio = Nothing
        DlgANT = Nothing
        DlgMPPunching = Nothing
        DlgLive = Nothing
        DlgLiveCenter = Nothing
        ' The socket starts unset, while ChatPort starts at 2201 on each new form.
        TcpSocket = Nothing
        ChatPort = 2201
        TvTest = Nothing
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Owned components are released only when Disposing is True, meaning a call from Dispose()
        ' rather than from the finalizer, where managed objects may already have been finalized.
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base form cleanup runs in both cases, after the components are released.
        MyBase.Dispose(Disposing)
    End Sub

#Region "Menù - File"
    ''' <summary>
    ''' Being WithEvents, reassigning any of these fields moves the Handles bindings to the new
    ''' item.
    ''' </summary>
    Public WithEvents mnuFileNew As ToolStripMenuItem
    Public WithEvents mnuFileOpen As ToolStripMenuItem
    Public WithEvents mnuFileBar0 As ToolStripSeparator
    Public WithEvents mnuFileSave As ToolStripMenuItem
    Public WithEvents mnuFileSaveAs As ToolStripMenuItem
    Public WithEvents mnuFileBar2 As ToolStripSeparator
    ''' <summary>
    ''' Four fixed entries plus their parent item hold the recent file list, so it shows at most
    ''' four files.
    ''' </summary>
    Public WithEvents MnuFileFilesRecenti1 As ToolStripMenuItem
    Public WithEvents MnuFileFilesRecenti2 As ToolStripMenuItem
    Public WithEvents MnuFileFilesRecenti3 As ToolStripMenuItem
    Public WithEvents MnuFileFilesRecenti4 As ToolStripMenuItem
    Public WithEvents MnuFileFilesRecenti As ToolStripMenuItem
    Public WithEvents mnuFileBar3 As ToolStripSeparator
    Public WithEvents mnuFileExit As ToolStripMenuItem
    Public WithEvents MnuFile As ToolStripMenuItem
#End Region

#Region "Menù - Modifica"

    Public WithEvents MnuModificaGara As ToolStripMenuItem
    Public WithEvents MnuCostoIscrizione As ToolStripMenuItem
    Public WithEvents MnuQuoteNoleggio As ToolStripMenuItem
    Public WithEvents MnuPercorsi As ToolStripMenuItem

#End Region

#Region "MenùPregara"
    Public WithEvents MnuPreGaraPunteggio As ToolStripMenuItem
    Public WithEvents MnuPreGaraSequenzaPunti As ToolStripMenuItem
    Public WithEvents MnuIscrizioni As ToolStripMenuItem
    Public WithEvents MnuPreGaraIscrizioniSocieta As ToolStripMenuItem
    Public WithEvents MnuPreGaraImporta As ToolStripMenuItem
    Public WithEvents MnuGriglie As ToolStripMenuItem

    Public WithEvents mnuVisualizzaGriglie As ToolStripMenuItem

    Public WithEvents MnuPreGara As ToolStripMenuItem
    Public WithEvents MnuChiudiPreGara As ToolStripMenuItem
    Public WithEvents MnuGestioneSpazi As ToolStripMenuItem
    Public WithEvents MnuPartenza As ToolStripMenuItem
#End Region

    Public WithEvents MnuGaraBar1 As ToolStripSeparator
    Public WithEvents MnuGaraGestionePagamenti As ToolStripMenuItem
    Public WithEvents MnuGaraBar2 As ToolStripSeparator
    Public WithEvents MnuTempi As ToolStripMenuItem
    Public WithEvents MnuGaraSportident As ToolStripMenuItem
    Public WithEvents MnuClassifiche As ToolStripMenuItem
    Public WithEvents MnuChiudiGara As ToolStripMenuItem
    Public WithEvents MnuGara As ToolStripMenuItem

    Public WithEvents MnuStampeGrigliaCompleta As ToolStripMenuItem
    Public WithEvents MnuStampeGrigliaMinuti As ToolStripMenuItem
    Public WithEvents MnuStampeGrigliaTutte As ToolStripMenuItem
    Public WithEvents MnuStampeGrigliaSeleziona As ToolStripMenuItem
    Public WithEvents MnuStampeGriglia As ToolStripMenuItem
    Public WithEvents MnuStampeSocietàTutte As ToolStripMenuItem
    Public WithEvents MnuStampeSocietaSeleziona As ToolStripMenuItem
    Public WithEvents MnuStampeSocietaElenco As ToolStripMenuItem

End Class
