Imports SourceGrid
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuStampaSplitSelezionaSocieta As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As ToolStripSeparator
    Friend WithEvents mnuStampaSocietaPosizioniTutte As ToolStripMenuItem
    Friend WithEvents mnuStampaSocietaPosizioniSel As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem25 As ToolStripSeparator
    Friend WithEvents mnuStampaFoglioFirma As ToolStripMenuItem
    Friend WithEvents mnuStampaFoglioFirmaCat As ToolStripMenuItem
    Friend WithEvents mnuMDDebug As ToolStripMenuItem
    Friend WithEvents mnuOpzioniLingua As ToolStripMenuItem
    Friend WithEvents ImportaOOLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OrienteeringOnlineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuOOLXmlInternetMD As ToolStripMenuItem
    Friend WithEvents mnuOOLXmlMD As ToolStripMenuItem
    Friend WithEvents TestOOLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuOOLXlsMD As ToolStripMenuItem
    Friend WithEvents mnuOrienteeringOnLine As ToolStripMenuItem
    Friend WithEvents mnuOOLXmlInternet As ToolStripMenuItem
    Friend WithEvents mnuOOLXml As ToolStripMenuItem
    Friend WithEvents mnuOOLXls As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem26 As ToolStripSeparator
    Friend WithEvents mnuMDPDFPodioTempo As ToolStripMenuItem
    Friend WithEvents mnuMDPDFPodioPunti As ToolStripMenuItem
    Friend WithEvents mnuMDPdfGriglie As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As ToolStripSeparator
    Friend WithEvents mnuMDOpzioni As ToolStripMenuItem
    Friend WithEvents mnuMDOpzioniImpostazioni As ToolStripMenuItem
    Friend WithEvents mnuMDOpzioniLingua As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As ToolStripSeparator
    Friend WithEvents mnuMDOpzioniImmagini As ToolStripMenuItem
    Friend WithEvents mnuStampaLanterneUsate As ToolStripMenuItem
    Friend WithEvents mnuImportaSportIdent As ToolStripMenuItem
    Friend WithEvents mnuImportaSIBackup As ToolStripMenuItem
    Friend WithEvents TestiMancantiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem29 As ToolStripSeparator
    Friend WithEvents mnuStampaStimaErrori As ToolStripMenuItem
    Friend WithEvents mnuStampaStimaErroriCat As ToolStripMenuItem
    Friend WithEvents mnuDebugPuntiTrail As ToolStripMenuItem
    Friend WithEvents mnuFileApriDaWeb As ToolStripMenuItem
    Friend WithEvents mnuImportaIscrizioniDaExcel As ToolStripMenuItem
    Friend WithEvents mnuDatiSlave As ToolStripMenuItem
    Friend WithEvents mnuDatiConcorrentiWeb As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As ToolStripSeparator
    Friend WithEvents mnuMDPDFClassificaSocieta As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As ToolStripSeparator
    Friend WithEvents mnuMDClassificaSocietaExcel As ToolStripMenuItem
    Friend WithEvents mnuMDSocieta As ToolStripMenuItem
End Class
