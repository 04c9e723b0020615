<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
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
    Public WithEvents MnuStazioneBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuStazioneChiudi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazioneBar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuStazioneSpegni As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazioneBar3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuStazioneReset As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStazione As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuVisualizzaSemaforo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuVisualizzaStazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SCMain As System.Windows.Forms.SplitContainer
    Friend WithEvents SCInterno As System.Windows.Forms.SplitContainer
    Friend WithEvents CartellaImmagini As System.Windows.Forms.GroupBox
    Friend WithEvents _ImgPers_2 As System.Windows.Forms.PictureBox
    Friend WithEvents _ImgPers_1 As System.Windows.Forms.PictureBox
    Friend WithEvents _ImgPers_0 As System.Windows.Forms.PictureBox
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents MnuGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRicaricaGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRistampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ResetLogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRistampaOriginale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SiComm As AxSI_Comm.AxSiComm
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuModificaNumeroCalleRo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuModificaCategoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOpzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sbMancanti As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MnuStampaClassificaAllenamento As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilita As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRecuperoBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents tbCom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tbBaudRate As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tbConnetti As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbDisconnetti As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbSpegniStazione As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbRicarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbModicaCallero As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbModificaCategoria As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuWebServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuModificaPercorso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugStressWebServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaCopieFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraduzioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpzioniLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaCSV As System.Windows.Forms.ToolStripMenuItem

    Private Const SB_MESSAGE As Integer = 0
    Private Const SB_MISSING As Integer = 1
    Private Const SB_ICON_CTX As Integer = 2
    Private Const SB_PORT As Integer = 3
    Private Const SB_BAUD_RATE As Integer = 4
    Private Const SB_DATE As Integer = 5
    Private Const SB_TIME As Integer = 6

    Private ImgPers As New System.Collections.Generic.List(Of System.Windows.Forms.PictureBox)
    Private Printer As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer()
    Private LastCard As Integer = 0
    Private TestCards As New System.Collections.Generic.List(Of Integer)
    Private CardDoppie As New System.Collections.Generic.List(Of Integer)
    Private StatTotali As Integer = 0
    Private StatArrivati As Integer = 0
    Private StatInGara As Integer = 0
    Private StatLiberi As Integer = 0
    Private SincLastDate As Date
    Private SincScarichi As Integer = 0
    Private WebResults As Obterex.Net.CalleroResults
    Private ServerFile As String
    Private CurrentFile As String
    Public Impostazioni As New Opzioni()
    Public bytStato As Byte
    Public FileGara As New Obterex.Engine.Dati.FileCallero()
    Public StatoStazione As StatoStation
    Public intTotLetture As Short
    Public indexDati As Short
    Public blnFileModificato As Boolean
    Public blnConnect As Boolean
    Public blnCardIn As Boolean
    Public blnReadyToRead As Boolean
    Public strInput As String
    Public blnLeggiCOM As Boolean
    Public imgLogo As System.Drawing.Image
    Public imgQR As System.Drawing.Image
    Public imgDeaflympics As System.Drawing.Image
    Public RefreshImmagini As Boolean = False
End Class
