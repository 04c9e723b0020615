<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
	MyBase.New()
	'This call is required by the Windows Form Designer.
	InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar0 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuNuovoPunto As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuNuovoPercorso As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuNuovaCategoria As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuNuovo As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewToolbar As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuViewStatusBar As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuHelpGuida As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelpBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents tbNuovo As System.Windows.Forms.ToolStripButton
	Public WithEvents tbApri As System.Windows.Forms.ToolStripButton
	Public WithEvents tbSalva As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tbStampa As System.Windows.Forms.ToolStripButton
	Public WithEvents _tbToolBar_Button6 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents tbNuovoPunto As System.Windows.Forms.ToolStripButton
	Public WithEvents tbNuovoPercorso As System.Windows.Forms.ToolStripButton
	Public WithEvents tbNuovaCategoria As System.Windows.Forms.ToolStripButton
	Public WithEvents tbToolBar As System.Windows.Forms.ToolStrip
	Public WithEvents _sbStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbStatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
	Public dlgCommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonDialogSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonDialogPrint As System.Windows.Forms.PrintDialog
	Public WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileBar0 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileBar1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuStampaTermica = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileBar2 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuNuovo = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuNuovoPunto = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuNuovoPercorso = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuNuovaCategoria = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuUtilita = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuImportaOcad = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuSelfServiceStampa = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuOpzioni = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuLingua = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuViewToolbar = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuViewStatusBar = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuHelpGuida = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelpBar1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
		Me.tbToolBar = New System.Windows.Forms.ToolStrip()
		Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
		Me.tbNuovo = New System.Windows.Forms.ToolStripButton()
		Me.tbApri = New System.Windows.Forms.ToolStripButton()
		Me.tbSalva = New System.Windows.Forms.ToolStripButton()
		Me._tbToolBar_Button4 = New System.Windows.Forms.ToolStripSeparator()
		Me.tbStampa = New System.Windows.Forms.ToolStripButton()
		Me._tbToolBar_Button6 = New System.Windows.Forms.ToolStripSeparator()
		Me.tbNuovoPunto = New System.Windows.Forms.ToolStripButton()
		Me.tbNuovoPercorso = New System.Windows.Forms.ToolStripButton()
		Me.tbNuovaCategoria = New System.Windows.Forms.ToolStripButton()
		Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
		Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
		Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog()
		Me.dlgCommonDialogPrint = New System.Windows.Forms.PrintDialog()
		Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuDebugTestiMancanti = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1.SuspendLayout()
		Me.tbToolBar.SuspendLayout()
		Me.sbStatusBar.SuspendLayout()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.MnuNuovo, Me.mnuUtilita, Me.mnuOpzioni, Me.mnuView, Me.mnuHelp, Me.mnuDebug})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(563, 24)
		Me.MainMenu1.TabIndex = 2
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileBar0, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileBar1, Me.mnuFilePrint, Me.mnuStampaTermica, Me.mnuFileBar2, Me.mnuFileExit})
		Me.mnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(37, 20)
		Me.mnuFile.Text = "&File"
		'
		'mnuFileNew
		'
		Me.mnuFileNew.Name = "mnuFileNew"
		Me.mnuFileNew.ShortcutKeys = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N)
		Me.mnuFileNew.Size = New System.Drawing.Size(176, 22)
		Me.mnuFileNew.Text = "Nu&ovo"
		'
		'mnuFileOpen
		'
		Me.mnuFileOpen.Name = "mnuFileOpen"
		Me.mnuFileOpen.ShortcutKeys = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O)
		Me.mnuFileOpen.Size = New System.Drawing.Size(176, 22)
		Me.mnuFileOpen.Text = "&Apri..."
		'
		'mnuFileBar0
		'
		Me.mnuFileBar0.Name = "mnuFileBar0"
		Me.mnuFileBar0.Size = New System.Drawing.Size(173, 6)
		'
		'mnuFileSave
		'
		Me.mnuFileSave.Name = "mnuFileSave"
		Me.mnuFileSave.Size = New System.Drawing.Size(176, 22)
		Me.mnuFileSave.Text = "&Salva"
		'
		'mnuFileSaveAs
		'
		Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
		Me.mnuFileSaveAs.Size = New System.Drawing.Size(176, 22)
		Me.mnuFileSaveAs.Text = "Sal&va con nome..."
		'
		'mnuFileBar1
		'
		Me.mnuFileBar1.Name = "mnuFileBar1"
		Me.mnuFileBar1.Size = New System.Drawing.Size(173, 6)
		'
		'mnuFilePrint
		'
		Me.mnuFilePrint.Name = "mnuFilePrint"
		Me.mnuFilePrint.Size = New System.Drawing.Size(176, 22)
		Me.mnuFilePrint.Text = "S&tampa..."
		'
		'mnuStampaTermica
		'
		Me.mnuStampaTermica.Name = "mnuStampaTermica"
		Me.mnuStampaTermica.Size = New System.Drawing.Size(176, 22)
		Me.mnuStampaTermica.Text = "Stampa (Termica)..."
		'
		'mnuFileBar2
		'
		Me.mnuFileBar2.Name = "mnuFileBar2"
		Me.mnuFileBar2.Size = New System.Drawing.Size(173, 6)
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Name = "mnuFileExit"
		Me.mnuFileExit.Size = New System.Drawing.Size(176, 22)
		Me.mnuFileExit.Text = "&Esci"
		'
		'MnuNuovo
		'
		Me.MnuNuovo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNuovoPunto, Me.MnuNuovoPercorso, Me.MnuNuovaCategoria})
		Me.MnuNuovo.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.MnuNuovo.Name = "MnuNuovo"
		Me.MnuNuovo.Size = New System.Drawing.Size(55, 20)
		Me.MnuNuovo.Text = "&Nuovo"
		'
		'MnuNuovoPunto
		'
		Me.MnuNuovoPunto.Name = "MnuNuovoPunto"
		Me.MnuNuovoPunto.ShortcutKeys = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P)
		Me.MnuNuovoPunto.Size = New System.Drawing.Size(214, 22)
		Me.MnuNuovoPunto.Text = "Nuovo &Punto..."
		'
		'MnuNuovoPercorso
		'
		Me.MnuNuovoPercorso.Name = "MnuNuovoPercorso"
		Me.MnuNuovoPercorso.ShortcutKeys = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E)
		Me.MnuNuovoPercorso.Size = New System.Drawing.Size(214, 22)
		Me.MnuNuovoPercorso.Text = "Nuovo P&ercorso..."
		'
		'MnuNuovaCategoria
		'
		Me.MnuNuovaCategoria.Name = "MnuNuovaCategoria"
		Me.MnuNuovaCategoria.ShortcutKeys = (System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C)
		Me.MnuNuovaCategoria.Size = New System.Drawing.Size(214, 22)
		Me.MnuNuovaCategoria.Text = "Nuova &Categoria..."
		'
		'mnuUtilita
		'
		Me.mnuUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImportaOcad, Me.mnuSelfServiceStampa})
		Me.mnuUtilita.Name = "mnuUtilita"
		Me.mnuUtilita.Size = New System.Drawing.Size(50, 20)
		Me.mnuUtilita.Text = "Utilità"
		'
		'mnuImportaOcad
		'
		Me.mnuImportaOcad.Name = "mnuImportaOcad"
		Me.mnuImportaOcad.Size = New System.Drawing.Size(176, 22)
		Me.mnuImportaOcad.Text = "Importa Ocad"
		'
		'mnuSelfServiceStampa
		'
		Me.mnuSelfServiceStampa.Name = "mnuSelfServiceStampa"
		Me.mnuSelfServiceStampa.Size = New System.Drawing.Size(176, 22)
		Me.mnuSelfServiceStampa.Text = "Self Service Stampa"
		'
		'mnuOpzioni
		'
		Me.mnuOpzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLingua})
		Me.mnuOpzioni.Name = "mnuOpzioni"
		Me.mnuOpzioni.Size = New System.Drawing.Size(60, 20)
		Me.mnuOpzioni.Text = "Opzioni"
		'
		'mnuLingua
		'
		Me.mnuLingua.Name = "mnuLingua"
		Me.mnuLingua.Size = New System.Drawing.Size(173, 22)
		Me.mnuLingua.Text = "Lingua (Language)"
		'
		'mnuView
		'
		Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewToolbar, Me.mnuViewStatusBar})
		Me.mnuView.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuView.Name = "mnuView"
		Me.mnuView.Size = New System.Drawing.Size(69, 20)
		Me.mnuView.Text = "&Visualizza"
		'
		'mnuViewToolbar
		'
		Me.mnuViewToolbar.Checked = True
		Me.mnuViewToolbar.CheckState = System.Windows.Forms.CheckState.Checked
		Me.mnuViewToolbar.Name = "mnuViewToolbar"
		Me.mnuViewToolbar.Size = New System.Drawing.Size(184, 22)
		Me.mnuViewToolbar.Text = "Barra degli &strumenti"
		'
		'mnuViewStatusBar
		'
		Me.mnuViewStatusBar.Checked = True
		Me.mnuViewStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
		Me.mnuViewStatusBar.Name = "mnuViewStatusBar"
		Me.mnuViewStatusBar.Size = New System.Drawing.Size(184, 22)
		Me.mnuViewStatusBar.Text = "&Barra di stato"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelpGuida, Me.mnuHelpBar1, Me.mnuHelpAbout})
		Me.mnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(24, 20)
		Me.mnuHelp.Text = "&?"
		'
		'MnuHelpGuida
		'
		Me.MnuHelpGuida.Name = "MnuHelpGuida"
		Me.MnuHelpGuida.Size = New System.Drawing.Size(159, 22)
		Me.MnuHelpGuida.Text = "&Guida"
		'
		'mnuHelpBar1
		'
		Me.mnuHelpBar1.Name = "mnuHelpBar1"
		Me.mnuHelpBar1.Size = New System.Drawing.Size(156, 6)
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Name = "mnuHelpAbout"
		Me.mnuHelpAbout.Size = New System.Drawing.Size(159, 22)
		Me.mnuHelpAbout.Text = "&Informazioni su..."
		'
		'tbToolBar
		'
		Me.tbToolBar.ImageList = Me.imlToolbarIcons
		Me.tbToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbNuovo, Me.tbApri, Me.tbSalva, Me._tbToolBar_Button4, Me.tbStampa, Me._tbToolBar_Button6, Me.tbNuovoPunto, Me.tbNuovoPercorso, Me.tbNuovaCategoria})
		Me.tbToolBar.Location = New System.Drawing.Point(0, 24)
		Me.tbToolBar.Name = "tbToolBar"
		Me.tbToolBar.Size = New System.Drawing.Size(563, 25)
		Me.tbToolBar.TabIndex = 1
		'
		'imlToolbarIcons
		'
		Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.imlToolbarIcons.Images.SetKeyName(0, "New")
		Me.imlToolbarIcons.Images.SetKeyName(1, "Open")
		Me.imlToolbarIcons.Images.SetKeyName(2, "Save")
		Me.imlToolbarIcons.Images.SetKeyName(3, "Print")
		Me.imlToolbarIcons.Images.SetKeyName(4, "Codici")
		Me.imlToolbarIcons.Images.SetKeyName(5, "Percorsi")
		Me.imlToolbarIcons.Images.SetKeyName(6, "Categoria")
		Me.imlToolbarIcons.Images.SetKeyName(7, "Tabella")
		Me.imlToolbarIcons.Images.SetKeyName(8, "Cancella")
		'
		'tbNuovo
		'
		Me.tbNuovo.AutoSize = False
		Me.tbNuovo.ImageKey = "New"
		Me.tbNuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbNuovo.Name = "tbNuovo"
		Me.tbNuovo.Size = New System.Drawing.Size(24, 22)
		Me.tbNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbNuovo.ToolTipText = "Nuovo"
		'
		'tbApri
		'
		Me.tbApri.AutoSize = False
		Me.tbApri.ImageKey = "Open"
		Me.tbApri.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbApri.Name = "tbApri"
		Me.tbApri.Size = New System.Drawing.Size(24, 22)
		Me.tbApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbApri.ToolTipText = "Apri"
		'
		'tbSalva
		'
		Me.tbSalva.AutoSize = False
		Me.tbSalva.ImageKey = "Save"
		Me.tbSalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbSalva.Name = "tbSalva"
		Me.tbSalva.Size = New System.Drawing.Size(24, 22)
		Me.tbSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbSalva.ToolTipText = "Salva"
		'
		'_tbToolBar_Button4
		'
		Me._tbToolBar_Button4.AutoSize = False
		Me._tbToolBar_Button4.Name = "_tbToolBar_Button4"
		Me._tbToolBar_Button4.Size = New System.Drawing.Size(24, 22)
		'
		'tbStampa
		'
		Me.tbStampa.AutoSize = False
		Me.tbStampa.ImageKey = "Print"
		Me.tbStampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbStampa.Name = "tbStampa"
		Me.tbStampa.Size = New System.Drawing.Size(24, 22)
		Me.tbStampa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbStampa.ToolTipText = "Stampa"
		'
		'_tbToolBar_Button6
		'
		Me._tbToolBar_Button6.AutoSize = False
		Me._tbToolBar_Button6.Name = "_tbToolBar_Button6"
		Me._tbToolBar_Button6.Size = New System.Drawing.Size(24, 22)
		'
		'tbNuovoPunto
		'
		Me.tbNuovoPunto.AutoSize = False
		Me.tbNuovoPunto.ImageKey = "Codici"
		Me.tbNuovoPunto.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbNuovoPunto.Name = "tbNuovoPunto"
		Me.tbNuovoPunto.Size = New System.Drawing.Size(24, 22)
		Me.tbNuovoPunto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbNuovoPunto.ToolTipText = "Nuovo Punto"
		'
		'tbNuovoPercorso
		'
		Me.tbNuovoPercorso.AutoSize = False
		Me.tbNuovoPercorso.ImageKey = "Percorsi"
		Me.tbNuovoPercorso.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbNuovoPercorso.Name = "tbNuovoPercorso"
		Me.tbNuovoPercorso.Size = New System.Drawing.Size(24, 22)
		Me.tbNuovoPercorso.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbNuovoPercorso.ToolTipText = "Nuovo Percorso"
		'
		'tbNuovaCategoria
		'
		Me.tbNuovaCategoria.AutoSize = False
		Me.tbNuovaCategoria.ImageKey = "Categoria"
		Me.tbNuovaCategoria.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.tbNuovaCategoria.Name = "tbNuovaCategoria"
		Me.tbNuovaCategoria.Size = New System.Drawing.Size(24, 22)
		Me.tbNuovaCategoria.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.tbNuovaCategoria.ToolTipText = "Nuova Categoria"
		'
		'sbStatusBar
		'
		Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3})
		Me.sbStatusBar.Location = New System.Drawing.Point(0, 355)
		Me.sbStatusBar.Name = "sbStatusBar"
		Me.sbStatusBar.Size = New System.Drawing.Size(563, 22)
		Me.sbStatusBar.TabIndex = 0
		'
		'_sbStatusBar_Panel1
		'
		Me._sbStatusBar_Panel1.AutoSize = False
		Me._sbStatusBar_Panel1.BackColor = System.Drawing.SystemColors.Control
		Me._sbStatusBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._sbStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
		Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
		Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(356, 22)
		Me._sbStatusBar_Panel1.Spring = True
		Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_sbStatusBar_Panel2
		'
		Me._sbStatusBar_Panel2.AutoSize = False
		Me._sbStatusBar_Panel2.BackColor = System.Drawing.SystemColors.Control
		Me._sbStatusBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbStatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._sbStatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
		Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
		Me._sbStatusBar_Panel2.Size = New System.Drawing.Size(96, 22)
		Me._sbStatusBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_sbStatusBar_Panel3
		'
		Me._sbStatusBar_Panel3.AutoSize = False
		Me._sbStatusBar_Panel3.BackColor = System.Drawing.SystemColors.Control
		Me._sbStatusBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._sbStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
		Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
		Me._sbStatusBar_Panel3.Size = New System.Drawing.Size(96, 22)
		Me._sbStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'mnuDebug
		'
		Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDebugTestiMancanti})
		Me.mnuDebug.Name = "mnuDebug"
		Me.mnuDebug.Size = New System.Drawing.Size(54, 20)
		Me.mnuDebug.Text = "Debug"
		Me.mnuDebug.Visible = False
		'
		'mnuDebugTestiMancanti
		'
		Me.mnuDebugTestiMancanti.Name = "mnuDebugTestiMancanti"
		Me.mnuDebugTestiMancanti.Size = New System.Drawing.Size(152, 22)
		Me.mnuDebugTestiMancanti.Text = "Testi Mancanti"
		'
		'frmMain
		'
		Me.BackColor = System.Drawing.SystemColors.AppWorkspace
		Me.ClientSize = New System.Drawing.Size(563, 377)
		Me.Controls.Add(Me.tbToolBar)
		Me.Controls.Add(Me.sbStatusBar)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.IsMdiContainer = True
		Me.Location = New System.Drawing.Point(11, 57)
		Me.Name = "frmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Symbols"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.tbToolBar.ResumeLayout(False)
		Me.tbToolBar.PerformLayout()
		Me.sbStatusBar.ResumeLayout(False)
		Me.sbStatusBar.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
    Friend WithEvents mnuUtilita As ToolStripMenuItem
    Friend WithEvents mnuImportaOcad As ToolStripMenuItem
    Friend WithEvents mnuSelfServiceStampa As ToolStripMenuItem
    Friend WithEvents mnuStampaTermica As ToolStripMenuItem
    Friend WithEvents mnuOpzioni As ToolStripMenuItem
    Friend WithEvents mnuLingua As ToolStripMenuItem
    Friend WithEvents mnuDebug As ToolStripMenuItem
    Friend WithEvents mnuDebugTestiMancanti As ToolStripMenuItem
End Class
