Partial Class FrmControlloSI
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione maschere Windows Form
    'Può essere modificata in Progettazione maschere Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmControlloSI))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCerca2 = New System.Windows.Forms.Button
        Me.chkExpand = New System.Windows.Forms.CheckBox
        Me.ImageListTreeView = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdStampa = New System.Windows.Forms.Button
        Me.cmdModifica = New System.Windows.Forms.Button
        Me.cmdCaricaAtletiStaffetta = New System.Windows.Forms.Button
        Me.cmdRicaricaDatiStaffetta = New System.Windows.Forms.Button
        Me.chkEliminaDoppie = New System.Windows.Forms.CheckBox
        Me.ImageListDoppia = New System.Windows.Forms.ImageList(Me.components)
        Me.CmdRicarica = New System.Windows.Forms.Button
        Me.CmdAggiungi = New System.Windows.Forms.Button
        Me.CmdElimina = New System.Windows.Forms.Button
        Me.CmdDown = New System.Windows.Forms.Button
        Me.CmdUp = New System.Windows.Forms.Button
        Me.CmdCerca = New System.Windows.Forms.Button
        Me.cmdSalva = New System.Windows.Forms.Button
        Me.cmdChangeTime = New System.Windows.Forms.Button
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.Lanterne = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerSI = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.CmbFiltro = New System.Windows.Forms.ComboBox
        Me.cmbGruppo = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmdCaricaDati = New System.Windows.Forms.Button
        Me.CmdRefresh = New System.Windows.Forms.Button
        Me.Tree = New System.Windows.Forms.TreeView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Griglia = New System.Windows.Forms.DataGridView
        Me.colErrore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIcona = New System.Windows.Forms.DataGridViewImageColumn
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMessaggio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdCarica2 = New System.Windows.Forms.Button
        Me.cmdCancellaLog = New System.Windows.Forms.Button
        Me.cmdRicaricaTutto = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtIntervallo = New System.Windows.Forms.NumericUpDown
        Me.chkShowInfo = New System.Windows.Forms.CheckBox
        Me.chkShowWarning = New System.Windows.Forms.CheckBox
        Me.chkShowError = New System.Windows.Forms.CheckBox
        Me.udFotofinish = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmdTools = New DevAge.Windows.Forms.ButtonMultiSelection
        Me.chkSubJudice = New System.Windows.Forms.CheckBox
        Me.txtPenalita = New System.Windows.Forms.TextBox
        Me.txtAbbuono = New System.Windows.Forms.TextBox
        Me.txtAttraversamenti = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblAbbuono = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.txtNoteAuto = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtPercorso = New System.Windows.Forms.TextBox
        Me.CmdLeggenda = New System.Windows.Forms.Button
        Me.TxtCategoria = New System.Windows.Forms.TextBox
        Me.CmdCaricaCallero = New System.Windows.Forms.Button
        Me.CmdCaricaPettorale = New System.Windows.Forms.Button
        Me.TxtPartenza = New System.Windows.Forms.TextBox
        Me.TxtArrivo = New System.Windows.Forms.TextBox
        Me.TxtTotale = New System.Windows.Forms.TextBox
        Me.TxtCalleRo = New System.Windows.Forms.TextBox
        Me.TxtPettorale = New System.Windows.Forms.TextBox
        Me.CmdEsci = New System.Windows.Forms.Button
        Me.TxtCodiceSocieta = New System.Windows.Forms.TextBox
        Me.TxtSocieta = New System.Windows.Forms.TextBox
        Me.TxtNome = New System.Windows.Forms.TextBox
        Me.CmbSituazione = New System.Windows.Forms.ComboBox
        Me.ListPercorso = New System.Windows.Forms.ListView
        Me.colIcon = New System.Windows.Forms.ColumnHeader
        Me.colPunto = New System.Windows.Forms.ColumnHeader
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.frameScore = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ListPunti = New System.Windows.Forms.ListView
        Me.cIcon = New System.Windows.Forms.ColumnHeader
        Me.cPunto = New System.Windows.Forms.ColumnHeader
        Me.cSplit = New System.Windows.Forms.ColumnHeader
        Me.cTotale = New System.Windows.Forms.ColumnHeader
        Me.lblPercorso = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIntervallo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udFotofinish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameScore.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCerca2
        '
        Me.cmdCerca2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCerca2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCerca2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCerca2.Image = CType(resources.GetObject("cmdCerca2.Image"), System.Drawing.Image)
        Me.cmdCerca2.Location = New System.Drawing.Point(264, 30)
        Me.cmdCerca2.Name = "cmdCerca2"
        Me.cmdCerca2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCerca2.Size = New System.Drawing.Size(23, 23)
        Me.cmdCerca2.TabIndex = 6
        Me.cmdCerca2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdCerca2, "Cerca Nome")
        Me.cmdCerca2.UseVisualStyleBackColor = False
        '
        'chkExpand
        '
        Me.chkExpand.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkExpand.ImageKey = "Expand"
        Me.chkExpand.ImageList = Me.ImageListTreeView
        Me.chkExpand.Location = New System.Drawing.Point(264, 6)
        Me.chkExpand.Name = "chkExpand"
        Me.chkExpand.Size = New System.Drawing.Size(23, 23)
        Me.chkExpand.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.chkExpand, "Espandi/Riduci")
        Me.chkExpand.UseVisualStyleBackColor = True
        '
        'ImageListTreeView
        '
        Me.ImageListTreeView.ImageStream = CType(resources.GetObject("ImageListTreeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTreeView.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTreeView.Images.SetKeyName(0, "Expand")
        Me.ImageListTreeView.Images.SetKeyName(1, "Collapse")
        '
        'cmdStampa
        '
        Me.cmdStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStampa.Image = CType(resources.GetObject("cmdStampa.Image"), System.Drawing.Image)
        Me.cmdStampa.Location = New System.Drawing.Point(392, 78)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStampa.Size = New System.Drawing.Size(33, 33)
        Me.cmdStampa.TabIndex = 124
        Me.cmdStampa.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdStampa, "Stampa Sequenza Originale")
        Me.cmdStampa.UseVisualStyleBackColor = False
        '
        'cmdModifica
        '
        Me.cmdModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifica.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifica.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifica.Image = CType(resources.GetObject("cmdModifica.Image"), System.Drawing.Image)
        Me.cmdModifica.Location = New System.Drawing.Point(392, 42)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifica.Size = New System.Drawing.Size(33, 33)
        Me.cmdModifica.TabIndex = 123
        Me.cmdModifica.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdModifica, "Modifica Dati Atleta")
        Me.cmdModifica.UseVisualStyleBackColor = False
        '
        'cmdCaricaAtletiStaffetta
        '
        Me.cmdCaricaAtletiStaffetta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCaricaAtletiStaffetta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCaricaAtletiStaffetta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCaricaAtletiStaffetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCaricaAtletiStaffetta.Image = CType(resources.GetObject("cmdCaricaAtletiStaffetta.Image"), System.Drawing.Image)
        Me.cmdCaricaAtletiStaffetta.Location = New System.Drawing.Point(392, 129)
        Me.cmdCaricaAtletiStaffetta.Name = "cmdCaricaAtletiStaffetta"
        Me.cmdCaricaAtletiStaffetta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCaricaAtletiStaffetta.Size = New System.Drawing.Size(33, 33)
        Me.cmdCaricaAtletiStaffetta.TabIndex = 125
        Me.cmdCaricaAtletiStaffetta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdCaricaAtletiStaffetta, "Cerca Atleti Staffetta")
        Me.cmdCaricaAtletiStaffetta.UseVisualStyleBackColor = False
        '
        'cmdRicaricaDatiStaffetta
        '
        Me.cmdRicaricaDatiStaffetta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRicaricaDatiStaffetta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRicaricaDatiStaffetta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRicaricaDatiStaffetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRicaricaDatiStaffetta.Image = CType(resources.GetObject("cmdRicaricaDatiStaffetta.Image"), System.Drawing.Image)
        Me.cmdRicaricaDatiStaffetta.Location = New System.Drawing.Point(392, 164)
        Me.cmdRicaricaDatiStaffetta.Name = "cmdRicaricaDatiStaffetta"
        Me.cmdRicaricaDatiStaffetta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRicaricaDatiStaffetta.Size = New System.Drawing.Size(33, 33)
        Me.cmdRicaricaDatiStaffetta.TabIndex = 126
        Me.cmdRicaricaDatiStaffetta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdRicaricaDatiStaffetta, "Ricarica dati Staffetta")
        Me.cmdRicaricaDatiStaffetta.UseVisualStyleBackColor = False
        '
        'chkEliminaDoppie
        '
        Me.chkEliminaDoppie.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEliminaDoppie.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkEliminaDoppie.ImageKey = "Doppia.bmp"
        Me.chkEliminaDoppie.ImageList = Me.ImageListDoppia
        Me.chkEliminaDoppie.Location = New System.Drawing.Point(392, 409)
        Me.chkEliminaDoppie.Name = "chkEliminaDoppie"
        Me.chkEliminaDoppie.Size = New System.Drawing.Size(33, 34)
        Me.chkEliminaDoppie.TabIndex = 132
        Me.ToolTip1.SetToolTip(Me.chkEliminaDoppie, "Elimina Punzonature doppie (Tasto ricarica)")
        Me.chkEliminaDoppie.UseVisualStyleBackColor = True
        '
        'ImageListDoppia
        '
        Me.ImageListDoppia.ImageStream = CType(resources.GetObject("ImageListDoppia.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListDoppia.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListDoppia.Images.SetKeyName(0, "Doppia2.bmp")
        Me.ImageListDoppia.Images.SetKeyName(1, "Doppia.bmp")
        '
        'CmdRicarica
        '
        Me.CmdRicarica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdRicarica.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRicarica.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRicarica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRicarica.Image = CType(resources.GetObject("CmdRicarica.Image"), System.Drawing.Image)
        Me.CmdRicarica.Location = New System.Drawing.Point(392, 370)
        Me.CmdRicarica.Name = "CmdRicarica"
        Me.CmdRicarica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRicarica.Size = New System.Drawing.Size(33, 33)
        Me.CmdRicarica.TabIndex = 131
        Me.CmdRicarica.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdRicarica, "Ricarica dati")
        Me.CmdRicarica.UseVisualStyleBackColor = False
        '
        'CmdAggiungi
        '
        Me.CmdAggiungi.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAggiungi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAggiungi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAggiungi.Image = CType(resources.GetObject("CmdAggiungi.Image"), System.Drawing.Image)
        Me.CmdAggiungi.Location = New System.Drawing.Point(114, 254)
        Me.CmdAggiungi.Name = "CmdAggiungi"
        Me.CmdAggiungi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAggiungi.Size = New System.Drawing.Size(41, 33)
        Me.CmdAggiungi.TabIndex = 121
        Me.CmdAggiungi.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdAggiungi, "Aggiungi Punto")
        Me.CmdAggiungi.UseVisualStyleBackColor = False
        '
        'CmdElimina
        '
        Me.CmdElimina.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdElimina.BackColor = System.Drawing.SystemColors.Control
        Me.CmdElimina.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdElimina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdElimina.Image = CType(resources.GetObject("CmdElimina.Image"), System.Drawing.Image)
        Me.CmdElimina.Location = New System.Drawing.Point(392, 331)
        Me.CmdElimina.Name = "CmdElimina"
        Me.CmdElimina.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdElimina.Size = New System.Drawing.Size(33, 33)
        Me.CmdElimina.TabIndex = 130
        Me.CmdElimina.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdElimina, "Cancella")
        Me.CmdElimina.UseVisualStyleBackColor = False
        '
        'CmdDown
        '
        Me.CmdDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdDown.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDown.Image = CType(resources.GetObject("CmdDown.Image"), System.Drawing.Image)
        Me.CmdDown.Location = New System.Drawing.Point(392, 283)
        Me.CmdDown.Name = "CmdDown"
        Me.CmdDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDown.Size = New System.Drawing.Size(33, 41)
        Me.CmdDown.TabIndex = 129
        Me.CmdDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdDown, "Muovi Giù")
        Me.CmdDown.UseVisualStyleBackColor = False
        '
        'CmdUp
        '
        Me.CmdUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdUp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUp.Image = CType(resources.GetObject("CmdUp.Image"), System.Drawing.Image)
        Me.CmdUp.Location = New System.Drawing.Point(392, 235)
        Me.CmdUp.Name = "CmdUp"
        Me.CmdUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUp.Size = New System.Drawing.Size(33, 41)
        Me.CmdUp.TabIndex = 128
        Me.CmdUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdUp, "Muovi Su")
        Me.CmdUp.UseVisualStyleBackColor = False
        '
        'CmdCerca
        '
        Me.CmdCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCerca.Image = CType(resources.GetObject("CmdCerca.Image"), System.Drawing.Image)
        Me.CmdCerca.Location = New System.Drawing.Point(392, 6)
        Me.CmdCerca.Name = "CmdCerca"
        Me.CmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCerca.Size = New System.Drawing.Size(33, 33)
        Me.CmdCerca.TabIndex = 122
        Me.CmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdCerca, "Cerca Nome")
        Me.CmdCerca.UseVisualStyleBackColor = False
        '
        'cmdSalva
        '
        Me.cmdSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalva.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalva.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSalva.Enabled = False
        Me.cmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalva.Image = CType(resources.GetObject("cmdSalva.Image"), System.Drawing.Image)
        Me.cmdSalva.Location = New System.Drawing.Point(392, 463)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSalva.Size = New System.Drawing.Size(33, 33)
        Me.cmdSalva.TabIndex = 133
        Me.cmdSalva.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdSalva, "Salva")
        Me.cmdSalva.UseVisualStyleBackColor = False
        '
        'cmdChangeTime
        '
        Me.cmdChangeTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdChangeTime.BackColor = System.Drawing.SystemColors.Control
        Me.cmdChangeTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdChangeTime.Enabled = False
        Me.cmdChangeTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdChangeTime.Image = CType(resources.GetObject("cmdChangeTime.Image"), System.Drawing.Image)
        Me.cmdChangeTime.Location = New System.Drawing.Point(114, 468)
        Me.cmdChangeTime.Name = "cmdChangeTime"
        Me.cmdChangeTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdChangeTime.Size = New System.Drawing.Size(41, 33)
        Me.cmdChangeTime.TabIndex = 135
        Me.cmdChangeTime.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdChangeTime, "Modifica Tempo")
        Me.cmdChangeTime.UseVisualStyleBackColor = False
        Me.cmdChangeTime.Visible = False
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ImageList.Images.SetKeyName(0, "Gialla")
        Me.ImageList.Images.SetKeyName(1, "GiallaOpen")
        Me.ImageList.Images.SetKeyName(2, "Rossa")
        Me.ImageList.Images.SetKeyName(3, "Verde")
        Me.ImageList.Images.SetKeyName(4, "RossaOpen")
        Me.ImageList.Images.SetKeyName(5, "VerdeOpen")
        Me.ImageList.Images.SetKeyName(6, "FacciaRossa")
        Me.ImageList.Images.SetKeyName(7, "ViolaOpen")
        Me.ImageList.Images.SetKeyName(8, "Azzurra")
        Me.ImageList.Images.SetKeyName(9, "AzzurraOpen")
        Me.ImageList.Images.SetKeyName(10, "Bianca")
        Me.ImageList.Images.SetKeyName(11, "BiancaOpen")
        Me.ImageList.Images.SetKeyName(12, "Blu")
        Me.ImageList.Images.SetKeyName(13, "BluOpen")
        Me.ImageList.Images.SetKeyName(14, "Grigia")
        Me.ImageList.Images.SetKeyName(15, "GrigiaOpen")
        Me.ImageList.Images.SetKeyName(16, "Viola")
        Me.ImageList.Images.SetKeyName(17, "FacciaVerde")
        Me.ImageList.Images.SetKeyName(18, "FacciaGialla")
        Me.ImageList.Images.SetKeyName(19, "FacciaGrigia")
        Me.ImageList.Images.SetKeyName(20, "FacciaViola")
        Me.ImageList.Images.SetKeyName(21, "FacciaAzzurra")
        Me.ImageList.Images.SetKeyName(22, "FacciaBianca")
        Me.ImageList.Images.SetKeyName(23, "FacciaBlu")
        '
        'Lanterne
        '
        Me.Lanterne.ImageStream = CType(resources.GetObject("Lanterne.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Lanterne.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Lanterne.Images.SetKeyName(0, "Lanterna")
        Me.Lanterne.Images.SetKeyName(1, "Ok")
        Me.Lanterne.Images.SetKeyName(2, "Attenzione")
        Me.Lanterne.Images.SetKeyName(3, "Question")
        Me.Lanterne.Images.SetKeyName(4, "Errore")
        Me.Lanterne.Images.SetKeyName(5, "Doppia")
        Me.Lanterne.Images.SetKeyName(6, "Plus")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TabControl1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.udFotofinish)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label18)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdChangeTime)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdTools)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkSubJudice)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtPenalita)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAbbuono)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtAttraversamenti)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblAbbuono)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label19)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdStampa)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdModifica)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdCaricaAtletiStaffetta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdRicaricaDatiStaffetta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtNote)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtNoteAuto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label15)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtPercorso)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkEliminaDoppie)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdLeggenda)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdRicarica)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtCategoria)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdCaricaCallero)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdCaricaPettorale)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtPartenza)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtArrivo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtTotale)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdAggiungi)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdElimina)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdDown)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdUp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdCerca)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtCalleRo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtPettorale)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmdEsci)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmdSalva)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtCodiceSocieta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtSocieta)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtNome)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmbSituazione)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListPercorso)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel2.Controls.Add(Me.frameScore)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListPunti)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblPercorso)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label16)
        Me.SplitContainer1.Size = New System.Drawing.Size(738, 541)
        Me.SplitContainer1.SplitterDistance = 299
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 43
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(299, 541)
        Me.TabControl1.TabIndex = 43
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CmbFiltro)
        Me.TabPage1.Controls.Add(Me.cmbGruppo)
        Me.TabPage1.Controls.Add(Me.cmdCerca2)
        Me.TabPage1.Controls.Add(Me.chkExpand)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.CmdCaricaDati)
        Me.TabPage1.Controls.Add(Me.CmdRefresh)
        Me.TabPage1.Controls.Add(Me.Tree)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(291, 515)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lista"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CmbFiltro
        '
        Me.CmbFiltro.BackColor = System.Drawing.SystemColors.Window
        Me.CmbFiltro.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFiltro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbFiltro.Location = New System.Drawing.Point(65, 6)
        Me.CmbFiltro.Name = "CmbFiltro"
        Me.CmbFiltro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbFiltro.Size = New System.Drawing.Size(110, 21)
        Me.CmbFiltro.TabIndex = 1
        '
        'cmbGruppo
        '
        Me.cmbGruppo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbGruppo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbGruppo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGruppo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbGruppo.Location = New System.Drawing.Point(65, 30)
        Me.cmbGruppo.Name = "cmbGruppo"
        Me.cmbGruppo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbGruppo.Size = New System.Drawing.Size(110, 21)
        Me.cmbGruppo.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(60, 18)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Ragruppa"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(53, 18)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Filtro"
        '
        'CmdCaricaDati
        '
        Me.CmdCaricaDati.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCaricaDati.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCaricaDati.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCaricaDati.Location = New System.Drawing.Point(181, 30)
        Me.CmdCaricaDati.Name = "CmdCaricaDati"
        Me.CmdCaricaDati.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCaricaDati.Size = New System.Drawing.Size(77, 21)
        Me.CmdCaricaDati.TabIndex = 5
        Me.CmdCaricaDati.Text = "&Carica Dati"
        Me.CmdCaricaDati.UseVisualStyleBackColor = False
        '
        'CmdRefresh
        '
        Me.CmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefresh.Location = New System.Drawing.Point(181, 6)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRefresh.Size = New System.Drawing.Size(77, 21)
        Me.CmdRefresh.TabIndex = 2
        Me.CmdRefresh.Text = "Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = False
        '
        'Tree
        '
        Me.Tree.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tree.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Tree.ImageIndex = 0
        Me.Tree.ImageList = Me.ImageList
        Me.Tree.LabelEdit = True
        Me.Tree.Location = New System.Drawing.Point(6, 59)
        Me.Tree.Name = "Tree"
        Me.Tree.SelectedImageIndex = 0
        Me.Tree.Size = New System.Drawing.Size(279, 450)
        Me.Tree.Sorted = True
        Me.Tree.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Griglia)
        Me.TabPage2.Controls.Add(Me.cmdCarica2)
        Me.TabPage2.Controls.Add(Me.cmdCancellaLog)
        Me.TabPage2.Controls.Add(Me.cmdRicaricaTutto)
        Me.TabPage2.Controls.Add(Me.cmdStop)
        Me.TabPage2.Controls.Add(Me.cmdStart)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtIntervallo)
        Me.TabPage2.Controls.Add(Me.chkShowInfo)
        Me.TabPage2.Controls.Add(Me.chkShowWarning)
        Me.TabPage2.Controls.Add(Me.chkShowError)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(293, 515)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Dati"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Griglia
        '
        Me.Griglia.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colErrore, Me.colIcona, Me.colData, Me.colMessaggio})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.Location = New System.Drawing.Point(10, 97)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(277, 410)
        Me.Griglia.TabIndex = 11
        '
        'colErrore
        '
        Me.colErrore.HeaderText = ""
        Me.colErrore.Name = "colErrore"
        Me.colErrore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colErrore.Visible = False
        Me.colErrore.Width = 50
        '
        'colIcona
        '
        Me.colIcona.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colIcona.HeaderText = ""
        Me.colIcona.Name = "colIcona"
        Me.colIcona.Width = 5
        '
        'colData
        '
        Me.colData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colData.HeaderText = ""
        Me.colData.Name = "colData"
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 5
        '
        'colMessaggio
        '
        Me.colMessaggio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMessaggio.HeaderText = "Messaggio"
        Me.colMessaggio.Name = "colMessaggio"
        Me.colMessaggio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMessaggio.Width = 64
        '
        'cmdCarica2
        '
        Me.cmdCarica2.Location = New System.Drawing.Point(10, 36)
        Me.cmdCarica2.Name = "cmdCarica2"
        Me.cmdCarica2.Size = New System.Drawing.Size(81, 23)
        Me.cmdCarica2.TabIndex = 4
        Me.cmdCarica2.Text = "Carica"
        Me.cmdCarica2.UseVisualStyleBackColor = True
        '
        'cmdCancellaLog
        '
        Me.cmdCancellaLog.Location = New System.Drawing.Point(195, 36)
        Me.cmdCancellaLog.Name = "cmdCancellaLog"
        Me.cmdCancellaLog.Size = New System.Drawing.Size(81, 23)
        Me.cmdCancellaLog.TabIndex = 6
        Me.cmdCancellaLog.Text = "Cancella Log"
        Me.cmdCancellaLog.UseVisualStyleBackColor = True
        '
        'cmdRicaricaTutto
        '
        Me.cmdRicaricaTutto.Location = New System.Drawing.Point(97, 36)
        Me.cmdRicaricaTutto.Name = "cmdRicaricaTutto"
        Me.cmdRicaricaTutto.Size = New System.Drawing.Size(92, 23)
        Me.cmdRicaricaTutto.TabIndex = 5
        Me.cmdRicaricaTutto.Text = "Ricarica Tutto"
        Me.cmdRicaricaTutto.UseVisualStyleBackColor = True
        '
        'cmdStop
        '
        Me.cmdStop.Location = New System.Drawing.Point(190, 7)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(86, 23)
        Me.cmdStop.TabIndex = 3
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(190, 7)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(86, 23)
        Me.cmdStart.TabIndex = 2
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 13)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Tempo Caricamento (s)"
        '
        'txtIntervallo
        '
        Me.txtIntervallo.Increment = New Decimal(New Integer() {30, 0, 0, 0})
        Me.txtIntervallo.Location = New System.Drawing.Point(131, 8)
        Me.txtIntervallo.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.txtIntervallo.Minimum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.txtIntervallo.Name = "txtIntervallo"
        Me.txtIntervallo.Size = New System.Drawing.Size(44, 20)
        Me.txtIntervallo.TabIndex = 0
        Me.txtIntervallo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIntervallo.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'chkShowInfo
        '
        Me.chkShowInfo.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowInfo.Checked = True
        Me.chkShowInfo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowInfo.Image = CType(resources.GetObject("chkShowInfo.Image"), System.Drawing.Image)
        Me.chkShowInfo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkShowInfo.Location = New System.Drawing.Point(195, 63)
        Me.chkShowInfo.Name = "chkShowInfo"
        Me.chkShowInfo.Size = New System.Drawing.Size(81, 28)
        Me.chkShowInfo.TabIndex = 9
        Me.chkShowInfo.Text = "0 Info"
        Me.chkShowInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowInfo.UseVisualStyleBackColor = True
        '
        'chkShowWarning
        '
        Me.chkShowWarning.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowWarning.Checked = True
        Me.chkShowWarning.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowWarning.Image = CType(resources.GetObject("chkShowWarning.Image"), System.Drawing.Image)
        Me.chkShowWarning.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkShowWarning.Location = New System.Drawing.Point(97, 63)
        Me.chkShowWarning.Name = "chkShowWarning"
        Me.chkShowWarning.Size = New System.Drawing.Size(92, 28)
        Me.chkShowWarning.TabIndex = 8
        Me.chkShowWarning.Text = "0 Controllo"
        Me.chkShowWarning.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowWarning.UseVisualStyleBackColor = True
        '
        'chkShowError
        '
        Me.chkShowError.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkShowError.Checked = True
        Me.chkShowError.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowError.Image = CType(resources.GetObject("chkShowError.Image"), System.Drawing.Image)
        Me.chkShowError.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkShowError.Location = New System.Drawing.Point(10, 63)
        Me.chkShowError.Name = "chkShowError"
        Me.chkShowError.Size = New System.Drawing.Size(81, 28)
        Me.chkShowError.TabIndex = 7
        Me.chkShowError.Text = "0 Errori"
        Me.chkShowError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowError.UseVisualStyleBackColor = True
        '
        'udFotofinish
        '
        Me.udFotofinish.Location = New System.Drawing.Point(85, 174)
        Me.udFotofinish.Name = "udFotofinish"
        Me.udFotofinish.Size = New System.Drawing.Size(34, 20)
        Me.udFotofinish.TabIndex = 138
        Me.udFotofinish.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(13, 178)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 137
        Me.Label18.Text = "Fotofinish"
        '
        'cmdTools
        '
        Me.cmdTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTools.BackColor = System.Drawing.Color.Transparent
        Me.cmdTools.CausesValidation = False
        Me.cmdTools.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdTools.Image = CType(resources.GetObject("cmdTools.Image"), System.Drawing.Image)
        Me.cmdTools.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdTools.Location = New System.Drawing.Point(392, 205)
        Me.cmdTools.Mode = DevAge.Windows.Forms.ButtonMultiSelectionMode.ExecutionWithActiveModeMenu
        Me.cmdTools.Name = "cmdTools"
        Me.cmdTools.Size = New System.Drawing.Size(36, 24)
        Me.cmdTools.TabIndex = 127
        Me.cmdTools.Text = "                         "
        Me.cmdTools.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSubJudice
        '
        Me.chkSubJudice.AutoSize = True
        Me.chkSubJudice.Location = New System.Drawing.Point(14, 129)
        Me.chkSubJudice.Name = "chkSubJudice"
        Me.chkSubJudice.Size = New System.Drawing.Size(76, 17)
        Me.chkSubJudice.TabIndex = 114
        Me.chkSubJudice.Text = "SubJudice"
        Me.chkSubJudice.UseVisualStyleBackColor = True
        '
        'txtPenalita
        '
        Me.txtPenalita.AcceptsReturn = True
        Me.txtPenalita.BackColor = System.Drawing.SystemColors.Window
        Me.txtPenalita.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPenalita.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPenalita.Location = New System.Drawing.Point(85, 151)
        Me.txtPenalita.MaxLength = 0
        Me.txtPenalita.Name = "txtPenalita"
        Me.txtPenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPenalita.Size = New System.Drawing.Size(57, 20)
        Me.txtPenalita.TabIndex = 116
        '
        'txtAbbuono
        '
        Me.txtAbbuono.AcceptsReturn = True
        Me.txtAbbuono.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbbuono.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAbbuono.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAbbuono.Location = New System.Drawing.Point(200, 151)
        Me.txtAbbuono.MaxLength = 8
        Me.txtAbbuono.Name = "txtAbbuono"
        Me.txtAbbuono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAbbuono.Size = New System.Drawing.Size(57, 20)
        Me.txtAbbuono.TabIndex = 117
        '
        'txtAttraversamenti
        '
        Me.txtAttraversamenti.AcceptsReturn = True
        Me.txtAttraversamenti.BackColor = System.Drawing.SystemColors.Window
        Me.txtAttraversamenti.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAttraversamenti.Enabled = False
        Me.txtAttraversamenti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAttraversamenti.Location = New System.Drawing.Point(309, 151)
        Me.txtAttraversamenti.MaxLength = 0
        Me.txtAttraversamenti.Name = "txtAttraversamenti"
        Me.txtAttraversamenti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAttraversamenti.Size = New System.Drawing.Size(65, 20)
        Me.txtAttraversamenti.TabIndex = 118
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(13, 154)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(66, 17)
        Me.Label17.TabIndex = 134
        Me.Label17.Text = "Penalità"
        '
        'lblAbbuono
        '
        Me.lblAbbuono.BackColor = System.Drawing.SystemColors.Control
        Me.lblAbbuono.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAbbuono.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAbbuono.Location = New System.Drawing.Point(149, 154)
        Me.lblAbbuono.Name = "lblAbbuono"
        Me.lblAbbuono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAbbuono.Size = New System.Drawing.Size(58, 17)
        Me.lblAbbuono.TabIndex = 133
        Me.lblAbbuono.Text = "Abbuono"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(269, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(49, 17)
        Me.Label19.TabIndex = 132
        Me.Label19.Text = "Attrav."
        '
        'txtNote
        '
        Me.txtNote.AcceptsReturn = True
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNote.Location = New System.Drawing.Point(114, 221)
        Me.txtNote.MaxLength = 0
        Me.txtNote.Name = "txtNote"
        Me.txtNote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNote.Size = New System.Drawing.Size(260, 20)
        Me.txtNote.TabIndex = 120
        '
        'txtNoteAuto
        '
        Me.txtNoteAuto.AcceptsReturn = True
        Me.txtNoteAuto.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoteAuto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoteAuto.Enabled = False
        Me.txtNoteAuto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoteAuto.Location = New System.Drawing.Point(114, 197)
        Me.txtNoteAuto.MaxLength = 0
        Me.txtNoteAuto.Name = "txtNoteAuto"
        Me.txtNoteAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoteAuto.Size = New System.Drawing.Size(260, 20)
        Me.txtNoteAuto.TabIndex = 119
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(13, 200)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(106, 20)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = "Note Squalifica"
        '
        'txtPercorso
        '
        Me.txtPercorso.AcceptsReturn = True
        Me.txtPercorso.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercorso.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercorso.Enabled = False
        Me.txtPercorso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercorso.Location = New System.Drawing.Point(281, 78)
        Me.txtPercorso.MaxLength = 0
        Me.txtPercorso.Name = "txtPercorso"
        Me.txtPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercorso.Size = New System.Drawing.Size(93, 20)
        Me.txtPercorso.TabIndex = 110
        Me.txtPercorso.Visible = False
        '
        'CmdLeggenda
        '
        Me.CmdLeggenda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CmdLeggenda.BackColor = System.Drawing.SystemColors.Control
        Me.CmdLeggenda.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdLeggenda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdLeggenda.Location = New System.Drawing.Point(114, 506)
        Me.CmdLeggenda.Name = "CmdLeggenda"
        Me.CmdLeggenda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdLeggenda.Size = New System.Drawing.Size(41, 25)
        Me.CmdLeggenda.TabIndex = 136
        Me.CmdLeggenda.Text = "?"
        Me.CmdLeggenda.UseVisualStyleBackColor = False
        '
        'TxtCategoria
        '
        Me.TxtCategoria.AcceptsReturn = True
        Me.TxtCategoria.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCategoria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCategoria.Enabled = False
        Me.TxtCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCategoria.Location = New System.Drawing.Point(85, 78)
        Me.TxtCategoria.MaxLength = 0
        Me.TxtCategoria.Name = "TxtCategoria"
        Me.TxtCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCategoria.Size = New System.Drawing.Size(135, 20)
        Me.TxtCategoria.TabIndex = 109
        '
        'CmdCaricaCallero
        '
        Me.CmdCaricaCallero.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCaricaCallero.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCaricaCallero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCaricaCallero.Location = New System.Drawing.Point(325, 5)
        Me.CmdCaricaCallero.Name = "CmdCaricaCallero"
        Me.CmdCaricaCallero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCaricaCallero.Size = New System.Drawing.Size(49, 21)
        Me.CmdCaricaCallero.TabIndex = 103
        Me.CmdCaricaCallero.Text = "Carica"
        Me.CmdCaricaCallero.UseVisualStyleBackColor = False
        '
        'CmdCaricaPettorale
        '
        Me.CmdCaricaPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCaricaPettorale.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCaricaPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCaricaPettorale.Location = New System.Drawing.Point(141, 6)
        Me.CmdCaricaPettorale.Name = "CmdCaricaPettorale"
        Me.CmdCaricaPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCaricaPettorale.Size = New System.Drawing.Size(49, 21)
        Me.CmdCaricaPettorale.TabIndex = 101
        Me.CmdCaricaPettorale.Text = "Carica"
        Me.CmdCaricaPettorale.UseVisualStyleBackColor = False
        '
        'TxtPartenza
        '
        Me.TxtPartenza.AcceptsReturn = True
        Me.TxtPartenza.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPartenza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPartenza.Enabled = False
        Me.TxtPartenza.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPartenza.Location = New System.Drawing.Point(85, 102)
        Me.TxtPartenza.MaxLength = 0
        Me.TxtPartenza.Name = "TxtPartenza"
        Me.TxtPartenza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPartenza.Size = New System.Drawing.Size(57, 20)
        Me.TxtPartenza.TabIndex = 111
        '
        'TxtArrivo
        '
        Me.TxtArrivo.AcceptsReturn = True
        Me.TxtArrivo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtArrivo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtArrivo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtArrivo.Location = New System.Drawing.Point(189, 102)
        Me.TxtArrivo.MaxLength = 10
        Me.TxtArrivo.Name = "TxtArrivo"
        Me.TxtArrivo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtArrivo.Size = New System.Drawing.Size(57, 20)
        Me.TxtArrivo.TabIndex = 112
        '
        'TxtTotale
        '
        Me.TxtTotale.AcceptsReturn = True
        Me.TxtTotale.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTotale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTotale.Enabled = False
        Me.TxtTotale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTotale.Location = New System.Drawing.Point(309, 102)
        Me.TxtTotale.MaxLength = 0
        Me.TxtTotale.Name = "TxtTotale"
        Me.TxtTotale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTotale.Size = New System.Drawing.Size(65, 20)
        Me.TxtTotale.TabIndex = 113
        '
        'TxtCalleRo
        '
        Me.TxtCalleRo.AcceptsReturn = True
        Me.TxtCalleRo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCalleRo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCalleRo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCalleRo.Location = New System.Drawing.Point(252, 6)
        Me.TxtCalleRo.MaxLength = 0
        Me.TxtCalleRo.Name = "TxtCalleRo"
        Me.TxtCalleRo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCalleRo.Size = New System.Drawing.Size(66, 20)
        Me.TxtCalleRo.TabIndex = 102
        '
        'TxtPettorale
        '
        Me.TxtPettorale.AcceptsReturn = True
        Me.TxtPettorale.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettorale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettorale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettorale.Location = New System.Drawing.Point(85, 6)
        Me.TxtPettorale.MaxLength = 0
        Me.TxtPettorale.Name = "TxtPettorale"
        Me.TxtPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettorale.Size = New System.Drawing.Size(49, 20)
        Me.TxtPettorale.TabIndex = 100
        '
        'CmdEsci
        '
        Me.CmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Image = CType(resources.GetObject("CmdEsci.Image"), System.Drawing.Image)
        Me.CmdEsci.Location = New System.Drawing.Point(392, 502)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(33, 33)
        Me.CmdEsci.TabIndex = 134
        Me.CmdEsci.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'TxtCodiceSocieta
        '
        Me.TxtCodiceSocieta.AcceptsReturn = True
        Me.TxtCodiceSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCodiceSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodiceSocieta.Enabled = False
        Me.TxtCodiceSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodiceSocieta.Location = New System.Drawing.Point(85, 54)
        Me.TxtCodiceSocieta.MaxLength = 0
        Me.TxtCodiceSocieta.Name = "TxtCodiceSocieta"
        Me.TxtCodiceSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodiceSocieta.Size = New System.Drawing.Size(57, 20)
        Me.TxtCodiceSocieta.TabIndex = 107
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(197, 54)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(177, 20)
        Me.TxtSocieta.TabIndex = 108
        '
        'TxtNome
        '
        Me.TxtNome.AcceptsReturn = True
        Me.TxtNome.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNome.Enabled = False
        Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNome.Location = New System.Drawing.Point(85, 30)
        Me.TxtNome.MaxLength = 0
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNome.Size = New System.Drawing.Size(289, 20)
        Me.TxtNome.TabIndex = 106
        '
        'CmbSituazione
        '
        Me.CmbSituazione.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSituazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSituazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSituazione.Location = New System.Drawing.Point(165, 126)
        Me.CmbSituazione.MaxDropDownItems = 10
        Me.CmbSituazione.Name = "CmbSituazione"
        Me.CmbSituazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSituazione.Size = New System.Drawing.Size(209, 21)
        Me.CmbSituazione.TabIndex = 115
        '
        'ListPercorso
        '
        Me.ListPercorso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListPercorso.BackColor = System.Drawing.SystemColors.Window
        Me.ListPercorso.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIcon, Me.colPunto})
        Me.ListPercorso.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListPercorso.FullRowSelect = True
        Me.ListPercorso.GridLines = True
        Me.ListPercorso.HideSelection = False
        Me.ListPercorso.LabelEdit = True
        Me.ListPercorso.LargeImageList = Me.ImageList
        Me.ListPercorso.Location = New System.Drawing.Point(3, 244)
        Me.ListPercorso.Name = "ListPercorso"
        Me.ListPercorso.Size = New System.Drawing.Size(105, 287)
        Me.ListPercorso.SmallImageList = Me.Lanterne
        Me.ListPercorso.TabIndex = 117
        Me.ListPercorso.UseCompatibleStateImageBehavior = False
        Me.ListPercorso.View = System.Windows.Forms.View.Details
        '
        'colIcon
        '
        Me.colIcon.Text = ""
        Me.colIcon.Width = 22
        '
        'colPunto
        '
        Me.colPunto.Text = "Punto"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(13, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(66, 17)
        Me.Label12.TabIndex = 70
        Me.Label12.Text = "Categoria"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(13, 103)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(66, 25)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "Partenza"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(149, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 17)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "Arrivo"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(249, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(69, 17)
        Me.Label9.TabIndex = 65
        Me.Label9.Text = "Totale"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(197, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Si-Card"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(13, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 18)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Pettorale"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 18)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Codice"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(149, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Società"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(13, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Nome"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(99, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(71, 18)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Situazione"
        '
        'frameScore
        '
        Me.frameScore.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frameScore.BackColor = System.Drawing.SystemColors.Control
        Me.frameScore.Controls.Add(Me.Label13)
        Me.frameScore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameScore.Location = New System.Drawing.Point(161, 244)
        Me.frameScore.Name = "frameScore"
        Me.frameScore.Padding = New System.Windows.Forms.Padding(0)
        Me.frameScore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameScore.Size = New System.Drawing.Size(209, 291)
        Me.frameScore.TabIndex = 119
        Me.frameScore.TabStop = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(16, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(193, 89)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Il controllo punti per le gare score è in 'Gara -> Inserimento Tempi'"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ListPunti
        '
        Me.ListPunti.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListPunti.BackColor = System.Drawing.SystemColors.Window
        Me.ListPunti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cIcon, Me.cPunto, Me.cSplit, Me.cTotale})
        Me.ListPunti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListPunti.FullRowSelect = True
        Me.ListPunti.GridLines = True
        Me.ListPunti.HideSelection = False
        Me.ListPunti.LargeImageList = Me.ImageList
        Me.ListPunti.Location = New System.Drawing.Point(161, 244)
        Me.ListPunti.Name = "ListPunti"
        Me.ListPunti.Size = New System.Drawing.Size(200, 287)
        Me.ListPunti.SmallImageList = Me.Lanterne
        Me.ListPunti.TabIndex = 119
        Me.ListPunti.UseCompatibleStateImageBehavior = False
        Me.ListPunti.View = System.Windows.Forms.View.Details
        '
        'cIcon
        '
        Me.cIcon.Text = ""
        Me.cIcon.Width = 22
        '
        'cPunto
        '
        Me.cPunto.Text = "Punto"
        '
        'cSplit
        '
        Me.cSplit.Text = "Split"
        '
        'cTotale
        '
        Me.cTotale.Text = "Totale"
        '
        'lblPercorso
        '
        Me.lblPercorso.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercorso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercorso.Location = New System.Drawing.Point(225, 81)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercorso.Size = New System.Drawing.Size(66, 17)
        Me.lblPercorso.TabIndex = 75
        Me.lblPercorso.Text = "Percorso"
        Me.lblPercorso.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(13, 221)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(106, 20)
        Me.Label16.TabIndex = 80
        Me.Label16.Text = "Note"
        '
        'FrmControlloSI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(738, 541)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(754, 580)
        Me.Name = "FrmControlloSI"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Controllo Sequenza"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIntervallo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udFotofinish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameScore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
