' Declares part of the main form: the constructor and Dispose override, the menu, image list and
' status bar controls, and the form-level state that other parts of the form share. That state
' covers card tracking lists, statistic counters, three reader objects, a settings object, a race
' file reader and three Boolean switches. Option Strict Off permits late binding and implicit
' narrowing conversions throughout this file.
Option Strict Off
Option Explicit On

Imports Obterex.Engine.Dati

Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' The WithEvents fields below hold Nothing until they are assigned, so Handles clauses bound
    ''' to them take effect only once InitializeComponent has set them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed components are released only when Disposing is True; on the finalizer path,
        ' where it is False, only the base cleanup runs.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' This call runs in both branches so the Form can release its own window handle and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer

    Public WithEvents MnuFileNuovo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFileApri As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFileSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuFileSalva As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFileSalvaCome As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFileSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuFileSalvaLog As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFileSep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuFileEsci As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuModficaConfig As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuModifica As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazioneConnetti As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazioneChiudi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazioneSpegni As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazioneBar3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuStazioneReset As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazione As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpGuida As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpBar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuHelpAttivazione As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelpBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuHelpInformazioni As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents ListIcone As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Six separate status labels are declared, so code can update each panel's text on its own.
    ''' </summary>
    Public WithEvents _sbStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel6 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
#End Region
    ''' <summary>
    ''' LastCard starts at 0 and the lists start empty, so the first card handled has no earlier
    ''' value to compare against.
    ''' </summary>
    Dim LastCard As Integer = 0
    Dim TestCards As New List(Of Integer)
    Dim CardDoppie As New List(Of Integer)  'Memorizza le tessere lette in doppio all'arrivo per poterlo comunicare all'utente quando arrivano i dati al S.O.
    ''' <summary>
    ''' Every statistic and sync counter starts at zero when the form is created.
    ''' </summary>
    Dim StatTotali As Integer = 0
    Dim StatArrivati As Integer = 0
    Dim StatInGara As Integer = 0
    Dim StatLiberi As Integer = 0
    Dim SincScarichi As Integer = 0
    ''' <summary>
    ''' Field initializers run after MyBase.New and before InitializeComponent, so these three
    ''' readers exist before any control is built.
    ''' </summary>
    Dim SFRReader As New SFR_U5_Reader.SFR_U5_ShowClass
    Dim LJReader As New Obterex.LearnJoy.LearnJoy
    Dim OTSReader As New Obterex.Ts.Cnx
    ''' <summary>
    ''' These fields are Public and created with the form, so other code can read them before any
    ''' file or settings load.
    ''' </summary>
    Public Impostazioni As New Opzioni
    Public FileGara As New FileReader
    ''' <summary>
    ''' Only RefreshImmagini defaults to True; CustomQR and StampaLoStesso start as False.
    ''' </summary>
    Public RefreshImmagini As Boolean = True
    Public CustomQR As Boolean = False
    Public StampaLoStesso As Boolean = False
End Class
