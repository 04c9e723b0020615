Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuImportaCaenAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaExcelClassificaAccorpate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiRadioSender As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpostazioniGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpzioniImpostazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEseguiObterexIscrizioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeSocietaListaIscritti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaEtichetteLabelWriter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeGrigliaPartenzeLibere As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeGriglie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeGriglieListaIscritti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeGriglieGriglie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeClassifiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeClassificheClassificaTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeClassificheClassificaPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDStampeClassifichePodioTempo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampeClassifichePodioPunti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMDStampeClassificheClassificaSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PettoraliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEsportaIof203Risultati As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStampaPettorali5Giorni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VacantiTardiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDCopiaFileGara As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaGrigliePerSocieta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaGrigliePerSocietaSel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdStampaGrigliaCategoria As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControllaVacantiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControlloVacantiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisticheNazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDStatisticheNazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampeStatisticheNazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUtilitaAbbinamentoCategorieProva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVisualizzaClassificaPuntiRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStampaPuntiRadio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdStampeQR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMDImpostaFiso As ToolStripMenuItem
    Friend WithEvents mnuMDFisoIscrizioniXml As ToolStripMenuItem
    Friend WithEvents mnuStampeScoreTeam As ToolStripMenuItem
End Class
