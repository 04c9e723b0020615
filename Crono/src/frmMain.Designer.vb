Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'The controls of the main window: clock, split and start buttons, barcode box, six split rows
    '(VB6 control arrays) with their scroll bar, menus and status bar.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTime = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuNuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileApri = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSalva = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSalvaConNome = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TempoPartenzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModPartenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuVisualizzaMostraLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMostraFinestraErrori = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAutoSaveLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCreaTempo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuSalvaDecimi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOpzioniCaratteri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLingua = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImpostazioniServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestiMancantiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelpInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
        Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblTempo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblSplint = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LblProgressivo = New System.Windows.Forms.Label()
        Me.lblStartMode = New System.Windows.Forms.Label()
        Me.lblBarcode = New System.Windows.Forms.Label()
        Me.CmdStart = New System.Windows.Forms.Button()
        Me.CmdStop = New System.Windows.Forms.Button()
        Me.CmdSplint = New System.Windows.Forms.Button()
        Me.cmdBarcode = New System.Windows.Forms.Button()
        Me.cmdBarcodeRemove = New System.Windows.Forms.Button()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.txtDebug = New System.Windows.Forms.TextBox()
        Me._LblProg_0 = New System.Windows.Forms.Label()
        Me._LblTime_0 = New System.Windows.Forms.Label()
        Me._TxtPettorale_0 = New System.Windows.Forms.TextBox()
        Me._CmdSalva_0 = New System.Windows.Forms.Button()
        Me._CmdCancella_0 = New System.Windows.Forms.Button()
        Me._CmdModifica_0 = New System.Windows.Forms.Button()
        Me._LblProg_1 = New System.Windows.Forms.Label()
        Me._LblTime_1 = New System.Windows.Forms.Label()
        Me._TxtPettorale_1 = New System.Windows.Forms.TextBox()
        Me._CmdSalva_1 = New System.Windows.Forms.Button()
        Me._CmdCancella_1 = New System.Windows.Forms.Button()
        Me._CmdModifica_1 = New System.Windows.Forms.Button()
        Me._LblProg_2 = New System.Windows.Forms.Label()
        Me._LblTime_2 = New System.Windows.Forms.Label()
        Me._TxtPettorale_2 = New System.Windows.Forms.TextBox()
        Me._CmdSalva_2 = New System.Windows.Forms.Button()
        Me._CmdCancella_2 = New System.Windows.Forms.Button()
        Me._CmdModifica_2 = New System.Windows.Forms.Button()
        Me._LblProg_3 = New System.Windows.Forms.Label()
        Me._LblTime_3 = New System.Windows.Forms.Label()
        Me._TxtPettorale_3 = New System.Windows.Forms.TextBox()
        Me._CmdSalva_3 = New System.Windows.Forms.Button()
        Me._CmdCancella_3 = New System.Windows.Forms.Button()
        Me._CmdModifica_3 = New System.Windows.Forms.Button()
        Me._LblProg_4 = New System.Windows.Forms.Label()
        Me._LblTime_4 = New System.Windows.Forms.Label()
        Me._TxtPettorale_4 = New System.Windows.Forms.TextBox()
        Me._CmdSalva_4 = New System.Windows.Forms.Button()
        Me._CmdCancella_4 = New System.Windows.Forms.Button()
        Me._CmdModifica_4 = New System.Windows.Forms.Button()
        Me._LblProg_5 = New System.Windows.Forms.Label()
        Me._LblTime_5 = New System.Windows.Forms.Label()
        Me._TxtPettorale_5 = New System.Windows.Forms.TextBox()
        Me._CmdSalva_5 = New System.Windows.Forms.Button()
        Me._CmdCancella_5 = New System.Windows.Forms.Button()
        Me._CmdModifica_5 = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.VScrollBar()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line14 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line15 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Line22 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.CmdCancella = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdModifica = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.CmdSalva = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.LblProg = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.LblTime = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TxtPettorale = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.MainMenu1.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 100
        '
        'TimerTime
        '
        Me.TimerTime.Enabled = True
        Me.TimerTime.Interval = 1000
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.ModificaToolStripMenuItem, Me.VisualizzaToolStripMenuItem, Me.ToolStripMenuItem1, Me.WebServerToolStripMenuItem, Me.mnuDebug, Me.MnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(560, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNuovo, Me.MnuFileApri, Me.MnuSalva, Me.MnuSalvaConNome, Me.MnuFileBar1, Me.MnuFileEsci})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Text = "&File"
        '
        'MnuNuovo
        '
        Me.MnuNuovo.Name = "MnuNuovo"
        Me.MnuNuovo.Text = "&Nuovo"
        '
        'MnuFileApri
        '
        Me.MnuFileApri.Name = "MnuFileApri"
        Me.MnuFileApri.Text = "&Apri..."
        '
        'MnuSalva
        '
        Me.MnuSalva.Name = "MnuSalva"
        Me.MnuSalva.Text = "&Salva"
        '
        'MnuSalvaConNome
        '
        Me.MnuSalvaConNome.Name = "MnuSalvaConNome"
        Me.MnuSalvaConNome.Text = "Salva con &nome..."
        '
        'MnuFileBar1
        '
        Me.MnuFileBar1.Name = "MnuFileBar1"
        '
        'MnuFileEsci
        '
        Me.MnuFileEsci.Name = "MnuFileEsci"
        Me.MnuFileEsci.Text = "&Esci"
        '
        'ModificaToolStripMenuItem
        '
        Me.ModificaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TempoPartenzaToolStripMenuItem, Me.mnuModPartenza})
        Me.ModificaToolStripMenuItem.Name = "ModificaToolStripMenuItem"
        Me.ModificaToolStripMenuItem.Text = "&Modifica"
        '
        'TempoPartenzaToolStripMenuItem
        '
        Me.TempoPartenzaToolStripMenuItem.Name = "TempoPartenzaToolStripMenuItem"
        Me.TempoPartenzaToolStripMenuItem.Text = "&Tempo Partenza..."
        '
        'mnuModPartenza
        '
        Me.mnuModPartenza.CheckOnClick = True
        Me.mnuModPartenza.Name = "mnuModPartenza"
        Me.mnuModPartenza.Text = "Modalità &Partenza"
        '
        'VisualizzaToolStripMenuItem
        '
        Me.VisualizzaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVisualizzaMostraLog})
        Me.VisualizzaToolStripMenuItem.Name = "VisualizzaToolStripMenuItem"
        Me.VisualizzaToolStripMenuItem.Text = "&Visualizza"
        '
        'MnuVisualizzaMostraLog
        '
        Me.MnuVisualizzaMostraLog.CheckOnClick = True
        Me.MnuVisualizzaMostraLog.Name = "MnuVisualizzaMostraLog"
        Me.MnuVisualizzaMostraLog.Text = "Mostra &Log"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMostraFinestraErrori, Me.MnuAutoSaveLog, Me.MnuCreaTempo, Me.MnuSalvaDecimi, Me.ToolStripMenuItem2, Me.mnuOpzioniCaratteri, Me.mnuLingua})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "&Opzioni"
        '
        'MnuMostraFinestraErrori
        '
        Me.MnuMostraFinestraErrori.CheckOnClick = True
        Me.MnuMostraFinestraErrori.Name = "MnuMostraFinestraErrori"
        Me.MnuMostraFinestraErrori.Text = "Mostra finestra errori"
        '
        'MnuAutoSaveLog
        '
        Me.MnuAutoSaveLog.CheckOnClick = True
        Me.MnuAutoSaveLog.Name = "MnuAutoSaveLog"
        Me.MnuAutoSaveLog.Text = "Salva log automaticamente"
        '
        'MnuCreaTempo
        '
        Me.MnuCreaTempo.CheckOnClick = True
        Me.MnuCreaTempo.Name = "MnuCreaTempo"
        Me.MnuCreaTempo.Text = "Il barcode crea un nuovo tempo"
        '
        'MnuSalvaDecimi
        '
        Me.MnuSalvaDecimi.CheckOnClick = True
        Me.MnuSalvaDecimi.Name = "MnuSalvaDecimi"
        Me.MnuSalvaDecimi.Text = "Salva i decimi"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'mnuOpzioniCaratteri
        '
        Me.mnuOpzioniCaratteri.Name = "mnuOpzioniCaratteri"
        Me.mnuOpzioniCaratteri.Text = "Carattere di split..."
        '
        'mnuLingua
        '
        Me.mnuLingua.Name = "mnuLingua"
        Me.mnuLingua.Text = "Lingua (Language)..."
        '
        'WebServerToolStripMenuItem
        '
        Me.WebServerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImpostazioniServer, Me.mnuWebServer})
        Me.WebServerToolStripMenuItem.Name = "WebServerToolStripMenuItem"
        Me.WebServerToolStripMenuItem.Text = "&Web Server"
        '
        'mnuImpostazioniServer
        '
        Me.mnuImpostazioniServer.Name = "mnuImpostazioniServer"
        Me.mnuImpostazioniServer.Text = "Impostazioni..."
        '
        'mnuWebServer
        '
        Me.mnuWebServer.Name = "mnuWebServer"
        Me.mnuWebServer.Text = "Coda di invio..."
        '
        'mnuDebug
        '
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestiMancantiToolStripMenuItem})
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.Text = "Debug"
        '
        'TestiMancantiToolStripMenuItem
        '
        Me.TestiMancantiToolStripMenuItem.Name = "TestiMancantiToolStripMenuItem"
        Me.TestiMancantiToolStripMenuItem.Text = "Testi Mancanti"
        '
        'MnuHelp
        '
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelpInfo})
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Text = "&?"
        '
        'MnuHelpInfo
        '
        Me.MnuHelpInfo.Name = "MnuHelpInfo"
        Me.MnuHelpInfo.Text = "&Informazioni su..."
        '
        'sbStatusBar
        '
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3})
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 408)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.Size = New System.Drawing.Size(560, 22)
        Me.sbStatusBar.TabIndex = 1
        '
        '_sbStatusBar_Panel1
        '
        Me._sbStatusBar_Panel1.Spring = True
        Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
        '
        '_sbStatusBar_Panel2
        '
        Me._sbStatusBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
        '
        '_sbStatusBar_Panel3
        '
        Me._sbStatusBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tempo gara"
        '
        'LblTempo
        '
        Me.LblTempo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblTempo.Font = New System.Drawing.Font("Arial", 26.0!, System.Drawing.FontStyle.Bold)
        Me.LblTempo.Location = New System.Drawing.Point(12, 50)
        Me.LblTempo.Name = "LblTempo"
        Me.LblTempo.Size = New System.Drawing.Size(262, 46)
        Me.LblTempo.TabIndex = 3
        Me.LblTempo.Text = "00.00.00.0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(286, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ultimo split"
        '
        'LblSplint
        '
        Me.LblSplint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LblSplint.Font = New System.Drawing.Font("Arial", 26.0!, System.Drawing.FontStyle.Bold)
        Me.LblSplint.Location = New System.Drawing.Point(286, 50)
        Me.LblSplint.Name = "LblSplint"
        Me.LblSplint.Size = New System.Drawing.Size(262, 46)
        Me.LblSplint.TabIndex = 5
        Me.LblSplint.Text = "00.00.00.0"
        '
        'CmdStart
        '
        Me.CmdStart.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.CmdStart.Location = New System.Drawing.Point(12, 108)
        Me.CmdStart.Name = "CmdStart"
        Me.CmdStart.Size = New System.Drawing.Size(120, 44)
        Me.CmdStart.TabIndex = 6
        Me.CmdStart.Text = "START"
        '
        'CmdStop
        '
        Me.CmdStop.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.CmdStop.Location = New System.Drawing.Point(140, 108)
        Me.CmdStop.Name = "CmdStop"
        Me.CmdStop.Size = New System.Drawing.Size(120, 44)
        Me.CmdStop.TabIndex = 7
        Me.CmdStop.Text = "STOP"
        '
        'CmdSplint
        '
        Me.CmdSplint.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.CmdSplint.Location = New System.Drawing.Point(268, 108)
        Me.CmdSplint.Name = "CmdSplint"
        Me.CmdSplint.Size = New System.Drawing.Size(150, 44)
        Me.CmdSplint.TabIndex = 8
        Me.CmdSplint.Text = "SPLIT"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(430, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Tempi"
        '
        'LblProgressivo
        '
        Me.LblProgressivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblProgressivo.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold)
        Me.LblProgressivo.Location = New System.Drawing.Point(430, 122)
        Me.LblProgressivo.Name = "LblProgressivo"
        Me.LblProgressivo.Size = New System.Drawing.Size(118, 30)
        Me.LblProgressivo.TabIndex = 10
        Me.LblProgressivo.Text = "0"
        '
        'lblStartMode
        '
        Me.lblStartMode.ForeColor = System.Drawing.Color.Red
        Me.lblStartMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblStartMode.Visible = False
        Me.lblStartMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblStartMode.Location = New System.Drawing.Point(430, 150)
        Me.lblStartMode.Name = "lblStartMode"
        Me.lblStartMode.Size = New System.Drawing.Size(118, 12)
        Me.lblStartMode.TabIndex = 11
        Me.lblStartMode.Text = "PARTENZA"
        '
        'cmdBarcode
        '
        Me.cmdBarcode.Location = New System.Drawing.Point(12, 170)
        Me.cmdBarcode.Name = "cmdBarcode"
        Me.cmdBarcode.Size = New System.Drawing.Size(120, 24)
        Me.cmdBarcode.TabIndex = 12
        Me.cmdBarcode.Text = "Barcode"
        '
        'cmdBarcodeRemove
        '
        Me.cmdBarcodeRemove.Visible = False
        Me.cmdBarcodeRemove.Location = New System.Drawing.Point(12, 170)
        Me.cmdBarcodeRemove.Name = "cmdBarcodeRemove"
        Me.cmdBarcodeRemove.Size = New System.Drawing.Size(120, 24)
        Me.cmdBarcodeRemove.TabIndex = 13
        Me.cmdBarcodeRemove.Text = "Manuale"
        '
        'txtBarcode
        '
        Me.txtBarcode.Visible = False
        Me.txtBarcode.Location = New System.Drawing.Point(140, 172)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(150, 20)
        Me.txtBarcode.TabIndex = 14
        '
        'lblBarcode
        '
        Me.lblBarcode.AutoSize = True
        Me.lblBarcode.ForeColor = System.Drawing.Color.Blue
        Me.lblBarcode.Visible = False
        Me.lblBarcode.Location = New System.Drawing.Point(300, 175)
        Me.lblBarcode.Name = "lblBarcode"
        Me.lblBarcode.TabIndex = 15
        '
        'txtDebug
        '
        Me.txtDebug.Visible = False
        Me.txtDebug.Location = New System.Drawing.Point(430, 172)
        Me.txtDebug.Name = "txtDebug"
        Me.txtDebug.Size = New System.Drawing.Size(118, 20)
        Me.txtDebug.TabIndex = 16
        '
        '_LblProg_0
        '
        Me._LblProg_0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._LblProg_0.Visible = False
        Me._LblProg_0.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me._LblProg_0.Location = New System.Drawing.Point(14, 208)
        Me._LblProg_0.Name = "_LblProg_0"
        Me._LblProg_0.Size = New System.Drawing.Size(46, 24)
        Me._LblProg_0.TabIndex = 17
        Me._LblProg_0.Text = ""
        '
        '_LblTime_0
        '
        Me._LblTime_0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._LblTime_0.Visible = False
        Me._LblTime_0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me._LblTime_0.Location = New System.Drawing.Point(68, 208)
        Me._LblTime_0.Name = "_LblTime_0"
        Me._LblTime_0.Size = New System.Drawing.Size(106, 24)
        Me._LblTime_0.TabIndex = 18
        Me._LblTime_0.Text = ""
        '
        '_TxtPettorale_0
        '
        Me._TxtPettorale_0.MaxLength = 6
        Me._TxtPettorale_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TxtPettorale_0.Visible = False
        Me._TxtPettorale_0.Location = New System.Drawing.Point(184, 210)
        Me._TxtPettorale_0.Name = "_TxtPettorale_0"
        Me._TxtPettorale_0.Size = New System.Drawing.Size(74, 20)
        Me._TxtPettorale_0.TabIndex = 19
        '
        '_CmdSalva_0
        '
        Me._CmdSalva_0.Visible = False
        Me._CmdSalva_0.Location = New System.Drawing.Point(268, 207)
        Me._CmdSalva_0.Name = "_CmdSalva_0"
        Me._CmdSalva_0.Size = New System.Drawing.Size(78, 26)
        Me._CmdSalva_0.TabIndex = 20
        Me._CmdSalva_0.Text = "Salva"
        '
        '_CmdCancella_0
        '
        Me._CmdCancella_0.Visible = False
        Me._CmdCancella_0.Location = New System.Drawing.Point(352, 207)
        Me._CmdCancella_0.Name = "_CmdCancella_0"
        Me._CmdCancella_0.Size = New System.Drawing.Size(78, 26)
        Me._CmdCancella_0.TabIndex = 21
        Me._CmdCancella_0.Text = "Annulla"
        '
        '_CmdModifica_0
        '
        Me._CmdModifica_0.Visible = False
        Me._CmdModifica_0.Location = New System.Drawing.Point(436, 207)
        Me._CmdModifica_0.Name = "_CmdModifica_0"
        Me._CmdModifica_0.Size = New System.Drawing.Size(78, 26)
        Me._CmdModifica_0.TabIndex = 22
        Me._CmdModifica_0.Text = "Modifica"
        '
        '_LblProg_1
        '
        Me._LblProg_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._LblProg_1.Visible = False
        Me._LblProg_1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me._LblProg_1.Location = New System.Drawing.Point(14, 240)
        Me._LblProg_1.Name = "_LblProg_1"
        Me._LblProg_1.Size = New System.Drawing.Size(46, 24)
        Me._LblProg_1.TabIndex = 23
        Me._LblProg_1.Text = ""
        '
        '_LblTime_1
        '
        Me._LblTime_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._LblTime_1.Visible = False
        Me._LblTime_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me._LblTime_1.Location = New System.Drawing.Point(68, 240)
        Me._LblTime_1.Name = "_LblTime_1"
        Me._LblTime_1.Size = New System.Drawing.Size(106, 24)
        Me._LblTime_1.TabIndex = 24
        Me._LblTime_1.Text = ""
        '
        '_TxtPettorale_1
        '
        Me._TxtPettorale_1.MaxLength = 6
        Me._TxtPettorale_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TxtPettorale_1.Visible = False
        Me._TxtPettorale_1.Location = New System.Drawing.Point(184, 242)
        Me._TxtPettorale_1.Name = "_TxtPettorale_1"
        Me._TxtPettorale_1.Size = New System.Drawing.Size(74, 20)
        Me._TxtPettorale_1.TabIndex = 25
        '
        '_CmdSalva_1
        '
        Me._CmdSalva_1.Visible = False
        Me._CmdSalva_1.Location = New System.Drawing.Point(268, 239)
        Me._CmdSalva_1.Name = "_CmdSalva_1"
        Me._CmdSalva_1.Size = New System.Drawing.Size(78, 26)
        Me._CmdSalva_1.TabIndex = 26
        Me._CmdSalva_1.Text = "Salva"
        '
        '_CmdCancella_1
        '
        Me._CmdCancella_1.Visible = False
        Me._CmdCancella_1.Location = New System.Drawing.Point(352, 239)
        Me._CmdCancella_1.Name = "_CmdCancella_1"
        Me._CmdCancella_1.Size = New System.Drawing.Size(78, 26)
        Me._CmdCancella_1.TabIndex = 27
        Me._CmdCancella_1.Text = "Annulla"
        '
        '_CmdModifica_1
        '
        Me._CmdModifica_1.Visible = False
        Me._CmdModifica_1.Location = New System.Drawing.Point(436, 239)
        Me._CmdModifica_1.Name = "_CmdModifica_1"
        Me._CmdModifica_1.Size = New System.Drawing.Size(78, 26)
        Me._CmdModifica_1.TabIndex = 28
        Me._CmdModifica_1.Text = "Modifica"
        '
        '_LblProg_2
        '
        Me._LblProg_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._LblProg_2.Visible = False
        Me._LblProg_2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me._LblProg_2.Location = New System.Drawing.Point(14, 272)
        Me._LblProg_2.Name = "_LblProg_2"
        Me._LblProg_2.Size = New System.Drawing.Size(46, 24)
        Me._LblProg_2.TabIndex = 29
        Me._LblProg_2.Text = ""
        '
        '_LblTime_2
        '
        Me._LblTime_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._LblTime_2.Visible = False
        Me._LblTime_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me._LblTime_2.Location = New System.Drawing.Point(68, 272)
        Me._LblTime_2.Name = "_LblTime_2"
        Me._LblTime_2.Size = New System.Drawing.Size(106, 24)
        Me._LblTime_2.TabIndex = 30
        Me._LblTime_2.Text = ""
        '
        '_TxtPettorale_2
        '
        Me._TxtPettorale_2.MaxLength = 6
        Me._TxtPettorale_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TxtPettorale_2.Visible = False
        Me._TxtPettorale_2.Location = New System.Drawing.Point(184, 274)
        Me._TxtPettorale_2.Name = "_TxtPettorale_2"
        Me._TxtPettorale_2.Size = New System.Drawing.Size(74, 20)
        Me._TxtPettorale_2.TabIndex = 31
        '
        '_CmdSalva_2
        '
        Me._CmdSalva_2.Visible = False
        Me._CmdSalva_2.Location = New System.Drawing.Point(268, 271)
        Me._CmdSalva_2.Name = "_CmdSalva_2"
        Me._CmdSalva_2.Size = New System.Drawing.Size(78, 26)
        Me._CmdSalva_2.TabIndex = 32
        Me._CmdSalva_2.Text = "Salva"
        '
        '_CmdCancella_2
        '
        Me._CmdCancella_2.Visible = False
        Me._CmdCancella_2.Location = New System.Drawing.Point(352, 271)
        Me._CmdCancella_2.Name = "_CmdCancella_2"
        Me._CmdCancella_2.Size = New System.Drawing.Size(78, 26)
        Me._CmdCancella_2.TabIndex = 33
        Me._CmdCancella_2.Text = "Annulla"
        '
        '_CmdModifica_2
        '
        Me._CmdModifica_2.Visible = False
        Me._CmdModifica_2.Location = New System.Drawing.Point(436, 271)
        Me._CmdModifica_2.Name = "_CmdModifica_2"
        Me._CmdModifica_2.Size = New System.Drawing.Size(78, 26)
        Me._CmdModifica_2.TabIndex = 34
        Me._CmdModifica_2.Text = "Modifica"
        '
        '_LblProg_3
        '
        Me._LblProg_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._LblProg_3.Visible = False
        Me._LblProg_3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me._LblProg_3.Location = New System.Drawing.Point(14, 304)
        Me._LblProg_3.Name = "_LblProg_3"
        Me._LblProg_3.Size = New System.Drawing.Size(46, 24)
        Me._LblProg_3.TabIndex = 35
        Me._LblProg_3.Text = ""
        '
        '_LblTime_3
        '
        Me._LblTime_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._LblTime_3.Visible = False
        Me._LblTime_3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me._LblTime_3.Location = New System.Drawing.Point(68, 304)
        Me._LblTime_3.Name = "_LblTime_3"
        Me._LblTime_3.Size = New System.Drawing.Size(106, 24)
        Me._LblTime_3.TabIndex = 36
        Me._LblTime_3.Text = ""
        '
        '_TxtPettorale_3
        '
        Me._TxtPettorale_3.MaxLength = 6
        Me._TxtPettorale_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TxtPettorale_3.Visible = False
        Me._TxtPettorale_3.Location = New System.Drawing.Point(184, 306)
        Me._TxtPettorale_3.Name = "_TxtPettorale_3"
        Me._TxtPettorale_3.Size = New System.Drawing.Size(74, 20)
        Me._TxtPettorale_3.TabIndex = 37
        '
        '_CmdSalva_3
        '
        Me._CmdSalva_3.Visible = False
        Me._CmdSalva_3.Location = New System.Drawing.Point(268, 303)
        Me._CmdSalva_3.Name = "_CmdSalva_3"
        Me._CmdSalva_3.Size = New System.Drawing.Size(78, 26)
        Me._CmdSalva_3.TabIndex = 38
        Me._CmdSalva_3.Text = "Salva"
        '
        '_CmdCancella_3
        '
        Me._CmdCancella_3.Visible = False
        Me._CmdCancella_3.Location = New System.Drawing.Point(352, 303)
        Me._CmdCancella_3.Name = "_CmdCancella_3"
        Me._CmdCancella_3.Size = New System.Drawing.Size(78, 26)
        Me._CmdCancella_3.TabIndex = 39
        Me._CmdCancella_3.Text = "Annulla"
        '
        '_CmdModifica_3
        '
        Me._CmdModifica_3.Visible = False
        Me._CmdModifica_3.Location = New System.Drawing.Point(436, 303)
        Me._CmdModifica_3.Name = "_CmdModifica_3"
        Me._CmdModifica_3.Size = New System.Drawing.Size(78, 26)
        Me._CmdModifica_3.TabIndex = 40
        Me._CmdModifica_3.Text = "Modifica"
        '
        '_LblProg_4
        '
        Me._LblProg_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._LblProg_4.Visible = False
        Me._LblProg_4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me._LblProg_4.Location = New System.Drawing.Point(14, 336)
        Me._LblProg_4.Name = "_LblProg_4"
        Me._LblProg_4.Size = New System.Drawing.Size(46, 24)
        Me._LblProg_4.TabIndex = 41
        Me._LblProg_4.Text = ""
        '
        '_LblTime_4
        '
        Me._LblTime_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._LblTime_4.Visible = False
        Me._LblTime_4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me._LblTime_4.Location = New System.Drawing.Point(68, 336)
        Me._LblTime_4.Name = "_LblTime_4"
        Me._LblTime_4.Size = New System.Drawing.Size(106, 24)
        Me._LblTime_4.TabIndex = 42
        Me._LblTime_4.Text = ""
        '
        '_TxtPettorale_4
        '
        Me._TxtPettorale_4.MaxLength = 6
        Me._TxtPettorale_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TxtPettorale_4.Visible = False
        Me._TxtPettorale_4.Location = New System.Drawing.Point(184, 338)
        Me._TxtPettorale_4.Name = "_TxtPettorale_4"
        Me._TxtPettorale_4.Size = New System.Drawing.Size(74, 20)
        Me._TxtPettorale_4.TabIndex = 43
        '
        '_CmdSalva_4
        '
        Me._CmdSalva_4.Visible = False
        Me._CmdSalva_4.Location = New System.Drawing.Point(268, 335)
        Me._CmdSalva_4.Name = "_CmdSalva_4"
        Me._CmdSalva_4.Size = New System.Drawing.Size(78, 26)
        Me._CmdSalva_4.TabIndex = 44
        Me._CmdSalva_4.Text = "Salva"
        '
        '_CmdCancella_4
        '
        Me._CmdCancella_4.Visible = False
        Me._CmdCancella_4.Location = New System.Drawing.Point(352, 335)
        Me._CmdCancella_4.Name = "_CmdCancella_4"
        Me._CmdCancella_4.Size = New System.Drawing.Size(78, 26)
        Me._CmdCancella_4.TabIndex = 45
        Me._CmdCancella_4.Text = "Annulla"
        '
        '_CmdModifica_4
        '
        Me._CmdModifica_4.Visible = False
        Me._CmdModifica_4.Location = New System.Drawing.Point(436, 335)
        Me._CmdModifica_4.Name = "_CmdModifica_4"
        Me._CmdModifica_4.Size = New System.Drawing.Size(78, 26)
        Me._CmdModifica_4.TabIndex = 46
        Me._CmdModifica_4.Text = "Modifica"
        '
        '_LblProg_5
        '
        Me._LblProg_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._LblProg_5.Visible = False
        Me._LblProg_5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me._LblProg_5.Location = New System.Drawing.Point(14, 368)
        Me._LblProg_5.Name = "_LblProg_5"
        Me._LblProg_5.Size = New System.Drawing.Size(46, 24)
        Me._LblProg_5.TabIndex = 47
        Me._LblProg_5.Text = ""
        '
        '_LblTime_5
        '
        Me._LblTime_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._LblTime_5.Visible = False
        Me._LblTime_5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me._LblTime_5.Location = New System.Drawing.Point(68, 368)
        Me._LblTime_5.Name = "_LblTime_5"
        Me._LblTime_5.Size = New System.Drawing.Size(106, 24)
        Me._LblTime_5.TabIndex = 48
        Me._LblTime_5.Text = ""
        '
        '_TxtPettorale_5
        '
        Me._TxtPettorale_5.MaxLength = 6
        Me._TxtPettorale_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._TxtPettorale_5.Visible = False
        Me._TxtPettorale_5.Location = New System.Drawing.Point(184, 370)
        Me._TxtPettorale_5.Name = "_TxtPettorale_5"
        Me._TxtPettorale_5.Size = New System.Drawing.Size(74, 20)
        Me._TxtPettorale_5.TabIndex = 49
        '
        '_CmdSalva_5
        '
        Me._CmdSalva_5.Visible = False
        Me._CmdSalva_5.Location = New System.Drawing.Point(268, 367)
        Me._CmdSalva_5.Name = "_CmdSalva_5"
        Me._CmdSalva_5.Size = New System.Drawing.Size(78, 26)
        Me._CmdSalva_5.TabIndex = 50
        Me._CmdSalva_5.Text = "Salva"
        '
        '_CmdCancella_5
        '
        Me._CmdCancella_5.Visible = False
        Me._CmdCancella_5.Location = New System.Drawing.Point(352, 367)
        Me._CmdCancella_5.Name = "_CmdCancella_5"
        Me._CmdCancella_5.Size = New System.Drawing.Size(78, 26)
        Me._CmdCancella_5.TabIndex = 51
        Me._CmdCancella_5.Text = "Annulla"
        '
        '_CmdModifica_5
        '
        Me._CmdModifica_5.Visible = False
        Me._CmdModifica_5.Location = New System.Drawing.Point(436, 367)
        Me._CmdModifica_5.Name = "_CmdModifica_5"
        Me._CmdModifica_5.Size = New System.Drawing.Size(78, 26)
        Me._CmdModifica_5.TabIndex = 52
        Me._CmdModifica_5.Text = "Modifica"
        '
        'Barra
        '
        Me.Barra.LargeChange = 6
        Me.Barra.Maximum = 5
        Me.Barra.Location = New System.Drawing.Point(526, 204)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(22, 192)
        Me.Barra.TabIndex = 53
        '
        'CmdCancella
        '
        Me.CmdCancella.SetIndex(Me._CmdCancella_0, CType(0, Short))
        Me.CmdCancella.SetIndex(Me._CmdCancella_1, CType(1, Short))
        Me.CmdCancella.SetIndex(Me._CmdCancella_2, CType(2, Short))
        Me.CmdCancella.SetIndex(Me._CmdCancella_3, CType(3, Short))
        Me.CmdCancella.SetIndex(Me._CmdCancella_4, CType(4, Short))
        Me.CmdCancella.SetIndex(Me._CmdCancella_5, CType(5, Short))
        '
        'CmdModifica
        '
        Me.CmdModifica.SetIndex(Me._CmdModifica_0, CType(0, Short))
        Me.CmdModifica.SetIndex(Me._CmdModifica_1, CType(1, Short))
        Me.CmdModifica.SetIndex(Me._CmdModifica_2, CType(2, Short))
        Me.CmdModifica.SetIndex(Me._CmdModifica_3, CType(3, Short))
        Me.CmdModifica.SetIndex(Me._CmdModifica_4, CType(4, Short))
        Me.CmdModifica.SetIndex(Me._CmdModifica_5, CType(5, Short))
        '
        'CmdSalva
        '
        Me.CmdSalva.SetIndex(Me._CmdSalva_0, CType(0, Short))
        Me.CmdSalva.SetIndex(Me._CmdSalva_1, CType(1, Short))
        Me.CmdSalva.SetIndex(Me._CmdSalva_2, CType(2, Short))
        Me.CmdSalva.SetIndex(Me._CmdSalva_3, CType(3, Short))
        Me.CmdSalva.SetIndex(Me._CmdSalva_4, CType(4, Short))
        Me.CmdSalva.SetIndex(Me._CmdSalva_5, CType(5, Short))
        '
        'LblProg
        '
        Me.LblProg.SetIndex(Me._LblProg_0, CType(0, Short))
        Me.LblProg.SetIndex(Me._LblProg_1, CType(1, Short))
        Me.LblProg.SetIndex(Me._LblProg_2, CType(2, Short))
        Me.LblProg.SetIndex(Me._LblProg_3, CType(3, Short))
        Me.LblProg.SetIndex(Me._LblProg_4, CType(4, Short))
        Me.LblProg.SetIndex(Me._LblProg_5, CType(5, Short))
        '
        'LblTime
        '
        Me.LblTime.SetIndex(Me._LblTime_0, CType(0, Short))
        Me.LblTime.SetIndex(Me._LblTime_1, CType(1, Short))
        Me.LblTime.SetIndex(Me._LblTime_2, CType(2, Short))
        Me.LblTime.SetIndex(Me._LblTime_3, CType(3, Short))
        Me.LblTime.SetIndex(Me._LblTime_4, CType(4, Short))
        Me.LblTime.SetIndex(Me._LblTime_5, CType(5, Short))
        '
        'TxtPettorale
        '
        Me.TxtPettorale.SetIndex(Me._TxtPettorale_0, CType(0, Short))
        Me.TxtPettorale.SetIndex(Me._TxtPettorale_1, CType(1, Short))
        Me.TxtPettorale.SetIndex(Me._TxtPettorale_2, CType(2, Short))
        Me.TxtPettorale.SetIndex(Me._TxtPettorale_3, CType(3, Short))
        Me.TxtPettorale.SetIndex(Me._TxtPettorale_4, CType(4, Short))
        Me.TxtPettorale.SetIndex(Me._TxtPettorale_5, CType(5, Short))
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line14, Me.Line15, Me.Line12, Me.Line22, Me.LineShape1, Me.LineShape2, Me.LineShape3, Me.LineShape4, Me.LineShape5, Me.LineShape6, Me.LineShape7, Me.LineShape8})
        Me.ShapeContainer1.Size = New System.Drawing.Size(560, 430)
        Me.ShapeContainer1.TabStop = False
        '
        'Line1
        '
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 10
        Me.Line1.X2 = 518
        Me.Line1.Y1 = 204
        Me.Line1.Y2 = 204
        '
        'Line2
        '
        Me.Line2.Name = "Line2"
        Me.Line2.X1 = 10
        Me.Line2.X2 = 518
        Me.Line2.Y1 = 236
        Me.Line2.Y2 = 236
        '
        'Line3
        '
        Me.Line3.Name = "Line3"
        Me.Line3.X1 = 10
        Me.Line3.X2 = 518
        Me.Line3.Y1 = 268
        Me.Line3.Y2 = 268
        '
        'Line4
        '
        Me.Line4.Name = "Line4"
        Me.Line4.X1 = 10
        Me.Line4.X2 = 518
        Me.Line4.Y1 = 300
        Me.Line4.Y2 = 300
        '
        'Line5
        '
        Me.Line5.Name = "Line5"
        Me.Line5.X1 = 10
        Me.Line5.X2 = 518
        Me.Line5.Y1 = 332
        Me.Line5.Y2 = 332
        '
        'Line6
        '
        Me.Line6.Name = "Line6"
        Me.Line6.X1 = 10
        Me.Line6.X2 = 518
        Me.Line6.Y1 = 364
        Me.Line6.Y2 = 364
        '
        'Line7
        '
        Me.Line7.Name = "Line7"
        Me.Line7.X1 = 10
        Me.Line7.X2 = 518
        Me.Line7.Y1 = 396
        Me.Line7.Y2 = 396
        '
        'Line8
        '
        Me.Line8.Name = "Line8"
        Me.Line8.X1 = 10
        Me.Line8.X2 = 10
        Me.Line8.Y1 = 204
        Me.Line8.Y2 = 396
        '
        'Line9
        '
        Me.Line9.Name = "Line9"
        Me.Line9.X1 = 64
        Me.Line9.X2 = 64
        Me.Line9.Y1 = 204
        Me.Line9.Y2 = 396
        '
        'Line10
        '
        Me.Line10.Name = "Line10"
        Me.Line10.X1 = 178
        Me.Line10.X2 = 178
        Me.Line10.Y1 = 204
        Me.Line10.Y2 = 396
        '
        'Line11
        '
        Me.Line11.Name = "Line11"
        Me.Line11.X1 = 264
        Me.Line11.X2 = 264
        Me.Line11.Y1 = 204
        Me.Line11.Y2 = 396
        '
        'Line14
        '
        Me.Line14.Name = "Line14"
        Me.Line14.X1 = 348
        Me.Line14.X2 = 348
        Me.Line14.Y1 = 204
        Me.Line14.Y2 = 396
        '
        'Line15
        '
        Me.Line15.Name = "Line15"
        Me.Line15.X1 = 432
        Me.Line15.X2 = 432
        Me.Line15.Y1 = 204
        Me.Line15.Y2 = 396
        '
        'Line12
        '
        Me.Line12.Name = "Line12"
        Me.Line12.X1 = 518
        Me.Line12.X2 = 518
        Me.Line12.Y1 = 204
        Me.Line12.Y2 = 396
        '
        'Line22
        '
        Me.Line22.Name = "Line22"
        Me.Line22.X1 = 10
        Me.Line22.X2 = 550
        Me.Line22.Y1 = 162
        Me.Line22.Y2 = 162
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 10
        Me.LineShape1.X2 = 276
        Me.LineShape1.Y1 = 48
        Me.LineShape1.Y2 = 48
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 276
        Me.LineShape2.X2 = 276
        Me.LineShape2.Y1 = 48
        Me.LineShape2.Y2 = 98
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 276
        Me.LineShape3.X2 = 10
        Me.LineShape3.Y1 = 98
        Me.LineShape3.Y2 = 98
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 10
        Me.LineShape4.X2 = 10
        Me.LineShape4.Y1 = 98
        Me.LineShape4.Y2 = 48
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 284
        Me.LineShape5.X2 = 550
        Me.LineShape5.Y1 = 48
        Me.LineShape5.Y2 = 48
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 550
        Me.LineShape6.X2 = 550
        Me.LineShape6.Y1 = 48
        Me.LineShape6.Y2 = 98
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 550
        Me.LineShape7.X2 = 284
        Me.LineShape7.Y1 = 98
        Me.LineShape7.Y2 = 98
        '
        'LineShape8
        '
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 284
        Me.LineShape8.X2 = 284
        Me.LineShape8.Y1 = 98
        Me.LineShape8.Y2 = 48
        '
        'frmMain
        '
        'Not scaled to the font: the line shapes keep the coordinates given here.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(560, 430)
        Me.Controls.Add(Me.LblTempo)
        Me.Controls.Add(Me.LblSplint)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LblProgressivo)
        Me.Controls.Add(Me.lblStartMode)
        Me.Controls.Add(Me.CmdStart)
        Me.Controls.Add(Me.CmdStop)
        Me.Controls.Add(Me.CmdSplint)
        Me.Controls.Add(Me.cmdBarcode)
        Me.Controls.Add(Me.cmdBarcodeRemove)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.lblBarcode)
        Me.Controls.Add(Me.txtDebug)
        Me.Controls.Add(Me._LblProg_0)
        Me.Controls.Add(Me._LblTime_0)
        Me.Controls.Add(Me._TxtPettorale_0)
        Me.Controls.Add(Me._CmdSalva_0)
        Me.Controls.Add(Me._CmdCancella_0)
        Me.Controls.Add(Me._CmdModifica_0)
        Me.Controls.Add(Me._LblProg_1)
        Me.Controls.Add(Me._LblTime_1)
        Me.Controls.Add(Me._TxtPettorale_1)
        Me.Controls.Add(Me._CmdSalva_1)
        Me.Controls.Add(Me._CmdCancella_1)
        Me.Controls.Add(Me._CmdModifica_1)
        Me.Controls.Add(Me._LblProg_2)
        Me.Controls.Add(Me._LblTime_2)
        Me.Controls.Add(Me._TxtPettorale_2)
        Me.Controls.Add(Me._CmdSalva_2)
        Me.Controls.Add(Me._CmdCancella_2)
        Me.Controls.Add(Me._CmdModifica_2)
        Me.Controls.Add(Me._LblProg_3)
        Me.Controls.Add(Me._LblTime_3)
        Me.Controls.Add(Me._TxtPettorale_3)
        Me.Controls.Add(Me._CmdSalva_3)
        Me.Controls.Add(Me._CmdCancella_3)
        Me.Controls.Add(Me._CmdModifica_3)
        Me.Controls.Add(Me._LblProg_4)
        Me.Controls.Add(Me._LblTime_4)
        Me.Controls.Add(Me._TxtPettorale_4)
        Me.Controls.Add(Me._CmdSalva_4)
        Me.Controls.Add(Me._CmdCancella_4)
        Me.Controls.Add(Me._CmdModifica_4)
        Me.Controls.Add(Me._LblProg_5)
        Me.Controls.Add(Me._LblTime_5)
        Me.Controls.Add(Me._TxtPettorale_5)
        Me.Controls.Add(Me._CmdSalva_5)
        Me.Controls.Add(Me._CmdCancella_5)
        Me.Controls.Add(Me._CmdModifica_5)
        Me.Controls.Add(Me.Barra)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(40, 40)
        Me.MainMenuStrip = Me.MainMenu1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Obterex Crono"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
