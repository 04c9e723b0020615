<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
	Public WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar0 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileSave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFileBar1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuVisualizzaPartenza As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuVisualizza As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuGuida As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MnuGuidaBar As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents CmdVisual As System.Windows.Forms.Button
	Public WithEvents _sbStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbStatusBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents _sbStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
	Public dlgCommonDialogOpen As System.Windows.Forms.OpenFileDialog
	Public dlgCommonDialogSave As System.Windows.Forms.SaveFileDialog
	Public dlgCommonDialogFont As System.Windows.Forms.FontDialog
	Public dlgCommonDialogColor As System.Windows.Forms.ColorDialog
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
		Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileBar0 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuFileBar1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuVisualizza = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuVisualizzaPartenza = New System.Windows.Forms.ToolStripMenuItem()
		Me.OpzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuLinguaLanguage = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuGuida = New System.Windows.Forms.ToolStripMenuItem()
		Me.MnuGuidaBar = New System.Windows.Forms.ToolStripSeparator()
		Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem()
		Me.TraduzioniMancantiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.CmdVisual = New System.Windows.Forms.Button()
		Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
		Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
		Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
		Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog()
		Me.dlgCommonDialogFont = New System.Windows.Forms.FontDialog()
		Me.dlgCommonDialogColor = New System.Windows.Forms.ColorDialog()
		Me.TabPage4 = New System.Windows.Forms.TabPage()
		Me.CartellaSponsor = New System.Windows.Forms.GroupBox()
		Me.GroupImmagineSponsor = New System.Windows.Forms.GroupBox()
		Me.lblNomeSponsor = New System.Windows.Forms.Label()
		Me.udTempoSponsor = New System.Windows.Forms.NumericUpDown()
		Me.lblTempoSponsor = New System.Windows.Forms.Label()
		Me.txtNomeSponsor = New System.Windows.Forms.TextBox()
		Me.ImageSponsor = New System.Windows.Forms.PictureBox()
		Me.cmdSelezionaFileSponsor = New System.Windows.Forms.Button()
		Me.lblFileSponsor = New System.Windows.Forms.Label()
		Me.txtFileSponsor = New System.Windows.Forms.TextBox()
		Me.cmdRimuoviSponsor = New System.Windows.Forms.Button()
		Me.cmdAddSponsor = New System.Windows.Forms.Button()
		Me.ListSponsor = New System.Windows.Forms.ListBox()
		Me.CartellaSponsor2 = New System.Windows.Forms.GroupBox()
		Me.OptAlternati = New System.Windows.Forms.RadioButton()
		Me.OptTutti = New System.Windows.Forms.RadioButton()
		Me.CartellaSponsor1 = New System.Windows.Forms.GroupBox()
		Me.OptCiclo = New System.Windows.Forms.RadioButton()
		Me.OptCategoria = New System.Windows.Forms.RadioButton()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.CartellaLogo = New System.Windows.Forms.GroupBox()
		Me.ChkLogo = New System.Windows.Forms.CheckBox()
		Me.CmdLogo = New System.Windows.Forms.Button()
		Me.ImgLogo = New System.Windows.Forms.PictureBox()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.chkInvertiTitoli = New System.Windows.Forms.CheckBox()
		Me.udFontTitolo = New System.Windows.Forms.NumericUpDown()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.udFontDescrizione = New System.Windows.Forms.NumericUpDown()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.udFontCategoria = New System.Windows.Forms.NumericUpDown()
		Me.CartellaFont = New System.Windows.Forms.GroupBox()
		Me.CmdCarattere = New System.Windows.Forms.Button()
		Me.CmdSfondo = New System.Windows.Forms.Button()
		Me.LblTest = New System.Windows.Forms.Label()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.GroupBox3 = New System.Windows.Forms.GroupBox()
		Me.optGeneralePunti = New System.Windows.Forms.RadioButton()
		Me.optGeneraleTempo = New System.Windows.Forms.RadioButton()
		Me.optGaraSingola = New System.Windows.Forms.RadioButton()
		Me.CartellaOpzioni = New System.Windows.Forms.GroupBox()
		Me.chkTempoAssoluto = New System.Windows.Forms.CheckBox()
		Me.chkAccorpate = New System.Windows.Forms.CheckBox()
		Me.cmdCategorie = New System.Windows.Forms.Button()
		Me.chkNoLudiche = New System.Windows.Forms.CheckBox()
		Me.optScorriUnaRiga = New System.Windows.Forms.CheckBox()
		Me.chkDecimi = New System.Windows.Forms.CheckBox()
		Me.chkStaffette = New System.Windows.Forms.CheckBox()
		Me.chkAbilitaScorrimento = New System.Windows.Forms.CheckBox()
		Me.chkVisualizzaNazione = New System.Windows.Forms.CheckBox()
		Me.CmbScorrimento = New System.Windows.Forms.ComboBox()
		Me.ChkGriglia = New System.Windows.Forms.CheckBox()
		Me.ChkTitoli = New System.Windows.Forms.CheckBox()
		Me.CmbSecTot = New System.Windows.Forms.ComboBox()
		Me.ChkClassifiche = New System.Windows.Forms.CheckBox()
		Me.ChkPartenza = New System.Windows.Forms.CheckBox()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
		Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
		Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
		Me.CartellaFileGara = New System.Windows.Forms.GroupBox()
		Me.udFrequenzaAggiornamento = New System.Windows.Forms.NumericUpDown()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.txtWebServer = New System.Windows.Forms.TextBox()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.optApriWebServer = New System.Windows.Forms.RadioButton()
		Me.optApriDaFile = New System.Windows.Forms.RadioButton()
		Me.udGiorno = New System.Windows.Forms.NumericUpDown()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.TxtFileGara = New System.Windows.Forms.TextBox()
		Me.CmdFileGara = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.tabVisual = New System.Windows.Forms.TabControl()
		Me.TabPage3 = New System.Windows.Forms.TabPage()
		Me.GroupBox2 = New System.Windows.Forms.GroupBox()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.RadioButton1 = New System.Windows.Forms.RadioButton()
		Me.optMessageBox = New System.Windows.Forms.RadioButton()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.cmdChiudi = New System.Windows.Forms.Button()
		Me.MainMenu1.SuspendLayout()
		Me.sbStatusBar.SuspendLayout()
		Me.TabPage4.SuspendLayout()
		Me.CartellaSponsor.SuspendLayout()
		Me.GroupImmagineSponsor.SuspendLayout()
		CType(Me.udTempoSponsor, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImageSponsor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CartellaSponsor2.SuspendLayout()
		Me.CartellaSponsor1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.CartellaLogo.SuspendLayout()
		CType(Me.ImgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.udFontTitolo, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udFontDescrizione, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udFontCategoria, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CartellaFont.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.CartellaOpzioni.SuspendLayout()
		Me.CartellaFileGara.SuspendLayout()
		CType(Me.udFrequenzaAggiornamento, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udGiorno, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tabVisual.SuspendLayout()
		Me.TabPage3.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.MnuVisualizza, Me.OpzioniToolStripMenuItem, Me.mnuHelp, Me.mnuDebug})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(627, 24)
		Me.MainMenu1.TabIndex = 26
		'
		'mnuFile
		'
		Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.mnuFileBar0, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileBar1, Me.mnuFileExit})
		Me.mnuFile.Name = "mnuFile"
		Me.mnuFile.Size = New System.Drawing.Size(37, 20)
		Me.mnuFile.Text = "&File"
		'
		'mnuFileNew
		'
		Me.mnuFileNew.Name = "mnuFileNew"
		Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
		Me.mnuFileNew.Size = New System.Drawing.Size(167, 22)
		Me.mnuFileNew.Text = "Nu&ovo"
		'
		'mnuFileOpen
		'
		Me.mnuFileOpen.Name = "mnuFileOpen"
		Me.mnuFileOpen.Size = New System.Drawing.Size(167, 22)
		Me.mnuFileOpen.Text = "&Apri..."
		'
		'mnuFileClose
		'
		Me.mnuFileClose.Name = "mnuFileClose"
		Me.mnuFileClose.Size = New System.Drawing.Size(167, 22)
		Me.mnuFileClose.Text = "&Chiudi"
		Me.mnuFileClose.Visible = False
		'
		'mnuFileBar0
		'
		Me.mnuFileBar0.Name = "mnuFileBar0"
		Me.mnuFileBar0.Size = New System.Drawing.Size(164, 6)
		'
		'mnuFileSave
		'
		Me.mnuFileSave.Name = "mnuFileSave"
		Me.mnuFileSave.Size = New System.Drawing.Size(167, 22)
		Me.mnuFileSave.Text = "&Salva"
		'
		'mnuFileSaveAs
		'
		Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
		Me.mnuFileSaveAs.Size = New System.Drawing.Size(167, 22)
		Me.mnuFileSaveAs.Text = "Sal&va con nome..."
		'
		'mnuFileBar1
		'
		Me.mnuFileBar1.Name = "mnuFileBar1"
		Me.mnuFileBar1.Size = New System.Drawing.Size(164, 6)
		'
		'mnuFileExit
		'
		Me.mnuFileExit.Name = "mnuFileExit"
		Me.mnuFileExit.Size = New System.Drawing.Size(167, 22)
		Me.mnuFileExit.Text = "&Esci"
		'
		'MnuVisualizza
		'
		Me.MnuVisualizza.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVisualizzaPartenza})
		Me.MnuVisualizza.Name = "MnuVisualizza"
		Me.MnuVisualizza.Size = New System.Drawing.Size(69, 20)
		Me.MnuVisualizza.Text = "&Visualizza"
		'
		'MnuVisualizzaPartenza
		'
		Me.MnuVisualizzaPartenza.Name = "MnuVisualizzaPartenza"
		Me.MnuVisualizzaPartenza.Size = New System.Drawing.Size(197, 22)
		Me.MnuVisualizzaPartenza.Text = "&Parterza Visualizzazione"
		'
		'OpzioniToolStripMenuItem
		'
		Me.OpzioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLinguaLanguage})
		Me.OpzioniToolStripMenuItem.Name = "OpzioniToolStripMenuItem"
		Me.OpzioniToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
		Me.OpzioniToolStripMenuItem.Text = "Opzioni"
		'
		'mnuLinguaLanguage
		'
		Me.mnuLinguaLanguage.Name = "mnuLinguaLanguage"
		Me.mnuLinguaLanguage.Size = New System.Drawing.Size(173, 22)
		Me.mnuLinguaLanguage.Text = "Lingua (Language)"
		'
		'mnuHelp
		'
		Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuGuida, Me.MnuGuidaBar, Me.mnuHelpAbout})
		Me.mnuHelp.Name = "mnuHelp"
		Me.mnuHelp.Size = New System.Drawing.Size(24, 20)
		Me.mnuHelp.Text = "&?"
		'
		'MnuGuida
		'
		Me.MnuGuida.Name = "MnuGuida"
		Me.MnuGuida.Size = New System.Drawing.Size(165, 22)
		Me.MnuGuida.Text = "&Guida"
		'
		'MnuGuidaBar
		'
		Me.MnuGuidaBar.Name = "MnuGuidaBar"
		Me.MnuGuidaBar.Size = New System.Drawing.Size(162, 6)
		'
		'mnuHelpAbout
		'
		Me.mnuHelpAbout.Name = "mnuHelpAbout"
		Me.mnuHelpAbout.Size = New System.Drawing.Size(165, 22)
		Me.mnuHelpAbout.Text = "&Informazioni su..."
		'
		'mnuDebug
		'
		Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TraduzioniMancantiToolStripMenuItem})
		Me.mnuDebug.Name = "mnuDebug"
		Me.mnuDebug.Size = New System.Drawing.Size(54, 20)
		Me.mnuDebug.Text = "Debug"
		Me.mnuDebug.Visible = False
		'
		'TraduzioniMancantiToolStripMenuItem
		'
		Me.TraduzioniMancantiToolStripMenuItem.Name = "TraduzioniMancantiToolStripMenuItem"
		Me.TraduzioniMancantiToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
		Me.TraduzioniMancantiToolStripMenuItem.Text = "Traduzioni Mancanti"
		'
		'CmdVisual
		'
		Me.CmdVisual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CmdVisual.BackColor = System.Drawing.SystemColors.Control
		Me.CmdVisual.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdVisual.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdVisual.Location = New System.Drawing.Point(537, 384)
		Me.CmdVisual.Name = "CmdVisual"
		Me.CmdVisual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdVisual.Size = New System.Drawing.Size(86, 25)
		Me.CmdVisual.TabIndex = 42
		Me.CmdVisual.Text = "Visualizza"
		Me.CmdVisual.UseVisualStyleBackColor = False
		'
		'sbStatusBar
		'
		Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3})
		Me.sbStatusBar.Location = New System.Drawing.Point(0, 412)
		Me.sbStatusBar.Name = "sbStatusBar"
		Me.sbStatusBar.Size = New System.Drawing.Size(627, 22)
		Me.sbStatusBar.TabIndex = 0
		'
		'_sbStatusBar_Panel1
		'
		Me._sbStatusBar_Panel1.AutoSize = False
		Me._sbStatusBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._sbStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
		Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
		Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(420, 22)
		Me._sbStatusBar_Panel1.Spring = True
		Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'_sbStatusBar_Panel2
		'
		Me._sbStatusBar_Panel2.AutoSize = False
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
		Me._sbStatusBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me._sbStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me._sbStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
		Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
		Me._sbStatusBar_Panel3.Size = New System.Drawing.Size(96, 22)
		Me._sbStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TabPage4
		'
		Me.TabPage4.Controls.Add(Me.CartellaSponsor)
		Me.TabPage4.Location = New System.Drawing.Point(4, 22)
		Me.TabPage4.Name = "TabPage4"
		Me.TabPage4.Size = New System.Drawing.Size(607, 325)
		Me.TabPage4.TabIndex = 3
		Me.TabPage4.Text = "Sponsor"
		Me.TabPage4.UseVisualStyleBackColor = True
		'
		'CartellaSponsor
		'
		Me.CartellaSponsor.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSponsor.Controls.Add(Me.GroupImmagineSponsor)
		Me.CartellaSponsor.Controls.Add(Me.cmdRimuoviSponsor)
		Me.CartellaSponsor.Controls.Add(Me.cmdAddSponsor)
		Me.CartellaSponsor.Controls.Add(Me.ListSponsor)
		Me.CartellaSponsor.Controls.Add(Me.CartellaSponsor2)
		Me.CartellaSponsor.Controls.Add(Me.CartellaSponsor1)
		Me.CartellaSponsor.Dock = System.Windows.Forms.DockStyle.Fill
		Me.CartellaSponsor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSponsor.Location = New System.Drawing.Point(0, 0)
		Me.CartellaSponsor.Name = "CartellaSponsor"
		Me.CartellaSponsor.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSponsor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSponsor.Size = New System.Drawing.Size(607, 325)
		Me.CartellaSponsor.TabIndex = 15
		Me.CartellaSponsor.TabStop = False
		Me.CartellaSponsor.Text = "Sponsor"
		'
		'GroupImmagineSponsor
		'
		Me.GroupImmagineSponsor.Controls.Add(Me.lblNomeSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.udTempoSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.lblTempoSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.txtNomeSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.ImageSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.cmdSelezionaFileSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.lblFileSponsor)
		Me.GroupImmagineSponsor.Controls.Add(Me.txtFileSponsor)
		Me.GroupImmagineSponsor.Location = New System.Drawing.Point(206, 10)
		Me.GroupImmagineSponsor.Name = "GroupImmagineSponsor"
		Me.GroupImmagineSponsor.Size = New System.Drawing.Size(397, 168)
		Me.GroupImmagineSponsor.TabIndex = 30
		Me.GroupImmagineSponsor.TabStop = False
		Me.GroupImmagineSponsor.Text = "Immagine Sponsor"
		Me.GroupImmagineSponsor.Visible = False
		'
		'lblNomeSponsor
		'
		Me.lblNomeSponsor.AutoSize = True
		Me.lblNomeSponsor.Location = New System.Drawing.Point(5, 93)
		Me.lblNomeSponsor.Name = "lblNomeSponsor"
		Me.lblNomeSponsor.Size = New System.Drawing.Size(35, 13)
		Me.lblNomeSponsor.TabIndex = 51
		Me.lblNomeSponsor.Text = "Nome"
		'
		'udTempoSponsor
		'
		Me.udTempoSponsor.Location = New System.Drawing.Point(87, 116)
		Me.udTempoSponsor.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
		Me.udTempoSponsor.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
		Me.udTempoSponsor.Name = "udTempoSponsor"
		Me.udTempoSponsor.Size = New System.Drawing.Size(50, 20)
		Me.udTempoSponsor.TabIndex = 32
		Me.udTempoSponsor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udTempoSponsor.Value = New Decimal(New Integer() {5, 0, 0, 0})
		'
		'lblTempoSponsor
		'
		Me.lblTempoSponsor.BackColor = System.Drawing.SystemColors.Control
		Me.lblTempoSponsor.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTempoSponsor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTempoSponsor.Location = New System.Drawing.Point(6, 118)
		Me.lblTempoSponsor.Name = "lblTempoSponsor"
		Me.lblTempoSponsor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTempoSponsor.Size = New System.Drawing.Size(96, 21)
		Me.lblTempoSponsor.TabIndex = 14
		Me.lblTempoSponsor.Text = "Tempo (sec.)"
		'
		'txtNomeSponsor
		'
		Me.txtNomeSponsor.Location = New System.Drawing.Point(59, 90)
		Me.txtNomeSponsor.Name = "txtNomeSponsor"
		Me.txtNomeSponsor.Size = New System.Drawing.Size(109, 20)
		Me.txtNomeSponsor.TabIndex = 31
		'
		'ImageSponsor
		'
		Me.ImageSponsor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ImageSponsor.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImageSponsor.Location = New System.Drawing.Point(188, 6)
		Me.ImageSponsor.Name = "ImageSponsor"
		Me.ImageSponsor.Size = New System.Drawing.Size(203, 125)
		Me.ImageSponsor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImageSponsor.TabIndex = 45
		Me.ImageSponsor.TabStop = False
		'
		'cmdSelezionaFileSponsor
		'
		Me.cmdSelezionaFileSponsor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSelezionaFileSponsor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSelezionaFileSponsor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSelezionaFileSponsor.Location = New System.Drawing.Point(360, 142)
		Me.cmdSelezionaFileSponsor.Name = "cmdSelezionaFileSponsor"
		Me.cmdSelezionaFileSponsor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSelezionaFileSponsor.Size = New System.Drawing.Size(31, 21)
		Me.cmdSelezionaFileSponsor.TabIndex = 34
		Me.cmdSelezionaFileSponsor.Text = "..."
		Me.cmdSelezionaFileSponsor.UseVisualStyleBackColor = False
		'
		'lblFileSponsor
		'
		Me.lblFileSponsor.AutoSize = True
		Me.lblFileSponsor.Location = New System.Drawing.Point(5, 145)
		Me.lblFileSponsor.Name = "lblFileSponsor"
		Me.lblFileSponsor.Size = New System.Drawing.Size(23, 13)
		Me.lblFileSponsor.TabIndex = 50
		Me.lblFileSponsor.Text = "File"
		'
		'txtFileSponsor
		'
		Me.txtFileSponsor.Enabled = False
		Me.txtFileSponsor.Location = New System.Drawing.Point(46, 142)
		Me.txtFileSponsor.Name = "txtFileSponsor"
		Me.txtFileSponsor.Size = New System.Drawing.Size(308, 20)
		Me.txtFileSponsor.TabIndex = 33
		'
		'cmdRimuoviSponsor
		'
		Me.cmdRimuoviSponsor.Image = CType(resources.GetObject("cmdRimuoviSponsor.Image"), System.Drawing.Image)
		Me.cmdRimuoviSponsor.Location = New System.Drawing.Point(170, 52)
		Me.cmdRimuoviSponsor.Name = "cmdRimuoviSponsor"
		Me.cmdRimuoviSponsor.Size = New System.Drawing.Size(30, 30)
		Me.cmdRimuoviSponsor.TabIndex = 25
		Me.cmdRimuoviSponsor.UseVisualStyleBackColor = True
		'
		'cmdAddSponsor
		'
		Me.cmdAddSponsor.Image = CType(resources.GetObject("cmdAddSponsor.Image"), System.Drawing.Image)
		Me.cmdAddSponsor.Location = New System.Drawing.Point(170, 16)
		Me.cmdAddSponsor.Name = "cmdAddSponsor"
		Me.cmdAddSponsor.Size = New System.Drawing.Size(30, 30)
		Me.cmdAddSponsor.TabIndex = 20
		Me.cmdAddSponsor.UseVisualStyleBackColor = True
		'
		'ListSponsor
		'
		Me.ListSponsor.FormattingEnabled = True
		Me.ListSponsor.Location = New System.Drawing.Point(3, 16)
		Me.ListSponsor.Name = "ListSponsor"
		Me.ListSponsor.Size = New System.Drawing.Size(163, 160)
		Me.ListSponsor.TabIndex = 10
		'
		'CartellaSponsor2
		'
		Me.CartellaSponsor2.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSponsor2.Controls.Add(Me.OptAlternati)
		Me.CartellaSponsor2.Controls.Add(Me.OptTutti)
		Me.CartellaSponsor2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSponsor2.Location = New System.Drawing.Point(293, 184)
		Me.CartellaSponsor2.Name = "CartellaSponsor2"
		Me.CartellaSponsor2.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSponsor2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSponsor2.Size = New System.Drawing.Size(310, 49)
		Me.CartellaSponsor2.TabIndex = 50
		Me.CartellaSponsor2.TabStop = False
		Me.CartellaSponsor2.Text = "Sequenza"
		'
		'OptAlternati
		'
		Me.OptAlternati.BackColor = System.Drawing.SystemColors.Control
		Me.OptAlternati.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptAlternati.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptAlternati.Location = New System.Drawing.Point(183, 16)
		Me.OptAlternati.Name = "OptAlternati"
		Me.OptAlternati.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptAlternati.Size = New System.Drawing.Size(121, 25)
		Me.OptAlternati.TabIndex = 32
		Me.OptAlternati.TabStop = True
		Me.OptAlternati.Text = "Alternati"
		Me.OptAlternati.UseVisualStyleBackColor = False
		'
		'OptTutti
		'
		Me.OptTutti.BackColor = System.Drawing.SystemColors.Control
		Me.OptTutti.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptTutti.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptTutti.Location = New System.Drawing.Point(8, 16)
		Me.OptTutti.Name = "OptTutti"
		Me.OptTutti.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptTutti.Size = New System.Drawing.Size(154, 25)
		Me.OptTutti.TabIndex = 31
		Me.OptTutti.TabStop = True
		Me.OptTutti.Text = "Uno dopo l'altro"
		Me.OptTutti.UseVisualStyleBackColor = False
		'
		'CartellaSponsor1
		'
		Me.CartellaSponsor1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaSponsor1.Controls.Add(Me.OptCiclo)
		Me.CartellaSponsor1.Controls.Add(Me.OptCategoria)
		Me.CartellaSponsor1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaSponsor1.Location = New System.Drawing.Point(3, 184)
		Me.CartellaSponsor1.Name = "CartellaSponsor1"
		Me.CartellaSponsor1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaSponsor1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaSponsor1.Size = New System.Drawing.Size(284, 49)
		Me.CartellaSponsor1.TabIndex = 40
		Me.CartellaSponsor1.TabStop = False
		Me.CartellaSponsor1.Text = "Visualizza Sponsor"
		'
		'OptCiclo
		'
		Me.OptCiclo.BackColor = System.Drawing.SystemColors.Control
		Me.OptCiclo.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptCiclo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptCiclo.Location = New System.Drawing.Point(136, 16)
		Me.OptCiclo.Name = "OptCiclo"
		Me.OptCiclo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptCiclo.Size = New System.Drawing.Size(119, 25)
		Me.OptCiclo.TabIndex = 29
		Me.OptCiclo.TabStop = True
		Me.OptCiclo.Text = "Dopo ogni ciclo"
		Me.OptCiclo.UseVisualStyleBackColor = False
		'
		'OptCategoria
		'
		Me.OptCategoria.BackColor = System.Drawing.SystemColors.Control
		Me.OptCategoria.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptCategoria.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptCategoria.Location = New System.Drawing.Point(8, 16)
		Me.OptCategoria.Name = "OptCategoria"
		Me.OptCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptCategoria.Size = New System.Drawing.Size(122, 30)
		Me.OptCategoria.TabIndex = 28
		Me.OptCategoria.TabStop = True
		Me.OptCategoria.Text = "Dopo ogni categoria"
		Me.OptCategoria.UseVisualStyleBackColor = False
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.CartellaLogo)
		Me.TabPage2.Controls.Add(Me.GroupBox1)
		Me.TabPage2.Controls.Add(Me.CartellaFont)
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(607, 325)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Font - Logo"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'CartellaLogo
		'
		Me.CartellaLogo.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaLogo.Controls.Add(Me.ChkLogo)
		Me.CartellaLogo.Controls.Add(Me.CmdLogo)
		Me.CartellaLogo.Controls.Add(Me.ImgLogo)
		Me.CartellaLogo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaLogo.Location = New System.Drawing.Point(6, 155)
		Me.CartellaLogo.Name = "CartellaLogo"
		Me.CartellaLogo.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaLogo.Size = New System.Drawing.Size(595, 73)
		Me.CartellaLogo.TabIndex = 13
		Me.CartellaLogo.TabStop = False
		Me.CartellaLogo.Text = "Logo"
		'
		'ChkLogo
		'
		Me.ChkLogo.BackColor = System.Drawing.SystemColors.Control
		Me.ChkLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkLogo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkLogo.Location = New System.Drawing.Point(8, 48)
		Me.ChkLogo.Name = "ChkLogo"
		Me.ChkLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkLogo.Size = New System.Drawing.Size(113, 17)
		Me.ChkLogo.TabIndex = 13
		Me.ChkLogo.Text = "Visualizza"
		Me.ChkLogo.UseVisualStyleBackColor = False
		'
		'CmdLogo
		'
		Me.CmdLogo.BackColor = System.Drawing.SystemColors.Control
		Me.CmdLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdLogo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdLogo.Location = New System.Drawing.Point(8, 16)
		Me.CmdLogo.Name = "CmdLogo"
		Me.CmdLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdLogo.Size = New System.Drawing.Size(113, 25)
		Me.CmdLogo.TabIndex = 12
		Me.CmdLogo.Text = "Seleziona Logo"
		Me.CmdLogo.UseVisualStyleBackColor = False
		'
		'ImgLogo
		'
		Me.ImgLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.ImgLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.ImgLogo.Location = New System.Drawing.Point(184, 16)
		Me.ImgLogo.Name = "ImgLogo"
		Me.ImgLogo.Size = New System.Drawing.Size(408, 48)
		Me.ImgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.ImgLogo.TabIndex = 13
		Me.ImgLogo.TabStop = False
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.chkInvertiTitoli)
		Me.GroupBox1.Controls.Add(Me.udFontTitolo)
		Me.GroupBox1.Controls.Add(Me.Label6)
		Me.GroupBox1.Controls.Add(Me.udFontDescrizione)
		Me.GroupBox1.Controls.Add(Me.Label5)
		Me.GroupBox1.Controls.Add(Me.Label2)
		Me.GroupBox1.Controls.Add(Me.udFontCategoria)
		Me.GroupBox1.Location = New System.Drawing.Point(6, 96)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(595, 53)
		Me.GroupBox1.TabIndex = 8
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Altezza font titoli"
		'
		'chkInvertiTitoli
		'
		Me.chkInvertiTitoli.AutoSize = True
		Me.chkInvertiTitoli.Location = New System.Drawing.Point(465, 21)
		Me.chkInvertiTitoli.Name = "chkInvertiTitoli"
		Me.chkInvertiTitoli.Size = New System.Drawing.Size(76, 17)
		Me.chkInvertiTitoli.TabIndex = 11
		Me.chkInvertiTitoli.Text = "Inverti titoli"
		Me.chkInvertiTitoli.UseVisualStyleBackColor = True
		'
		'udFontTitolo
		'
		Me.udFontTitolo.Location = New System.Drawing.Point(394, 18)
		Me.udFontTitolo.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
		Me.udFontTitolo.Name = "udFontTitolo"
		Me.udFontTitolo.Size = New System.Drawing.Size(39, 20)
		Me.udFontTitolo.TabIndex = 10
		Me.udFontTitolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udFontTitolo.Value = New Decimal(New Integer() {18, 0, 0, 0})
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(290, 21)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(63, 13)
		Me.Label6.TabIndex = 4
		Me.Label6.Text = "Titolo griglia"
		'
		'udFontDescrizione
		'
		Me.udFontDescrizione.Location = New System.Drawing.Point(245, 18)
		Me.udFontDescrizione.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
		Me.udFontDescrizione.Name = "udFontDescrizione"
		Me.udFontDescrizione.Size = New System.Drawing.Size(39, 20)
		Me.udFontDescrizione.TabIndex = 9
		Me.udFontDescrizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udFontDescrizione.Value = New Decimal(New Integer() {22, 0, 0, 0})
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(119, 20)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(86, 13)
		Me.Label5.TabIndex = 2
		Me.Label5.Text = "Descrizione gara"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(13, 21)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(52, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Categoria"
		'
		'udFontCategoria
		'
		Me.udFontCategoria.Location = New System.Drawing.Point(74, 19)
		Me.udFontCategoria.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
		Me.udFontCategoria.Name = "udFontCategoria"
		Me.udFontCategoria.Size = New System.Drawing.Size(39, 20)
		Me.udFontCategoria.TabIndex = 8
		Me.udFontCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udFontCategoria.Value = New Decimal(New Integer() {30, 0, 0, 0})
		'
		'CartellaFont
		'
		Me.CartellaFont.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaFont.Controls.Add(Me.CmdCarattere)
		Me.CartellaFont.Controls.Add(Me.CmdSfondo)
		Me.CartellaFont.Controls.Add(Me.LblTest)
		Me.CartellaFont.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaFont.Location = New System.Drawing.Point(6, 9)
		Me.CartellaFont.Name = "CartellaFont"
		Me.CartellaFont.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaFont.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaFont.Size = New System.Drawing.Size(595, 81)
		Me.CartellaFont.TabIndex = 5
		Me.CartellaFont.TabStop = False
		Me.CartellaFont.Text = "Carattere - Sfondo"
		'
		'CmdCarattere
		'
		Me.CmdCarattere.BackColor = System.Drawing.SystemColors.Control
		Me.CmdCarattere.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdCarattere.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdCarattere.Location = New System.Drawing.Point(8, 48)
		Me.CmdCarattere.Name = "CmdCarattere"
		Me.CmdCarattere.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdCarattere.Size = New System.Drawing.Size(113, 25)
		Me.CmdCarattere.TabIndex = 6
		Me.CmdCarattere.Text = "Carattere"
		Me.CmdCarattere.UseVisualStyleBackColor = False
		'
		'CmdSfondo
		'
		Me.CmdSfondo.BackColor = System.Drawing.SystemColors.Control
		Me.CmdSfondo.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSfondo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSfondo.Location = New System.Drawing.Point(8, 16)
		Me.CmdSfondo.Name = "CmdSfondo"
		Me.CmdSfondo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSfondo.Size = New System.Drawing.Size(113, 25)
		Me.CmdSfondo.TabIndex = 5
		Me.CmdSfondo.Text = "Sfondo"
		Me.CmdSfondo.UseVisualStyleBackColor = False
		'
		'LblTest
		'
		Me.LblTest.BackColor = System.Drawing.SystemColors.Control
		Me.LblTest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.LblTest.Cursor = System.Windows.Forms.Cursors.Default
		Me.LblTest.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LblTest.Location = New System.Drawing.Point(192, 16)
		Me.LblTest.Name = "LblTest"
		Me.LblTest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LblTest.Size = New System.Drawing.Size(392, 57)
		Me.LblTest.TabIndex = 6
		Me.LblTest.Text = "ESEMPIO"
		Me.LblTest.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me.GroupBox3)
		Me.TabPage1.Controls.Add(Me.CartellaOpzioni)
		Me.TabPage1.Controls.Add(Me.CartellaFileGara)
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(607, 325)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "File"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'GroupBox3
		'
		Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox3.Controls.Add(Me.optGeneralePunti)
		Me.GroupBox3.Controls.Add(Me.optGeneraleTempo)
		Me.GroupBox3.Controls.Add(Me.optGaraSingola)
		Me.GroupBox3.Location = New System.Drawing.Point(11, 107)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(590, 49)
		Me.GroupBox3.TabIndex = 3
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Classifica Multidays"
		'
		'optGeneralePunti
		'
		Me.optGeneralePunti.AutoSize = True
		Me.optGeneralePunti.Location = New System.Drawing.Point(378, 20)
		Me.optGeneralePunti.Name = "optGeneralePunti"
		Me.optGeneralePunti.Size = New System.Drawing.Size(95, 17)
		Me.optGeneralePunti.TabIndex = 2
		Me.optGeneralePunti.Text = "Generale Punti"
		Me.optGeneralePunti.UseVisualStyleBackColor = True
		'
		'optGeneraleTempo
		'
		Me.optGeneraleTempo.AutoSize = True
		Me.optGeneraleTempo.Location = New System.Drawing.Point(201, 20)
		Me.optGeneraleTempo.Name = "optGeneraleTempo"
		Me.optGeneraleTempo.Size = New System.Drawing.Size(104, 17)
		Me.optGeneraleTempo.TabIndex = 1
		Me.optGeneraleTempo.Text = "Generale Tempo"
		Me.optGeneraleTempo.UseVisualStyleBackColor = True
		'
		'optGaraSingola
		'
		Me.optGaraSingola.AutoSize = True
		Me.optGaraSingola.Checked = True
		Me.optGaraSingola.Location = New System.Drawing.Point(17, 20)
		Me.optGaraSingola.Name = "optGaraSingola"
		Me.optGaraSingola.Size = New System.Drawing.Size(84, 17)
		Me.optGaraSingola.TabIndex = 0
		Me.optGaraSingola.TabStop = True
		Me.optGaraSingola.Text = "Gara singola"
		Me.optGaraSingola.UseVisualStyleBackColor = True
		'
		'CartellaOpzioni
		'
		Me.CartellaOpzioni.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaOpzioni.Controls.Add(Me.chkTempoAssoluto)
		Me.CartellaOpzioni.Controls.Add(Me.chkAccorpate)
		Me.CartellaOpzioni.Controls.Add(Me.cmdCategorie)
		Me.CartellaOpzioni.Controls.Add(Me.chkNoLudiche)
		Me.CartellaOpzioni.Controls.Add(Me.optScorriUnaRiga)
		Me.CartellaOpzioni.Controls.Add(Me.chkDecimi)
		Me.CartellaOpzioni.Controls.Add(Me.chkStaffette)
		Me.CartellaOpzioni.Controls.Add(Me.chkAbilitaScorrimento)
		Me.CartellaOpzioni.Controls.Add(Me.chkVisualizzaNazione)
		Me.CartellaOpzioni.Controls.Add(Me.CmbScorrimento)
		Me.CartellaOpzioni.Controls.Add(Me.ChkGriglia)
		Me.CartellaOpzioni.Controls.Add(Me.ChkTitoli)
		Me.CartellaOpzioni.Controls.Add(Me.CmbSecTot)
		Me.CartellaOpzioni.Controls.Add(Me.ChkClassifiche)
		Me.CartellaOpzioni.Controls.Add(Me.ChkPartenza)
		Me.CartellaOpzioni.Controls.Add(Me.Label4)
		Me.CartellaOpzioni.Controls.Add(Me.Label3)
		Me.CartellaOpzioni.Controls.Add(Me.ShapeContainer1)
		Me.CartellaOpzioni.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaOpzioni.Location = New System.Drawing.Point(9, 162)
		Me.CartellaOpzioni.Name = "CartellaOpzioni"
		Me.CartellaOpzioni.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaOpzioni.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaOpzioni.Size = New System.Drawing.Size(592, 157)
		Me.CartellaOpzioni.TabIndex = 34
		Me.CartellaOpzioni.TabStop = False
		Me.CartellaOpzioni.Text = "Opzioni"
		'
		'chkTempoAssoluto
		'
		Me.chkTempoAssoluto.BackColor = System.Drawing.SystemColors.Control
		Me.chkTempoAssoluto.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkTempoAssoluto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTempoAssoluto.Location = New System.Drawing.Point(168, 122)
		Me.chkTempoAssoluto.Name = "chkTempoAssoluto"
		Me.chkTempoAssoluto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkTempoAssoluto.Size = New System.Drawing.Size(157, 19)
		Me.chkTempoAssoluto.TabIndex = 54
		Me.chkTempoAssoluto.Text = "Tempo Assoluto"
		Me.chkTempoAssoluto.UseVisualStyleBackColor = False
		'
		'chkAccorpate
		'
		Me.chkAccorpate.BackColor = System.Drawing.SystemColors.Control
		Me.chkAccorpate.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAccorpate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAccorpate.Location = New System.Drawing.Point(8, 56)
		Me.chkAccorpate.Name = "chkAccorpate"
		Me.chkAccorpate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAccorpate.Size = New System.Drawing.Size(135, 18)
		Me.chkAccorpate.TabIndex = 35
		Me.chkAccorpate.Text = "Classifiche Accorpate"
		Me.chkAccorpate.UseVisualStyleBackColor = False
		'
		'cmdCategorie
		'
		Me.cmdCategorie.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCategorie.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCategorie.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCategorie.Location = New System.Drawing.Point(5, 122)
		Me.cmdCategorie.Name = "cmdCategorie"
		Me.cmdCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCategorie.Size = New System.Drawing.Size(138, 25)
		Me.cmdCategorie.TabIndex = 38
		Me.cmdCategorie.Text = "Seleziona Categorie"
		Me.cmdCategorie.UseVisualStyleBackColor = False
		'
		'chkNoLudiche
		'
		Me.chkNoLudiche.BackColor = System.Drawing.SystemColors.Control
		Me.chkNoLudiche.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoLudiche.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNoLudiche.Location = New System.Drawing.Point(8, 96)
		Me.chkNoLudiche.Name = "chkNoLudiche"
		Me.chkNoLudiche.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoLudiche.Size = New System.Drawing.Size(135, 20)
		Me.chkNoLudiche.TabIndex = 37
		Me.chkNoLudiche.Text = "No Cat. Ludiche"
		Me.chkNoLudiche.UseVisualStyleBackColor = False
		'
		'optScorriUnaRiga
		'
		Me.optScorriUnaRiga.BackColor = System.Drawing.SystemColors.Control
		Me.optScorriUnaRiga.Cursor = System.Windows.Forms.Cursors.Default
		Me.optScorriUnaRiga.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optScorriUnaRiga.Location = New System.Drawing.Point(351, 94)
		Me.optScorriUnaRiga.Name = "optScorriUnaRiga"
		Me.optScorriUnaRiga.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optScorriUnaRiga.Size = New System.Drawing.Size(223, 23)
		Me.optScorriUnaRiga.TabIndex = 65
		Me.optScorriUnaRiga.Text = "Scorri una riga per volta"
		Me.optScorriUnaRiga.UseVisualStyleBackColor = False
		'
		'chkDecimi
		'
		Me.chkDecimi.BackColor = System.Drawing.SystemColors.Control
		Me.chkDecimi.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDecimi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDecimi.Location = New System.Drawing.Point(168, 98)
		Me.chkDecimi.Name = "chkDecimi"
		Me.chkDecimi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDecimi.Size = New System.Drawing.Size(157, 19)
		Me.chkDecimi.TabIndex = 53
		Me.chkDecimi.Text = "Visualizza decimi di sec."
		Me.chkDecimi.UseVisualStyleBackColor = False
		'
		'chkStaffette
		'
		Me.chkStaffette.BackColor = System.Drawing.SystemColors.Control
		Me.chkStaffette.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkStaffette.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkStaffette.Location = New System.Drawing.Point(8, 76)
		Me.chkStaffette.Name = "chkStaffette"
		Me.chkStaffette.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkStaffette.Size = New System.Drawing.Size(135, 20)
		Me.chkStaffette.TabIndex = 36
		Me.chkStaffette.Text = "Modalità Staffette"
		Me.chkStaffette.UseVisualStyleBackColor = False
		'
		'chkAbilitaScorrimento
		'
		Me.chkAbilitaScorrimento.BackColor = System.Drawing.SystemColors.Control
		Me.chkAbilitaScorrimento.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAbilitaScorrimento.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAbilitaScorrimento.Location = New System.Drawing.Point(351, 69)
		Me.chkAbilitaScorrimento.Name = "chkAbilitaScorrimento"
		Me.chkAbilitaScorrimento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAbilitaScorrimento.Size = New System.Drawing.Size(223, 23)
		Me.chkAbilitaScorrimento.TabIndex = 64
		Me.chkAbilitaScorrimento.Text = "Abilita Scorrimento Automatico"
		Me.chkAbilitaScorrimento.UseVisualStyleBackColor = False
		'
		'chkVisualizzaNazione
		'
		Me.chkVisualizzaNazione.BackColor = System.Drawing.SystemColors.Control
		Me.chkVisualizzaNazione.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkVisualizzaNazione.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkVisualizzaNazione.Location = New System.Drawing.Point(168, 73)
		Me.chkVisualizzaNazione.Name = "chkVisualizzaNazione"
		Me.chkVisualizzaNazione.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkVisualizzaNazione.Size = New System.Drawing.Size(157, 19)
		Me.chkVisualizzaNazione.TabIndex = 52
		Me.chkVisualizzaNazione.Text = "Visualizza Nazione"
		Me.chkVisualizzaNazione.UseVisualStyleBackColor = False
		'
		'CmbScorrimento
		'
		Me.CmbScorrimento.BackColor = System.Drawing.SystemColors.Window
		Me.CmbScorrimento.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbScorrimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbScorrimento.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbScorrimento.Location = New System.Drawing.Point(517, 42)
		Me.CmbScorrimento.Name = "CmbScorrimento"
		Me.CmbScorrimento.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbScorrimento.Size = New System.Drawing.Size(57, 21)
		Me.CmbScorrimento.TabIndex = 63
		'
		'ChkGriglia
		'
		Me.ChkGriglia.BackColor = System.Drawing.SystemColors.Control
		Me.ChkGriglia.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkGriglia.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkGriglia.Location = New System.Drawing.Point(168, 48)
		Me.ChkGriglia.Name = "ChkGriglia"
		Me.ChkGriglia.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkGriglia.Size = New System.Drawing.Size(157, 19)
		Me.ChkGriglia.TabIndex = 51
		Me.ChkGriglia.Text = "Visualizza Griglia"
		Me.ChkGriglia.UseVisualStyleBackColor = False
		'
		'ChkTitoli
		'
		Me.ChkTitoli.BackColor = System.Drawing.SystemColors.Control
		Me.ChkTitoli.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkTitoli.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkTitoli.Location = New System.Drawing.Point(168, 16)
		Me.ChkTitoli.Name = "ChkTitoli"
		Me.ChkTitoli.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkTitoli.Size = New System.Drawing.Size(157, 33)
		Me.ChkTitoli.TabIndex = 50
		Me.ChkTitoli.Text = "Colori barra titoli invertiti"
		Me.ChkTitoli.UseVisualStyleBackColor = False
		'
		'CmbSecTot
		'
		Me.CmbSecTot.BackColor = System.Drawing.SystemColors.Window
		Me.CmbSecTot.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbSecTot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbSecTot.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbSecTot.Location = New System.Drawing.Point(517, 14)
		Me.CmbSecTot.Name = "CmbSecTot"
		Me.CmbSecTot.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbSecTot.Size = New System.Drawing.Size(57, 21)
		Me.CmbSecTot.TabIndex = 61
		'
		'ChkClassifiche
		'
		Me.ChkClassifiche.BackColor = System.Drawing.SystemColors.Control
		Me.ChkClassifiche.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkClassifiche.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkClassifiche.Location = New System.Drawing.Point(8, 36)
		Me.ChkClassifiche.Name = "ChkClassifiche"
		Me.ChkClassifiche.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkClassifiche.Size = New System.Drawing.Size(135, 18)
		Me.ChkClassifiche.TabIndex = 34
		Me.ChkClassifiche.Text = "Classifiche"
		Me.ChkClassifiche.UseVisualStyleBackColor = False
		'
		'ChkPartenza
		'
		Me.ChkPartenza.BackColor = System.Drawing.SystemColors.Control
		Me.ChkPartenza.Cursor = System.Windows.Forms.Cursors.Default
		Me.ChkPartenza.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ChkPartenza.Location = New System.Drawing.Point(8, 16)
		Me.ChkPartenza.Name = "ChkPartenza"
		Me.ChkPartenza.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ChkPartenza.Size = New System.Drawing.Size(129, 19)
		Me.ChkPartenza.TabIndex = 33
		Me.ChkPartenza.Text = "Liste di Partenza"
		Me.ChkPartenza.UseVisualStyleBackColor = False
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(348, 42)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(163, 19)
		Me.Label4.TabIndex = 45
		Me.Label4.Text = "Tempo di Scorrimento (sec.)"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(348, 17)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(163, 18)
		Me.Label3.TabIndex = 60
		Me.Label3.Text = "Tempo per Categoria (sec.)"
		'
		'ShapeContainer1
		'
		Me.ShapeContainer1.Location = New System.Drawing.Point(0, 13)
		Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.ShapeContainer1.Name = "ShapeContainer1"
		Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line2, Me.Line1})
		Me.ShapeContainer1.Size = New System.Drawing.Size(592, 144)
		Me.ShapeContainer1.TabIndex = 46
		Me.ShapeContainer1.TabStop = False
		'
		'Line2
		'
		Me.Line2.BorderColor = System.Drawing.SystemColors.WindowText
		Me.Line2.Name = "Line2"
		Me.Line2.X1 = 334
		Me.Line2.X2 = 334
		Me.Line2.Y1 = 135
		Me.Line2.Y2 = 3
		'
		'Line1
		'
		Me.Line1.BorderColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Name = "Line1"
		Me.Line1.X1 = 152
		Me.Line1.X2 = 152
		Me.Line1.Y1 = 135
		Me.Line1.Y2 = 3
		'
		'CartellaFileGara
		'
		Me.CartellaFileGara.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaFileGara.Controls.Add(Me.udFrequenzaAggiornamento)
		Me.CartellaFileGara.Controls.Add(Me.Label10)
		Me.CartellaFileGara.Controls.Add(Me.txtWebServer)
		Me.CartellaFileGara.Controls.Add(Me.Label8)
		Me.CartellaFileGara.Controls.Add(Me.optApriWebServer)
		Me.CartellaFileGara.Controls.Add(Me.optApriDaFile)
		Me.CartellaFileGara.Controls.Add(Me.udGiorno)
		Me.CartellaFileGara.Controls.Add(Me.Label7)
		Me.CartellaFileGara.Controls.Add(Me.TxtFileGara)
		Me.CartellaFileGara.Controls.Add(Me.CmdFileGara)
		Me.CartellaFileGara.Controls.Add(Me.Label1)
		Me.CartellaFileGara.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaFileGara.Location = New System.Drawing.Point(9, 6)
		Me.CartellaFileGara.Name = "CartellaFileGara"
		Me.CartellaFileGara.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaFileGara.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaFileGara.Size = New System.Drawing.Size(592, 94)
		Me.CartellaFileGara.TabIndex = 2
		Me.CartellaFileGara.TabStop = False
		Me.CartellaFileGara.Text = "File Gara"
		'
		'udFrequenzaAggiornamento
		'
		Me.udFrequenzaAggiornamento.Location = New System.Drawing.Point(533, 65)
		Me.udFrequenzaAggiornamento.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
		Me.udFrequenzaAggiornamento.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udFrequenzaAggiornamento.Name = "udFrequenzaAggiornamento"
		Me.udFrequenzaAggiornamento.Size = New System.Drawing.Size(47, 20)
		Me.udFrequenzaAggiornamento.TabIndex = 11
		Me.udFrequenzaAggiornamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udFrequenzaAggiornamento.Value = New Decimal(New Integer() {5, 0, 0, 0})
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(355, 67)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(198, 20)
		Me.Label10.TabIndex = 10
		Me.Label10.Text = "Frequenza aggiornamento (min)"
		'
		'txtWebServer
		'
		Me.txtWebServer.AcceptsReturn = True
		Me.txtWebServer.BackColor = System.Drawing.SystemColors.Window
		Me.txtWebServer.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtWebServer.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtWebServer.Location = New System.Drawing.Point(192, 38)
		Me.txtWebServer.MaxLength = 0
		Me.txtWebServer.Name = "txtWebServer"
		Me.txtWebServer.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtWebServer.Size = New System.Drawing.Size(361, 20)
		Me.txtWebServer.TabIndex = 5
		Me.txtWebServer.Text = "http://"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(136, 41)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(73, 17)
		Me.Label8.TabIndex = 9
		Me.Label8.Text = "Indirizzo"
		'
		'optApriWebServer
		'
		Me.optApriWebServer.AutoSize = True
		Me.optApriWebServer.Location = New System.Drawing.Point(8, 39)
		Me.optApriWebServer.Name = "optApriWebServer"
		Me.optApriWebServer.Size = New System.Drawing.Size(115, 17)
		Me.optApriWebServer.TabIndex = 4
		Me.optApriWebServer.TabStop = True
		Me.optApriWebServer.Text = "Apri da WebServer"
		Me.optApriWebServer.UseVisualStyleBackColor = True
		'
		'optApriDaFile
		'
		Me.optApriDaFile.AutoSize = True
		Me.optApriDaFile.Checked = True
		Me.optApriDaFile.Location = New System.Drawing.Point(8, 16)
		Me.optApriDaFile.Name = "optApriDaFile"
		Me.optApriDaFile.Size = New System.Drawing.Size(74, 17)
		Me.optApriDaFile.TabIndex = 1
		Me.optApriDaFile.TabStop = True
		Me.optApriDaFile.Text = "Apri da file"
		Me.optApriDaFile.UseVisualStyleBackColor = True
		'
		'udGiorno
		'
		Me.udGiorno.Location = New System.Drawing.Point(192, 64)
		Me.udGiorno.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.udGiorno.Name = "udGiorno"
		Me.udGiorno.Size = New System.Drawing.Size(47, 20)
		Me.udGiorno.TabIndex = 6
		Me.udGiorno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.udGiorno.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(136, 66)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(59, 20)
		Me.Label7.TabIndex = 5
		Me.Label7.Text = "Giorno"
		'
		'TxtFileGara
		'
		Me.TxtFileGara.AcceptsReturn = True
		Me.TxtFileGara.BackColor = System.Drawing.SystemColors.Window
		Me.TxtFileGara.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtFileGara.Enabled = False
		Me.TxtFileGara.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFileGara.Location = New System.Drawing.Point(192, 13)
		Me.TxtFileGara.MaxLength = 0
		Me.TxtFileGara.Name = "TxtFileGara"
		Me.TxtFileGara.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtFileGara.Size = New System.Drawing.Size(361, 20)
		Me.TxtFileGara.TabIndex = 2
		'
		'CmdFileGara
		'
		Me.CmdFileGara.BackColor = System.Drawing.SystemColors.Control
		Me.CmdFileGara.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdFileGara.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdFileGara.Location = New System.Drawing.Point(559, 13)
		Me.CmdFileGara.Name = "CmdFileGara"
		Me.CmdFileGara.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdFileGara.Size = New System.Drawing.Size(30, 20)
		Me.CmdFileGara.TabIndex = 3
		Me.CmdFileGara.Text = "..."
		Me.CmdFileGara.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(136, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(73, 17)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Percorso"
		'
		'tabVisual
		'
		Me.tabVisual.Controls.Add(Me.TabPage1)
		Me.tabVisual.Controls.Add(Me.TabPage2)
		Me.tabVisual.Controls.Add(Me.TabPage4)
		Me.tabVisual.Controls.Add(Me.TabPage3)
		Me.tabVisual.Location = New System.Drawing.Point(8, 27)
		Me.tabVisual.Name = "tabVisual"
		Me.tabVisual.SelectedIndex = 0
		Me.tabVisual.Size = New System.Drawing.Size(615, 351)
		Me.tabVisual.TabIndex = 34
		'
		'TabPage3
		'
		Me.TabPage3.Controls.Add(Me.GroupBox2)
		Me.TabPage3.Location = New System.Drawing.Point(4, 22)
		Me.TabPage3.Name = "TabPage3"
		Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage3.Size = New System.Drawing.Size(607, 325)
		Me.TabPage3.TabIndex = 4
		Me.TabPage3.Text = "Notifiche"
		Me.TabPage3.UseVisualStyleBackColor = True
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.PictureBox1)
		Me.GroupBox2.Controls.Add(Me.RadioButton1)
		Me.GroupBox2.Controls.Add(Me.optMessageBox)
		Me.GroupBox2.Location = New System.Drawing.Point(16, 16)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(424, 71)
		Me.GroupBox2.TabIndex = 1
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "In caso di errore :"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = My.Resources.Resources.Warning16x16
		Me.PictureBox1.Location = New System.Drawing.Point(389, 42)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
		Me.PictureBox1.TabIndex = 2
		Me.PictureBox1.TabStop = False
		'
		'RadioButton1
		'
		Me.RadioButton1.AutoSize = True
		Me.RadioButton1.Location = New System.Drawing.Point(16, 42)
		Me.RadioButton1.Name = "RadioButton1"
		Me.RadioButton1.Size = New System.Drawing.Size(248, 17)
		Me.RadioButton1.TabIndex = 1
		Me.RadioButton1.Text = "Notifica con icona (Non blocca visualizzazione)"
		Me.RadioButton1.UseVisualStyleBackColor = True
		'
		'optMessageBox
		'
		Me.optMessageBox.AutoSize = True
		Me.optMessageBox.Checked = True
		Me.optMessageBox.Location = New System.Drawing.Point(16, 19)
		Me.optMessageBox.Name = "optMessageBox"
		Me.optMessageBox.Size = New System.Drawing.Size(251, 17)
		Me.optMessageBox.TabIndex = 0
		Me.optMessageBox.TabStop = True
		Me.optMessageBox.Text = "Notifica con Messaggio (Blocca visualizzazione)"
		Me.optMessageBox.UseVisualStyleBackColor = True
		'
		'Label9
		'
		Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label9.AutoSize = True
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(6, 391)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(350, 12)
		Me.Label9.TabIndex = 43
		Me.Label9.Text = "NB: WIN + MAIUSC + FRECCIA DESTRA per spostare finestra su secondo monitor"
		'
		'cmdChiudi
		'
		Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdChiudi.BackColor = System.Drawing.SystemColors.Control
		Me.cmdChiudi.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChiudi.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChiudi.Location = New System.Drawing.Point(537, 384)
		Me.cmdChiudi.Name = "cmdChiudi"
		Me.cmdChiudi.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChiudi.Size = New System.Drawing.Size(86, 25)
		Me.cmdChiudi.TabIndex = 44
		Me.cmdChiudi.Text = "Chiudi"
		Me.cmdChiudi.UseVisualStyleBackColor = False
		Me.cmdChiudi.Visible = False
		'
		'frmMain
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(627, 434)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.tabVisual)
		Me.Controls.Add(Me.CmdVisual)
		Me.Controls.Add(Me.sbStatusBar)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.cmdChiudi)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(10, 36)
		Me.MaximizeBox = False
		Me.Name = "frmMain"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Obterex Visual"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.sbStatusBar.ResumeLayout(False)
		Me.sbStatusBar.PerformLayout()
		Me.TabPage4.ResumeLayout(False)
		Me.CartellaSponsor.ResumeLayout(False)
		Me.GroupImmagineSponsor.ResumeLayout(False)
		Me.GroupImmagineSponsor.PerformLayout()
		CType(Me.udTempoSponsor, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageSponsor, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CartellaSponsor2.ResumeLayout(False)
		Me.CartellaSponsor1.ResumeLayout(False)
		Me.TabPage2.ResumeLayout(False)
		Me.CartellaLogo.ResumeLayout(False)
		CType(Me.ImgLogo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		CType(Me.udFontTitolo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udFontDescrizione, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udFontCategoria, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CartellaFont.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.GroupBox3.ResumeLayout(False)
		Me.GroupBox3.PerformLayout()
		Me.CartellaOpzioni.ResumeLayout(False)
		Me.CartellaFileGara.ResumeLayout(False)
		Me.CartellaFileGara.PerformLayout()
		CType(Me.udFrequenzaAggiornamento, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.udGiorno, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabVisual.ResumeLayout(False)
		Me.TabPage3.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents CartellaSponsor As System.Windows.Forms.GroupBox
    Public WithEvents CartellaSponsor2 As System.Windows.Forms.GroupBox
    Public WithEvents OptAlternati As System.Windows.Forms.RadioButton
    Public WithEvents OptTutti As System.Windows.Forms.RadioButton
    Public WithEvents CartellaSponsor1 As System.Windows.Forms.GroupBox
    Public WithEvents OptCiclo As System.Windows.Forms.RadioButton
    Public WithEvents OptCategoria As System.Windows.Forms.RadioButton
    Public WithEvents cmdSelezionaFileSponsor As System.Windows.Forms.Button
    Public WithEvents ImageSponsor As System.Windows.Forms.PictureBox
    Public WithEvents lblTempoSponsor As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents CartellaLogo As System.Windows.Forms.GroupBox
    Public WithEvents ChkLogo As System.Windows.Forms.CheckBox
    Public WithEvents CmdLogo As System.Windows.Forms.Button
    Public WithEvents ImgLogo As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkInvertiTitoli As System.Windows.Forms.CheckBox
    Friend WithEvents udFontTitolo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents udFontDescrizione As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udFontCategoria As System.Windows.Forms.NumericUpDown
    Public WithEvents CartellaFont As System.Windows.Forms.GroupBox
    Public WithEvents CmdCarattere As System.Windows.Forms.Button
    Public WithEvents CmdSfondo As System.Windows.Forms.Button
    Public WithEvents LblTest As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents CartellaOpzioni As System.Windows.Forms.GroupBox
    Public WithEvents chkStaffette As System.Windows.Forms.CheckBox
    Public WithEvents cmdCategorie As System.Windows.Forms.Button
    Public WithEvents chkAbilitaScorrimento As System.Windows.Forms.CheckBox
    Public WithEvents chkVisualizzaNazione As System.Windows.Forms.CheckBox
    Public WithEvents CmbScorrimento As System.Windows.Forms.ComboBox
    Public WithEvents ChkGriglia As System.Windows.Forms.CheckBox
    Public WithEvents ChkTitoli As System.Windows.Forms.CheckBox
    Public WithEvents CmbSecTot As System.Windows.Forms.ComboBox
    Public WithEvents ChkClassifiche As System.Windows.Forms.CheckBox
    Public WithEvents ChkPartenza As System.Windows.Forms.CheckBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Public WithEvents Line2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents CartellaFileGara As System.Windows.Forms.GroupBox
    Public WithEvents TxtFileGara As System.Windows.Forms.TextBox
    Public WithEvents CmdFileGara As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabVisual As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents optMessageBox As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents udGiorno As System.Windows.Forms.NumericUpDown
    Public WithEvents chkDecimi As System.Windows.Forms.CheckBox
    Public WithEvents txtWebServer As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents optApriWebServer As System.Windows.Forms.RadioButton
    Friend WithEvents optApriDaFile As System.Windows.Forms.RadioButton
    Public WithEvents optScorriUnaRiga As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFileSponsor As System.Windows.Forms.TextBox
    Friend WithEvents ListSponsor As System.Windows.Forms.ListBox
    Friend WithEvents cmdAddSponsor As System.Windows.Forms.Button
    Friend WithEvents txtNomeSponsor As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeSponsor As System.Windows.Forms.Label
    Friend WithEvents lblFileSponsor As System.Windows.Forms.Label
    Friend WithEvents cmdRimuoviSponsor As System.Windows.Forms.Button
    Friend WithEvents udTempoSponsor As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupImmagineSponsor As System.Windows.Forms.GroupBox
    Friend WithEvents udFrequenzaAggiornamento As System.Windows.Forms.NumericUpDown
    Public WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents OpzioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLinguaLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDebug As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraduzioniMancantiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optGaraSingola As System.Windows.Forms.RadioButton
    Friend WithEvents optGeneralePunti As System.Windows.Forms.RadioButton
    Friend WithEvents optGeneraleTempo As System.Windows.Forms.RadioButton
    Public WithEvents chkNoLudiche As System.Windows.Forms.CheckBox
    Public WithEvents cmdChiudi As System.Windows.Forms.Button
    Public WithEvents chkAccorpate As System.Windows.Forms.CheckBox
    Public WithEvents chkTempoAssoluto As System.Windows.Forms.CheckBox
#End Region
End Class
