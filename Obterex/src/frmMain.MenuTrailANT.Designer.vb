Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents MnuEsportaMDExcelClassificaPuntiCircuito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaEtichetteStaffetta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatistchePassaggiPunto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDModificheRapide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaClassificaPerPercorso As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaClassificaPercorsoSelezione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuStampeClassificheSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStampaPodioPercorsi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaExcelClassificaPercorsi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiObterexTS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailCartellino As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaExcelTrofeoPiemonteGiovani As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDEventoCategorieAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeCategorieAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeAccorpateClassificheClassificaTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeAccorpateClassificheClassificaPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeAccorpateClassificheClassificaPuntiCircuito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStampeTrailClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificaCategoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailPodio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuStampeTrailClassificheEstesa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheCategoriaEstesa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheStaffette As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheStaffetteCategorie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaANT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaANTFileConfigurazione As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaANTStartList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailCartellinoRisposte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaANTTrailO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaANTAutomatica As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportaANTFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaJsonClassificheTrailO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaJsonClassificheTrailORisposte As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeNumeriStazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiUanStation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaVerificaPM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaRecuperaScarichiDaBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeMultidays As System.Windows.Forms.ToolStripMenuItem
End Class
