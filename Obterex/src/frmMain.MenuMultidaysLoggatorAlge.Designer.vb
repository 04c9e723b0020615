Imports SourceGrid
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Imports Evnovo.Nations

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuStampeMultidaysTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeMultidaysPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeMultidaysCircuito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerSave As System.Windows.Forms.Timer
    Friend WithEvents mnuEsportaLoggator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaLoggatorGPSCsv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaLoggatorElencoGPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeGriglieSenza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaIscrizioniCSI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugTestModificaGriglia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificaGSS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebugImportaExcelTrailGSS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificaEstesaAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaGaraTrailDaExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisResultPursuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisStartListOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisSplitRelay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailCartellinoGSS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailCartellinoGSSVuoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaPurplePenPercorsi30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaAlgeTiming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaAlgeTempoFinale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaAlgeTempoFinaleStaffetta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStampeOrisOpzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVisualizzaPuntiPunzonati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaBranevan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExportaBranevanPunchingStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaIscrizioniUniversiadi2019 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOrisStartListByClassUniversiadi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeStatistichePrimoPunto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeClassificaTrailo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeClassificaIstitutoGssTrailo As ToolStripMenuItem
    Friend WithEvents MnuEsportaObterex As ToolStripMenuItem
    Friend WithEvents mnuEsportaObterexLive As ToolStripMenuItem
    Friend WithEvents ExportJsonPuntiRadioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportPercorsiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportPercorsiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuUtilitaGiuriaDiGara As ToolStripMenuItem
End Class
