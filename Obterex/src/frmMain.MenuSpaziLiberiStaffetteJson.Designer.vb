Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuStampaGrigliaSpaziLiberi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuStampaGrigliaSpaziLiberiCat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuUtilitaListeBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuUtilitaPettoraliND As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuOpzioniCerca As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuSegreteriaRicevute As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuStampeAltre As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampeCategorie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuElenchi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuUtilitaRicalcola As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPreGaraAssegnaPercorsi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbControlloSportident As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbControlloRapido As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuStampaAtletiMancanti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPreGaraStaffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaOrigareTesserati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaStatistichePercorsiCategorie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaGrigliaSpaziLiberiX3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaRecuperoBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaCopieFileGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaJson As ToolStripMenuItem
    Friend WithEvents mnuEsportaJsonGriglia As ToolStripMenuItem
    Friend WithEvents mnuEsportaJsonClassifiche As ToolStripMenuItem
    Friend WithEvents mnuEsportaHtmlMobile As ToolStripMenuItem
    Friend WithEvents mnuEsportaMobile As ToolStripMenuItem
    Friend WithEvents mnuUtilitaOperazioniAuto As ToolStripMenuItem
    Friend WithEvents mnuEsportaFormatoExcelClassificaGenerale As ToolStripMenuItem
    Friend WithEvents mnuXLSGeneraleTempo As ToolStripMenuItem
    Friend WithEvents mnuXLSGeneralePerPunti As ToolStripMenuItem
    Friend WithEvents mnuStampeStaffette As ToolStripMenuItem
    Friend WithEvents mnuStampeStaffetteGrigliaCategoria As ToolStripMenuItem
    Friend WithEvents mnuStampeStaffetteSeparatore2 As ToolStripSeparator
    Friend WithEvents mnuStampeStaffetteGrigliaFrazionista As ToolStripMenuItem
    Friend WithEvents mnuImportaObterexIscrizioni As ToolStripMenuItem
    Friend WithEvents mnuImportaIscrizioni As ToolStripMenuItem
    Friend WithEvents mnuImpostaIscrizioniConfigura As ToolStripMenuItem
    Friend WithEvents MnuStampeSocietaSenza As ToolStripMenuItem
    Friend WithEvents MnuStampeClassificheGSSNaz As ToolStripMenuItem
    Friend WithEvents MnuStampeClassificheGSSReg As ToolStripMenuItem
    Friend WithEvents MnuEsportaPdfClassificaSocietaNaz As ToolStripMenuItem
End Class
