Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuEsportaIOF30Griglia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEsportaIOF30GrigliaStaffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDUtilitaWebServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatoWebServer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerTest As System.Windows.Forms.Timer
    Friend WithEvents TimerLic As System.Windows.Forms.Timer
    Friend WithEvents mnuPregaraGrigliaACaccia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestLoghiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeBusteSocietaLoghi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuESportaXlsElencoSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDBusteSocietaLoghi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDQuoteElencoSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDElencoSocietaQuote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDSpostaQuote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDStatisticheCategorie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiToolStrip As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEseguiObterexChat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDListaIscrittiSoc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDEsportaPDFListaIscritti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiceSocietàOOLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiceSocietàOOLToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDCalleRoANoleggio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDExcelPersonalizzato As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraphTVTESTToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaArgeAlp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClassificaArgeAlp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiSymbols As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeEtichette As ToolStripMenuItem
    Friend WithEvents mnuStampaDescrizionePunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDescrizionePuntiMD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaClassificaGruppo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaCaen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaCaenMDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaAtletiMancantiPerSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiModalitaLite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaRadioSender As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaRadioSenderCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcelTrofeoLombardia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcelTrofeoLombardiaDB As System.Windows.Forms.ToolStripMenuItem

End Class
