Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuMDUtilitaEstraiGiuriaGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuiscrizioniStaffettaMulti2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaFisoRsultatiXmlIof30Accorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeOpzioniAbilitaStampeClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiVideoBrick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileApriXml As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreGaraGruppiGrigliaSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreGaraModificaGriglieVisuale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrofeoDelleRegioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheStaffetteEstesa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheStaffetteEstesaCategoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeTrailClassificheStaffetteEstesaAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportJsonStaffetteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportBandiereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppAndroidToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MD5ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuTempoTrattaMinima As ToolStripMenuItem
    Friend WithEvents mnuEsportaObterexRegistraEventoLive As ToolStripMenuItem
    Friend WithEvents MnuStampePercorsi As ToolStripMenuItem
    Friend WithEvents mnuStampeAltroSequenzaPuntiPerAtleta As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents SidroidToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuEseguiObterexTV As ToolStripMenuItem
    Friend WithEvents SimulatoreTVToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuStampeOrisEntryListWithPhoto As ToolStripMenuItem
    Friend WithEvents mnuStampeOrisStartListWithPhoto As ToolStripMenuItem
    Friend WithEvents mnuStampeOrisStartListSignVersion As ToolStripMenuItem
    Friend WithEvents CreaElencoDaGaraToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuStampePuntiRitirabili As ToolStripMenuItem
    Friend WithEvents mnuEsportaExcelTrofeoPiemonteLPilati As ToolStripMenuItem
    Friend WithEvents MnuImportaIscrizioniKnockOut As ToolStripMenuItem
    Friend WithEvents mnuEsportaMDObterex As ToolStripMenuItem
    Friend WithEvents mnuEsportaMDObterexLive As ToolStripMenuItem
    Friend WithEvents mnuEsportaMDObterexAppAndroid As ToolStripMenuItem
    Friend WithEvents mnuEsportaMDObterexRegistraEvento As ToolStripMenuItem
    Friend WithEvents mnuBatterieSIAC As ToolStripMenuItem
    Friend WithEvents mnuMDImportaIscrizioniInternet As ToolStripMenuItem
    Friend WithEvents mnuExportIofEventor As ToolStripMenuItem
End Class
