Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuEsportaPdfClassificaSocietaReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFormatoExcelClassificaSocietaNaz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFormatoExcelClassificaSocietaReg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeStaffetteClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeStaffetteClassificaCategoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaSIBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreGaraModificheRapide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaIscrizioniGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaDaAltraGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuCategorieAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaAccorpateSeparatore As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuStampaCategorieAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaCategoriaAccorpata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaAccorpateSenzaSpaziLiberi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPDFGriglieAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuPDFGriglieAccorpateSenza As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaClassificheTutteAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampaClassificheAccorpata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuClassificheAccorpateSeparatore As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MnuPDFClassificaAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampeClassificheSoloModificate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaOcad10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaOcad8Staffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaIOFVersione203 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaIOFVersione30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaIOF30Risultati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaIOF30Staffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaIOF203 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaIOF30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaIOF30Iscrizioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaIOF30Staffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaFiso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFiso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFisoRisultatiIOF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFisoRisultatiIOFStaffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFisoRisultatiExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaFisoIscrizioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFisoRisultatiOrigare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEsportaFisoRisultatiTxt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuImportaFisoIscrizioniInternet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuNuovaVersione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeStaffetteClassificheParziali As System.Windows.Forms.ToolStripMenuItem
End Class
