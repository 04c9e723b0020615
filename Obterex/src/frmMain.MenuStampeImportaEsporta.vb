' Declares the main form's print, import and export menu entries as public WithEvents fields typed
' as ToolStripMenuItem or ToolStripSeparator. Because they are WithEvents, a method with a Handles
' clause can bind to an item's events, and assigning a new object to the field moves those
' bindings to it. Each field starts as Nothing, so using one before it is assigned throws
' NullReferenceException.
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The fields from here through MnuStampe share the MnuStampe prefix, except
    ''' MnuStampaStatistiche, so a search on that prefix misses it.
    ''' </summary>
    Public WithEvents MnuStampeSocieta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeClassificheTutte As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeClassifichePodio As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeClassificheSeleziona As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator draws a dividing line between neighbouring items but is not a
    ''' ToolStripMenuItem, so code that casts every drop-down item to ToolStripMenuItem must skip
    ''' it.
    ''' </summary>
    Public WithEvents MnuStampeClassificheBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuStampeClassificheSocieta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeClassifiche As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeSplintTutte As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeSplintCategoria As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeSplint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuStampaStatistiche As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeCronologico As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeCartellino As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeMTBO As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampeBusteSocieta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuStampe As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImportaCronoFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImportaCronoAuto As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImportaObterexCrono As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImportaObterexCalleRoImposta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImportaObterexCalleRo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImportaOrigare As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuImporta As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The MnuExpTxt names repeat the MnuExpHtml ones below (GrigliaTempi, Categorie, Categoria,
    ''' Bar1, Classifica, ClassCategorie); only the text set adds ClassSocieta, Bar2 and FileFiso.
    ''' </summary>
    Public WithEvents MnuExpTxtGrigliaTempi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpTxtCategorie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpTxtCategoria As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpTxtBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuExpTxtClassifica As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpTxtClassCategorie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpTxtClassSocieta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpTxtBar2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuExpTxtFileFiso As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEsportaFormatoTxt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpHtmlGrigliaTempi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpHtmlCategorie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpHtmlCategoria As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Visual Basic identifiers ignore case, so this field is the same name as MnuExpHtmlBar1
    ''' anywhere in the class.
    ''' </summary>
    Public WithEvents mnuExpHtmlBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuExpHtmlClassifica As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuExpHtmlClassCategorie As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Handles clauses and references must spell this name Fomato, unlike the Formato in
    ''' neighbouring field names.
    ''' </summary>
    Public WithEvents MnuEsportaFomatoHtml As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The Excel entries use the full MnuEsportaFormatoExcel prefix rather than a short form like
    ''' MnuExpTxt.
    ''' </summary>
    Public WithEvents MnuEsportaFormatoExcelGrigliaTempi As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEsportaFormatoExcelGrigliaCategorie As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEsportaFormatoExcelBar1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents MnuEsportaFormatoExcelClassifica As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEsportaFormatoExcelClassificaSocieta As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MnuEsportaFormatoExcelBar2 As System.Windows.Forms.ToolStripSeparator
End Class
