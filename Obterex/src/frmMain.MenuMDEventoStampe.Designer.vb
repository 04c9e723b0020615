Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuEsportaSplitsBrowser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaSplitsBrowserCSV As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDGareCreazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDGareApri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDEventoConcorrenti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDEventoCategorie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuFileChiudi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaMD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaMDExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaMDExcelClassificaTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaMDRicalcolaClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuEsportaMDExcelClassificaPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblGara As System.Windows.Forms.Label
    Friend WithEvents MnuStampeGrigliaPerPartenza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaFisoIscrizioniStaffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStampeOpzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampeOpzioniUnaCategoriaPerFoglio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDEsportaPdf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDEsportaPdfTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDEsportaPdfPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuElenchiSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuElenchiSottoclassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampeClassificheSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuStampeSottoClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaExcelSottoClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDEventoIscrizioniPerSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDImporta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDImportaIof As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuMDImportaIofIscrizioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDEventoImportaIscrizioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDEventoNoleggi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampeSegreteriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampePettoraliNumeri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDStampeBusteSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampaRicevuteSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriCartellaServerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaAttraversamenti As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tbMultiDays As System.Windows.Forms.ToolStrip
    Public WithEvents tbMDNuovo As System.Windows.Forms.ToolStripButton
    Public WithEvents tbMDApri As System.Windows.Forms.ToolStripButton
    Public WithEvents tbMDSalva As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator

End Class
