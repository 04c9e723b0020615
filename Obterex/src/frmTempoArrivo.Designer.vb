Partial Class frmTempoArrivo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTempoArrivo))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdPenalita = New System.Windows.Forms.Button()
        Me.CmdCerca = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ChkMAN = New System.Windows.Forms.CheckBox()
        Me.TxtCategoria = New System.Windows.Forms.TextBox()
        Me.ChkFTM = New System.Windows.Forms.CheckBox()
        Me.ChkCLA = New System.Windows.Forms.CheckBox()
        Me.CmbSituazione = New System.Windows.Forms.ComboBox()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.TxtSocieta = New System.Windows.Forms.TextBox()
        Me.TxtCodiceSocieta = New System.Windows.Forms.TextBox()
        Me.CmdSuccessivo = New System.Windows.Forms.Button()
        Me.TxtTotale = New System.Windows.Forms.TextBox()
        Me.TxtArrivo = New System.Windows.Forms.TextBox()
        Me.TxtPartenza = New System.Windows.Forms.TextBox()
        Me.TxtPettorale = New System.Windows.Forms.TextBox()
        Me.LblSfasamento2 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblTempo = New System.Windows.Forms.Label()
        Me.LblTempo2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label13 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.cmdSalva = New System.Windows.Forms.Button()
        Me.LblSfasamento = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PanelScore = New System.Windows.Forms.Panel()
        Me.cmdOkTutti1 = New System.Windows.Forms.Button()
        Me.CL_50 = New Obterex.LanternaCheckBox()
        Me.CL_49 = New Obterex.LanternaCheckBox()
        Me.CL_48 = New Obterex.LanternaCheckBox()
        Me.CL_47 = New Obterex.LanternaCheckBox()
        Me.CL_46 = New Obterex.LanternaCheckBox()
        Me.CL_45 = New Obterex.LanternaCheckBox()
        Me.CL_44 = New Obterex.LanternaCheckBox()
        Me.CL_43 = New Obterex.LanternaCheckBox()
        Me.CL_42 = New Obterex.LanternaCheckBox()
        Me.CL_41 = New Obterex.LanternaCheckBox()
        Me.CL_40 = New Obterex.LanternaCheckBox()
        Me.CL_39 = New Obterex.LanternaCheckBox()
        Me.CL_38 = New Obterex.LanternaCheckBox()
        Me.CL_37 = New Obterex.LanternaCheckBox()
        Me.CL_36 = New Obterex.LanternaCheckBox()
        Me.CL_35 = New Obterex.LanternaCheckBox()
        Me.CL_34 = New Obterex.LanternaCheckBox()
        Me.CL_33 = New Obterex.LanternaCheckBox()
        Me.CL_32 = New Obterex.LanternaCheckBox()
        Me.CL_31 = New Obterex.LanternaCheckBox()
        Me.CL_30 = New Obterex.LanternaCheckBox()
        Me.CL_29 = New Obterex.LanternaCheckBox()
        Me.CL_28 = New Obterex.LanternaCheckBox()
        Me.CL_27 = New Obterex.LanternaCheckBox()
        Me.CL_26 = New Obterex.LanternaCheckBox()
        Me.CL_25 = New Obterex.LanternaCheckBox()
        Me.CL_24 = New Obterex.LanternaCheckBox()
        Me.CL_23 = New Obterex.LanternaCheckBox()
        Me.CL_22 = New Obterex.LanternaCheckBox()
        Me.CL_21 = New Obterex.LanternaCheckBox()
        Me.CL_20 = New Obterex.LanternaCheckBox()
        Me.CL_19 = New Obterex.LanternaCheckBox()
        Me.CL_18 = New Obterex.LanternaCheckBox()
        Me.CL_17 = New Obterex.LanternaCheckBox()
        Me.CL_16 = New Obterex.LanternaCheckBox()
        Me.CL_15 = New Obterex.LanternaCheckBox()
        Me.CL_14 = New Obterex.LanternaCheckBox()
        Me.CL_13 = New Obterex.LanternaCheckBox()
        Me.CL_12 = New Obterex.LanternaCheckBox()
        Me.CL_11 = New Obterex.LanternaCheckBox()
        Me.CL_10 = New Obterex.LanternaCheckBox()
        Me.CL_9 = New Obterex.LanternaCheckBox()
        Me.CL_8 = New Obterex.LanternaCheckBox()
        Me.CL_7 = New Obterex.LanternaCheckBox()
        Me.CL_6 = New Obterex.LanternaCheckBox()
        Me.CL_5 = New Obterex.LanternaCheckBox()
        Me.CL_4 = New Obterex.LanternaCheckBox()
        Me.CL_3 = New Obterex.LanternaCheckBox()
        Me.CL_2 = New Obterex.LanternaCheckBox()
        Me.CL_1 = New Obterex.LanternaCheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PanelScore2 = New System.Windows.Forms.Panel()
        Me.cmdOkTutti2 = New System.Windows.Forms.Button()
        Me.CL_100 = New Obterex.LanternaCheckBox()
        Me.CL_99 = New Obterex.LanternaCheckBox()
        Me.CL_98 = New Obterex.LanternaCheckBox()
        Me.CL_97 = New Obterex.LanternaCheckBox()
        Me.CL_96 = New Obterex.LanternaCheckBox()
        Me.CL_95 = New Obterex.LanternaCheckBox()
        Me.CL_94 = New Obterex.LanternaCheckBox()
        Me.CL_93 = New Obterex.LanternaCheckBox()
        Me.CL_92 = New Obterex.LanternaCheckBox()
        Me.CL_91 = New Obterex.LanternaCheckBox()
        Me.CL_90 = New Obterex.LanternaCheckBox()
        Me.CL_89 = New Obterex.LanternaCheckBox()
        Me.CL_88 = New Obterex.LanternaCheckBox()
        Me.CL_87 = New Obterex.LanternaCheckBox()
        Me.CL_86 = New Obterex.LanternaCheckBox()
        Me.CL_85 = New Obterex.LanternaCheckBox()
        Me.CL_84 = New Obterex.LanternaCheckBox()
        Me.CL_83 = New Obterex.LanternaCheckBox()
        Me.CL_82 = New Obterex.LanternaCheckBox()
        Me.CL_81 = New Obterex.LanternaCheckBox()
        Me.CL_80 = New Obterex.LanternaCheckBox()
        Me.CL_79 = New Obterex.LanternaCheckBox()
        Me.CL_78 = New Obterex.LanternaCheckBox()
        Me.CL_77 = New Obterex.LanternaCheckBox()
        Me.CL_76 = New Obterex.LanternaCheckBox()
        Me.CL_75 = New Obterex.LanternaCheckBox()
        Me.CL_74 = New Obterex.LanternaCheckBox()
        Me.CL_73 = New Obterex.LanternaCheckBox()
        Me.CL_72 = New Obterex.LanternaCheckBox()
        Me.CL_71 = New Obterex.LanternaCheckBox()
        Me.CL_70 = New Obterex.LanternaCheckBox()
        Me.CL_69 = New Obterex.LanternaCheckBox()
        Me.CL_68 = New Obterex.LanternaCheckBox()
        Me.CL_67 = New Obterex.LanternaCheckBox()
        Me.CL_66 = New Obterex.LanternaCheckBox()
        Me.CL_65 = New Obterex.LanternaCheckBox()
        Me.CL_64 = New Obterex.LanternaCheckBox()
        Me.CL_63 = New Obterex.LanternaCheckBox()
        Me.CL_62 = New Obterex.LanternaCheckBox()
        Me.CL_61 = New Obterex.LanternaCheckBox()
        Me.CL_60 = New Obterex.LanternaCheckBox()
        Me.CL_59 = New Obterex.LanternaCheckBox()
        Me.CL_58 = New Obterex.LanternaCheckBox()
        Me.CL_57 = New Obterex.LanternaCheckBox()
        Me.CL_56 = New Obterex.LanternaCheckBox()
        Me.CL_55 = New Obterex.LanternaCheckBox()
        Me.CL_54 = New Obterex.LanternaCheckBox()
        Me.CL_53 = New Obterex.LanternaCheckBox()
        Me.CL_52 = New Obterex.LanternaCheckBox()
        Me.CL_51 = New Obterex.LanternaCheckBox()
        Me.LblPunti = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtAltrePenalita = New System.Windows.Forms.NumericUpDown()
        Me.TxtMinutiTempoLimite = New System.Windows.Forms.TextBox()
        Me.TxtPenalitaTempo = New System.Windows.Forms.TextBox()
        Me.LblMinutiTempoLimite = New System.Windows.Forms.Label()
        Me.LblPenalitaTempo = New System.Windows.Forms.Label()
        Me.LblAltrePenalita = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LblTempoLimite = New System.Windows.Forms.Label()
        Me.LblTempoLimite2 = New System.Windows.Forms.Label()
        Me.lblPenalitaH = New System.Windows.Forms.Label()
        Me.lblAbbuonoH = New System.Windows.Forms.Label()
        Me.lblAttraversamentiH = New System.Windows.Forms.Label()
        Me.lblAttraversamenti = New System.Windows.Forms.Label()
        Me.lblAbbuono = New System.Windows.Forms.Label()
        Me.lblPenalita = New System.Windows.Forms.Label()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelScore.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.PanelScore2.SuspendLayout()
        CType(Me.TxtAltrePenalita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPenalita
        '
        Me.cmdPenalita.Image = CType(resources.GetObject("cmdPenalita.Image"), System.Drawing.Image)
        Me.cmdPenalita.Location = New System.Drawing.Point(416, 123)
        Me.cmdPenalita.Name = "cmdPenalita"
        Me.cmdPenalita.Size = New System.Drawing.Size(30, 27)
        Me.cmdPenalita.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.cmdPenalita, "Penalità - Abbuono - Attraversamenti")
        Me.cmdPenalita.UseVisualStyleBackColor = True
        '
        'CmdCerca
        '
        Me.CmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCerca.Image = CType(resources.GetObject("CmdCerca.Image"), System.Drawing.Image)
        Me.CmdCerca.Location = New System.Drawing.Point(72, 16)
        Me.CmdCerca.Name = "CmdCerca"
        Me.CmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCerca.Size = New System.Drawing.Size(41, 37)
        Me.CmdCerca.TabIndex = 1
        Me.CmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdCerca, "Cerca Nome")
        Me.CmdCerca.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(471, 572)
        Me.ShapeContainer1.TabIndex = 144
        Me.ShapeContainer1.TabStop = False
        '
        'Line1
        '
        Me.Line1.BorderColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 16
        Me.Line1.X2 = 444
        Me.Line1.Y1 = 88
        Me.Line1.Y2 = 88
        '
        'ChkMAN
        '
        Me.ChkMAN.BackColor = System.Drawing.SystemColors.Control
        Me.ChkMAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkMAN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkMAN.Location = New System.Drawing.Point(224, 144)
        Me.ChkMAN.Name = "ChkMAN"
        Me.ChkMAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkMAN.Size = New System.Drawing.Size(57, 17)
        Me.ChkMAN.TabIndex = 20
        Me.ChkMAN.Text = "'PM'"
        Me.ChkMAN.UseVisualStyleBackColor = False
        '
        'TxtCategoria
        '
        Me.TxtCategoria.AcceptsReturn = True
        Me.TxtCategoria.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCategoria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCategoria.Enabled = False
        Me.TxtCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCategoria.Location = New System.Drawing.Point(72, 64)
        Me.TxtCategoria.MaxLength = 0
        Me.TxtCategoria.Name = "TxtCategoria"
        Me.TxtCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCategoria.Size = New System.Drawing.Size(105, 20)
        Me.TxtCategoria.TabIndex = 10
        '
        'ChkFTM
        '
        Me.ChkFTM.BackColor = System.Drawing.SystemColors.Control
        Me.ChkFTM.Checked = True
        Me.ChkFTM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkFTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFTM.Location = New System.Drawing.Point(176, 144)
        Me.ChkFTM.Name = "ChkFTM"
        Me.ChkFTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkFTM.Size = New System.Drawing.Size(49, 17)
        Me.ChkFTM.TabIndex = 19
        Me.ChkFTM.Text = "'FT'"
        Me.ChkFTM.UseVisualStyleBackColor = False
        '
        'ChkCLA
        '
        Me.ChkCLA.BackColor = System.Drawing.SystemColors.Control
        Me.ChkCLA.Checked = True
        Me.ChkCLA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCLA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCLA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCLA.Location = New System.Drawing.Point(128, 144)
        Me.ChkCLA.Name = "ChkCLA"
        Me.ChkCLA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCLA.Size = New System.Drawing.Size(49, 17)
        Me.ChkCLA.TabIndex = 18
        Me.ChkCLA.Text = "'CL'"
        Me.ChkCLA.UseVisualStyleBackColor = False
        '
        'CmbSituazione
        '
        Me.CmbSituazione.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSituazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSituazione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSituazione.Location = New System.Drawing.Point(246, 64)
        Me.CmbSituazione.Name = "CmbSituazione"
        Me.CmbSituazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSituazione.Size = New System.Drawing.Size(199, 21)
        Me.CmbSituazione.TabIndex = 2
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(280, 174)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(81, 25)
        Me.CmdEsci.TabIndex = 22
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'TxtNome
        '
        Me.TxtNome.AcceptsReturn = True
        Me.TxtNome.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNome.Enabled = False
        Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNome.Location = New System.Drawing.Point(171, 16)
        Me.TxtNome.MaxLength = 0
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNome.Size = New System.Drawing.Size(274, 20)
        Me.TxtNome.TabIndex = 7
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(279, 40)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(166, 20)
        Me.TxtSocieta.TabIndex = 9
        '
        'TxtCodiceSocieta
        '
        Me.TxtCodiceSocieta.AcceptsReturn = True
        Me.TxtCodiceSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtCodiceSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtCodiceSocieta.Enabled = False
        Me.TxtCodiceSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtCodiceSocieta.Location = New System.Drawing.Point(171, 39)
        Me.TxtCodiceSocieta.MaxLength = 0
        Me.TxtCodiceSocieta.Name = "TxtCodiceSocieta"
        Me.TxtCodiceSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtCodiceSocieta.Size = New System.Drawing.Size(46, 20)
        Me.TxtCodiceSocieta.TabIndex = 8
        '
        'CmdSuccessivo
        '
        Me.CmdSuccessivo.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSuccessivo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSuccessivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSuccessivo.Location = New System.Drawing.Point(365, 92)
        Me.CmdSuccessivo.Name = "CmdSuccessivo"
        Me.CmdSuccessivo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSuccessivo.Size = New System.Drawing.Size(81, 25)
        Me.CmdSuccessivo.TabIndex = 6
        Me.CmdSuccessivo.Text = "--->"
        Me.CmdSuccessivo.UseVisualStyleBackColor = False
        '
        'TxtTotale
        '
        Me.TxtTotale.AcceptsReturn = True
        Me.TxtTotale.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTotale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTotale.Enabled = False
        Me.TxtTotale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTotale.Location = New System.Drawing.Point(300, 95)
        Me.TxtTotale.MaxLength = 0
        Me.TxtTotale.Name = "TxtTotale"
        Me.TxtTotale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTotale.Size = New System.Drawing.Size(59, 20)
        Me.TxtTotale.TabIndex = 5
        '
        'TxtArrivo
        '
        Me.TxtArrivo.AcceptsReturn = True
        Me.TxtArrivo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtArrivo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtArrivo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtArrivo.Location = New System.Drawing.Point(176, 94)
        Me.TxtArrivo.MaxLength = 10
        Me.TxtArrivo.Name = "TxtArrivo"
        Me.TxtArrivo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtArrivo.Size = New System.Drawing.Size(59, 20)
        Me.TxtArrivo.TabIndex = 4
        '
        'TxtPartenza
        '
        Me.TxtPartenza.AcceptsReturn = True
        Me.TxtPartenza.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPartenza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPartenza.Enabled = False
        Me.TxtPartenza.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPartenza.Location = New System.Drawing.Point(70, 94)
        Me.TxtPartenza.MaxLength = 0
        Me.TxtPartenza.Name = "TxtPartenza"
        Me.TxtPartenza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPartenza.Size = New System.Drawing.Size(59, 20)
        Me.TxtPartenza.TabIndex = 3
        '
        'TxtPettorale
        '
        Me.TxtPettorale.AcceptsReturn = True
        Me.TxtPettorale.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettorale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettorale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettorale.Location = New System.Drawing.Point(16, 24)
        Me.TxtPettorale.MaxLength = 6
        Me.TxtPettorale.Name = "TxtPettorale"
        Me.TxtPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettorale.Size = New System.Drawing.Size(41, 20)
        Me.TxtPettorale.TabIndex = 0
        '
        'LblSfasamento2
        '
        Me.LblSfasamento2.BackColor = System.Drawing.SystemColors.Control
        Me.LblSfasamento2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSfasamento2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSfasamento2.Location = New System.Drawing.Point(120, 165)
        Me.LblSfasamento2.Name = "LblSfasamento2"
        Me.LblSfasamento2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSfasamento2.Size = New System.Drawing.Size(57, 17)
        Me.LblSfasamento2.TabIndex = 142
        Me.LblSfasamento2.Text = "0:00:00"
        Me.LblSfasamento2.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(58, 17)
        Me.Label21.TabIndex = 139
        Me.Label21.Text = "Categoria"
        '
        'LblTempo
        '
        Me.LblTempo.BackColor = System.Drawing.SystemColors.Control
        Me.LblTempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTempo.Location = New System.Drawing.Point(120, 180)
        Me.LblTempo.Name = "LblTempo"
        Me.LblTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTempo.Size = New System.Drawing.Size(53, 16)
        Me.LblTempo.TabIndex = 24
        Me.LblTempo.Text = "0:00:00"
        Me.LblTempo.Visible = False
        '
        'LblTempo2
        '
        Me.LblTempo2.BackColor = System.Drawing.SystemColors.Control
        Me.LblTempo2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTempo2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTempo2.Location = New System.Drawing.Point(6, 180)
        Me.LblTempo2.Name = "LblTempo2"
        Me.LblTempo2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTempo2.Size = New System.Drawing.Size(97, 17)
        Me.LblTempo2.TabIndex = 23
        Me.LblTempo2.Text = "Tempo Massimo:"
        Me.LblTempo2.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(121, 17)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Passa in automatico:"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(183, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(73, 17)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Situazione"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(128, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Nome"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(223, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Società"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(128, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Codice"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(247, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Totale"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(136, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(49, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Arrivo"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Partenza"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 25)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Pettorale"
        '
        'cmdSalva
        '
        Me.cmdSalva.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalva.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalva.Location = New System.Drawing.Point(365, 174)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSalva.Size = New System.Drawing.Size(81, 25)
        Me.cmdSalva.TabIndex = 23
        Me.cmdSalva.Text = "&Salva"
        Me.cmdSalva.UseVisualStyleBackColor = False
        '
        'LblSfasamento
        '
        Me.LblSfasamento.BackColor = System.Drawing.SystemColors.Control
        Me.LblSfasamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblSfasamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblSfasamento.Location = New System.Drawing.Point(6, 164)
        Me.LblSfasamento.Name = "LblSfasamento"
        Me.LblSfasamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblSfasamento.Size = New System.Drawing.Size(129, 18)
        Me.LblSfasamento.TabIndex = 147
        Me.LblSfasamento.Text = "Tempo Sfasamento:"
        Me.LblSfasamento.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 205)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(466, 301)
        Me.TabControl1.TabIndex = 24
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelScore)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(458, 275)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1-50"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelScore
        '
        Me.PanelScore.Controls.Add(Me.cmdOkTutti1)
        Me.PanelScore.Controls.Add(Me.CL_50)
        Me.PanelScore.Controls.Add(Me.CL_49)
        Me.PanelScore.Controls.Add(Me.CL_48)
        Me.PanelScore.Controls.Add(Me.CL_47)
        Me.PanelScore.Controls.Add(Me.CL_46)
        Me.PanelScore.Controls.Add(Me.CL_45)
        Me.PanelScore.Controls.Add(Me.CL_44)
        Me.PanelScore.Controls.Add(Me.CL_43)
        Me.PanelScore.Controls.Add(Me.CL_42)
        Me.PanelScore.Controls.Add(Me.CL_41)
        Me.PanelScore.Controls.Add(Me.CL_40)
        Me.PanelScore.Controls.Add(Me.CL_39)
        Me.PanelScore.Controls.Add(Me.CL_38)
        Me.PanelScore.Controls.Add(Me.CL_37)
        Me.PanelScore.Controls.Add(Me.CL_36)
        Me.PanelScore.Controls.Add(Me.CL_35)
        Me.PanelScore.Controls.Add(Me.CL_34)
        Me.PanelScore.Controls.Add(Me.CL_33)
        Me.PanelScore.Controls.Add(Me.CL_32)
        Me.PanelScore.Controls.Add(Me.CL_31)
        Me.PanelScore.Controls.Add(Me.CL_30)
        Me.PanelScore.Controls.Add(Me.CL_29)
        Me.PanelScore.Controls.Add(Me.CL_28)
        Me.PanelScore.Controls.Add(Me.CL_27)
        Me.PanelScore.Controls.Add(Me.CL_26)
        Me.PanelScore.Controls.Add(Me.CL_25)
        Me.PanelScore.Controls.Add(Me.CL_24)
        Me.PanelScore.Controls.Add(Me.CL_23)
        Me.PanelScore.Controls.Add(Me.CL_22)
        Me.PanelScore.Controls.Add(Me.CL_21)
        Me.PanelScore.Controls.Add(Me.CL_20)
        Me.PanelScore.Controls.Add(Me.CL_19)
        Me.PanelScore.Controls.Add(Me.CL_18)
        Me.PanelScore.Controls.Add(Me.CL_17)
        Me.PanelScore.Controls.Add(Me.CL_16)
        Me.PanelScore.Controls.Add(Me.CL_15)
        Me.PanelScore.Controls.Add(Me.CL_14)
        Me.PanelScore.Controls.Add(Me.CL_13)
        Me.PanelScore.Controls.Add(Me.CL_12)
        Me.PanelScore.Controls.Add(Me.CL_11)
        Me.PanelScore.Controls.Add(Me.CL_10)
        Me.PanelScore.Controls.Add(Me.CL_9)
        Me.PanelScore.Controls.Add(Me.CL_8)
        Me.PanelScore.Controls.Add(Me.CL_7)
        Me.PanelScore.Controls.Add(Me.CL_6)
        Me.PanelScore.Controls.Add(Me.CL_5)
        Me.PanelScore.Controls.Add(Me.CL_4)
        Me.PanelScore.Controls.Add(Me.CL_3)
        Me.PanelScore.Controls.Add(Me.CL_2)
        Me.PanelScore.Controls.Add(Me.CL_1)
        Me.PanelScore.Location = New System.Drawing.Point(3, 3)
        Me.PanelScore.Name = "PanelScore"
        Me.PanelScore.Size = New System.Drawing.Size(453, 270)
        Me.PanelScore.TabIndex = 146
        '
        'cmdOkTutti1
        '
        Me.cmdOkTutti1.Enabled = False
        Me.cmdOkTutti1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOkTutti1.Image = Global.Obterex.My.Resources.Resources.cmdOK16
        Me.cmdOkTutti1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdOkTutti1.Location = New System.Drawing.Point(390, 222)
        Me.cmdOkTutti1.Name = "cmdOkTutti1"
        Me.cmdOkTutti1.Size = New System.Drawing.Size(59, 44)
        Me.cmdOkTutti1.TabIndex = 256
        Me.cmdOkTutti1.Text = "Ok Tutti"
        Me.cmdOkTutti1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOkTutti1.UseVisualStyleBackColor = True
        '
        'CL_50
        '
        Me.CL_50.BackColor = System.Drawing.SystemColors.Control
        Me.CL_50.Caption = "100"
        Me.CL_50.Checked = False
        Me.CL_50.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_50.Location = New System.Drawing.Point(120, 207)
        Me.CL_50.Name = "CL_50"
        Me.CL_50.Progressivo = "50"
        Me.CL_50.Punti = "100"
        Me.CL_50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_50.Size = New System.Drawing.Size(30, 62)
        Me.CL_50.TabIndex = 255
        Me.CL_50.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_49
        '
        Me.CL_49.BackColor = System.Drawing.SystemColors.Control
        Me.CL_49.Caption = "100"
        Me.CL_49.Checked = False
        Me.CL_49.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_49.Location = New System.Drawing.Point(90, 207)
        Me.CL_49.Name = "CL_49"
        Me.CL_49.Progressivo = "49"
        Me.CL_49.Punti = "100"
        Me.CL_49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_49.Size = New System.Drawing.Size(30, 62)
        Me.CL_49.TabIndex = 254
        Me.CL_49.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_48
        '
        Me.CL_48.BackColor = System.Drawing.SystemColors.Control
        Me.CL_48.Caption = "100"
        Me.CL_48.Checked = False
        Me.CL_48.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_48.Location = New System.Drawing.Point(60, 207)
        Me.CL_48.Name = "CL_48"
        Me.CL_48.Progressivo = "48"
        Me.CL_48.Punti = "100"
        Me.CL_48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_48.Size = New System.Drawing.Size(30, 62)
        Me.CL_48.TabIndex = 253
        Me.CL_48.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_47
        '
        Me.CL_47.BackColor = System.Drawing.SystemColors.Control
        Me.CL_47.Caption = "100"
        Me.CL_47.Checked = False
        Me.CL_47.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_47.Location = New System.Drawing.Point(30, 207)
        Me.CL_47.Name = "CL_47"
        Me.CL_47.Progressivo = "47"
        Me.CL_47.Punti = "100"
        Me.CL_47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_47.Size = New System.Drawing.Size(30, 62)
        Me.CL_47.TabIndex = 252
        Me.CL_47.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_46
        '
        Me.CL_46.BackColor = System.Drawing.SystemColors.Control
        Me.CL_46.Caption = "100"
        Me.CL_46.Checked = False
        Me.CL_46.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_46.Location = New System.Drawing.Point(0, 207)
        Me.CL_46.Name = "CL_46"
        Me.CL_46.Progressivo = "46"
        Me.CL_46.Punti = "100"
        Me.CL_46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_46.Size = New System.Drawing.Size(30, 62)
        Me.CL_46.TabIndex = 251
        Me.CL_46.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_45
        '
        Me.CL_45.BackColor = System.Drawing.SystemColors.Control
        Me.CL_45.Caption = "100"
        Me.CL_45.Checked = False
        Me.CL_45.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_45.Location = New System.Drawing.Point(420, 139)
        Me.CL_45.Name = "CL_45"
        Me.CL_45.Progressivo = "45"
        Me.CL_45.Punti = "100"
        Me.CL_45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_45.Size = New System.Drawing.Size(30, 62)
        Me.CL_45.TabIndex = 250
        Me.CL_45.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_44
        '
        Me.CL_44.BackColor = System.Drawing.SystemColors.Control
        Me.CL_44.Caption = "100"
        Me.CL_44.Checked = False
        Me.CL_44.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_44.Location = New System.Drawing.Point(390, 139)
        Me.CL_44.Name = "CL_44"
        Me.CL_44.Progressivo = "44"
        Me.CL_44.Punti = "100"
        Me.CL_44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_44.Size = New System.Drawing.Size(30, 62)
        Me.CL_44.TabIndex = 249
        Me.CL_44.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_43
        '
        Me.CL_43.BackColor = System.Drawing.SystemColors.Control
        Me.CL_43.Caption = "100"
        Me.CL_43.Checked = False
        Me.CL_43.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_43.Location = New System.Drawing.Point(360, 139)
        Me.CL_43.Name = "CL_43"
        Me.CL_43.Progressivo = "43"
        Me.CL_43.Punti = "100"
        Me.CL_43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_43.Size = New System.Drawing.Size(30, 62)
        Me.CL_43.TabIndex = 248
        Me.CL_43.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_42
        '
        Me.CL_42.BackColor = System.Drawing.SystemColors.Control
        Me.CL_42.Caption = "100"
        Me.CL_42.Checked = False
        Me.CL_42.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_42.Location = New System.Drawing.Point(330, 139)
        Me.CL_42.Name = "CL_42"
        Me.CL_42.Progressivo = "42"
        Me.CL_42.Punti = "100"
        Me.CL_42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_42.Size = New System.Drawing.Size(30, 62)
        Me.CL_42.TabIndex = 247
        Me.CL_42.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_41
        '
        Me.CL_41.BackColor = System.Drawing.SystemColors.Control
        Me.CL_41.Caption = "100"
        Me.CL_41.Checked = False
        Me.CL_41.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_41.Location = New System.Drawing.Point(300, 139)
        Me.CL_41.Name = "CL_41"
        Me.CL_41.Progressivo = "41"
        Me.CL_41.Punti = "100"
        Me.CL_41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_41.Size = New System.Drawing.Size(30, 62)
        Me.CL_41.TabIndex = 246
        Me.CL_41.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_40
        '
        Me.CL_40.BackColor = System.Drawing.SystemColors.Control
        Me.CL_40.Caption = "100"
        Me.CL_40.Checked = False
        Me.CL_40.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_40.Location = New System.Drawing.Point(270, 139)
        Me.CL_40.Name = "CL_40"
        Me.CL_40.Progressivo = "40"
        Me.CL_40.Punti = "100"
        Me.CL_40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_40.Size = New System.Drawing.Size(30, 62)
        Me.CL_40.TabIndex = 245
        Me.CL_40.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_39
        '
        Me.CL_39.BackColor = System.Drawing.SystemColors.Control
        Me.CL_39.Caption = "100"
        Me.CL_39.Checked = False
        Me.CL_39.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_39.Location = New System.Drawing.Point(240, 139)
        Me.CL_39.Name = "CL_39"
        Me.CL_39.Progressivo = "39"
        Me.CL_39.Punti = "100"
        Me.CL_39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_39.Size = New System.Drawing.Size(30, 62)
        Me.CL_39.TabIndex = 244
        Me.CL_39.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_38
        '
        Me.CL_38.BackColor = System.Drawing.SystemColors.Control
        Me.CL_38.Caption = "100"
        Me.CL_38.Checked = False
        Me.CL_38.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_38.Location = New System.Drawing.Point(210, 139)
        Me.CL_38.Name = "CL_38"
        Me.CL_38.Progressivo = "38"
        Me.CL_38.Punti = "100"
        Me.CL_38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_38.Size = New System.Drawing.Size(30, 62)
        Me.CL_38.TabIndex = 243
        Me.CL_38.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_37
        '
        Me.CL_37.BackColor = System.Drawing.SystemColors.Control
        Me.CL_37.Caption = "100"
        Me.CL_37.Checked = False
        Me.CL_37.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_37.Location = New System.Drawing.Point(180, 139)
        Me.CL_37.Name = "CL_37"
        Me.CL_37.Progressivo = "37"
        Me.CL_37.Punti = "100"
        Me.CL_37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_37.Size = New System.Drawing.Size(30, 62)
        Me.CL_37.TabIndex = 242
        Me.CL_37.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_36
        '
        Me.CL_36.BackColor = System.Drawing.SystemColors.Control
        Me.CL_36.Caption = "100"
        Me.CL_36.Checked = False
        Me.CL_36.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_36.Location = New System.Drawing.Point(150, 139)
        Me.CL_36.Name = "CL_36"
        Me.CL_36.Progressivo = "36"
        Me.CL_36.Punti = "100"
        Me.CL_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_36.Size = New System.Drawing.Size(30, 62)
        Me.CL_36.TabIndex = 241
        Me.CL_36.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_35
        '
        Me.CL_35.BackColor = System.Drawing.SystemColors.Control
        Me.CL_35.Caption = "100"
        Me.CL_35.Checked = False
        Me.CL_35.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_35.Location = New System.Drawing.Point(120, 139)
        Me.CL_35.Name = "CL_35"
        Me.CL_35.Progressivo = "35"
        Me.CL_35.Punti = "100"
        Me.CL_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_35.Size = New System.Drawing.Size(30, 62)
        Me.CL_35.TabIndex = 240
        Me.CL_35.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_34
        '
        Me.CL_34.BackColor = System.Drawing.SystemColors.Control
        Me.CL_34.Caption = "100"
        Me.CL_34.Checked = False
        Me.CL_34.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_34.Location = New System.Drawing.Point(90, 139)
        Me.CL_34.Name = "CL_34"
        Me.CL_34.Progressivo = "34"
        Me.CL_34.Punti = "100"
        Me.CL_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_34.Size = New System.Drawing.Size(30, 62)
        Me.CL_34.TabIndex = 239
        Me.CL_34.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_33
        '
        Me.CL_33.BackColor = System.Drawing.SystemColors.Control
        Me.CL_33.Caption = "100"
        Me.CL_33.Checked = False
        Me.CL_33.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_33.Location = New System.Drawing.Point(60, 139)
        Me.CL_33.Name = "CL_33"
        Me.CL_33.Progressivo = "33"
        Me.CL_33.Punti = "100"
        Me.CL_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_33.Size = New System.Drawing.Size(30, 62)
        Me.CL_33.TabIndex = 238
        Me.CL_33.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_32
        '
        Me.CL_32.BackColor = System.Drawing.SystemColors.Control
        Me.CL_32.Caption = "100"
        Me.CL_32.Checked = False
        Me.CL_32.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_32.Location = New System.Drawing.Point(30, 139)
        Me.CL_32.Name = "CL_32"
        Me.CL_32.Progressivo = "32"
        Me.CL_32.Punti = "100"
        Me.CL_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_32.Size = New System.Drawing.Size(30, 62)
        Me.CL_32.TabIndex = 237
        Me.CL_32.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_31
        '
        Me.CL_31.BackColor = System.Drawing.SystemColors.Control
        Me.CL_31.Caption = "100"
        Me.CL_31.Checked = False
        Me.CL_31.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_31.Enabled = False
        Me.CL_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_31.Location = New System.Drawing.Point(0, 139)
        Me.CL_31.Name = "CL_31"
        Me.CL_31.Progressivo = "31"
        Me.CL_31.Punti = "100"
        Me.CL_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_31.Size = New System.Drawing.Size(30, 62)
        Me.CL_31.TabIndex = 223
        Me.CL_31.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_30
        '
        Me.CL_30.BackColor = System.Drawing.SystemColors.Control
        Me.CL_30.Caption = "100"
        Me.CL_30.Checked = False
        Me.CL_30.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_30.Enabled = False
        Me.CL_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_30.Location = New System.Drawing.Point(420, 71)
        Me.CL_30.Name = "CL_30"
        Me.CL_30.Progressivo = "30"
        Me.CL_30.Punti = "100"
        Me.CL_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_30.Size = New System.Drawing.Size(30, 62)
        Me.CL_30.TabIndex = 221
        Me.CL_30.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_29
        '
        Me.CL_29.BackColor = System.Drawing.SystemColors.Control
        Me.CL_29.Caption = "100"
        Me.CL_29.Checked = False
        Me.CL_29.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_29.Enabled = False
        Me.CL_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_29.Location = New System.Drawing.Point(390, 71)
        Me.CL_29.Name = "CL_29"
        Me.CL_29.Progressivo = "29"
        Me.CL_29.Punti = "100"
        Me.CL_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_29.Size = New System.Drawing.Size(30, 62)
        Me.CL_29.TabIndex = 219
        Me.CL_29.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_28
        '
        Me.CL_28.BackColor = System.Drawing.SystemColors.Control
        Me.CL_28.Caption = "100"
        Me.CL_28.Checked = False
        Me.CL_28.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_28.Enabled = False
        Me.CL_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_28.Location = New System.Drawing.Point(360, 71)
        Me.CL_28.Name = "CL_28"
        Me.CL_28.Progressivo = "28"
        Me.CL_28.Punti = "100"
        Me.CL_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_28.Size = New System.Drawing.Size(30, 62)
        Me.CL_28.TabIndex = 217
        Me.CL_28.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_27
        '
        Me.CL_27.BackColor = System.Drawing.SystemColors.Control
        Me.CL_27.Caption = "100"
        Me.CL_27.Checked = False
        Me.CL_27.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_27.Enabled = False
        Me.CL_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_27.Location = New System.Drawing.Point(330, 71)
        Me.CL_27.Name = "CL_27"
        Me.CL_27.Progressivo = "27"
        Me.CL_27.Punti = "100"
        Me.CL_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_27.Size = New System.Drawing.Size(30, 62)
        Me.CL_27.TabIndex = 215
        Me.CL_27.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_26
        '
        Me.CL_26.BackColor = System.Drawing.SystemColors.Control
        Me.CL_26.Caption = "100"
        Me.CL_26.Checked = False
        Me.CL_26.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_26.Enabled = False
        Me.CL_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_26.Location = New System.Drawing.Point(300, 71)
        Me.CL_26.Name = "CL_26"
        Me.CL_26.Progressivo = "26"
        Me.CL_26.Punti = "100"
        Me.CL_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_26.Size = New System.Drawing.Size(30, 62)
        Me.CL_26.TabIndex = 213
        Me.CL_26.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_25
        '
        Me.CL_25.BackColor = System.Drawing.SystemColors.Control
        Me.CL_25.Caption = "100"
        Me.CL_25.Checked = False
        Me.CL_25.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_25.Enabled = False
        Me.CL_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_25.Location = New System.Drawing.Point(270, 71)
        Me.CL_25.Name = "CL_25"
        Me.CL_25.Progressivo = "25"
        Me.CL_25.Punti = "100"
        Me.CL_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_25.Size = New System.Drawing.Size(30, 62)
        Me.CL_25.TabIndex = 211
        Me.CL_25.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_24
        '
        Me.CL_24.BackColor = System.Drawing.SystemColors.Control
        Me.CL_24.Caption = "100"
        Me.CL_24.Checked = False
        Me.CL_24.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_24.Enabled = False
        Me.CL_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_24.Location = New System.Drawing.Point(240, 71)
        Me.CL_24.Name = "CL_24"
        Me.CL_24.Progressivo = "24"
        Me.CL_24.Punti = "100"
        Me.CL_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_24.Size = New System.Drawing.Size(30, 62)
        Me.CL_24.TabIndex = 209
        Me.CL_24.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_23
        '
        Me.CL_23.BackColor = System.Drawing.SystemColors.Control
        Me.CL_23.Caption = "100"
        Me.CL_23.Checked = False
        Me.CL_23.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_23.Enabled = False
        Me.CL_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_23.Location = New System.Drawing.Point(210, 71)
        Me.CL_23.Name = "CL_23"
        Me.CL_23.Progressivo = "23"
        Me.CL_23.Punti = "100"
        Me.CL_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_23.Size = New System.Drawing.Size(30, 62)
        Me.CL_23.TabIndex = 207
        Me.CL_23.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_22
        '
        Me.CL_22.BackColor = System.Drawing.SystemColors.Control
        Me.CL_22.Caption = "100"
        Me.CL_22.Checked = False
        Me.CL_22.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_22.Enabled = False
        Me.CL_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_22.Location = New System.Drawing.Point(180, 71)
        Me.CL_22.Name = "CL_22"
        Me.CL_22.Progressivo = "22"
        Me.CL_22.Punti = "100"
        Me.CL_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_22.Size = New System.Drawing.Size(30, 62)
        Me.CL_22.TabIndex = 205
        Me.CL_22.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_21
        '
        Me.CL_21.BackColor = System.Drawing.SystemColors.Control
        Me.CL_21.Caption = "100"
        Me.CL_21.Checked = False
        Me.CL_21.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_21.Enabled = False
        Me.CL_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_21.Location = New System.Drawing.Point(150, 71)
        Me.CL_21.Name = "CL_21"
        Me.CL_21.Progressivo = "21"
        Me.CL_21.Punti = "100"
        Me.CL_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_21.Size = New System.Drawing.Size(30, 62)
        Me.CL_21.TabIndex = 203
        Me.CL_21.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_20
        '
        Me.CL_20.BackColor = System.Drawing.SystemColors.Control
        Me.CL_20.Caption = "100"
        Me.CL_20.Checked = False
        Me.CL_20.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_20.Enabled = False
        Me.CL_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_20.Location = New System.Drawing.Point(120, 71)
        Me.CL_20.Name = "CL_20"
        Me.CL_20.Progressivo = "20"
        Me.CL_20.Punti = "100"
        Me.CL_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_20.Size = New System.Drawing.Size(30, 62)
        Me.CL_20.TabIndex = 189
        Me.CL_20.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_19
        '
        Me.CL_19.BackColor = System.Drawing.SystemColors.Control
        Me.CL_19.Caption = "100"
        Me.CL_19.Checked = False
        Me.CL_19.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_19.Enabled = False
        Me.CL_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_19.Location = New System.Drawing.Point(90, 71)
        Me.CL_19.Name = "CL_19"
        Me.CL_19.Progressivo = "19"
        Me.CL_19.Punti = "100"
        Me.CL_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_19.Size = New System.Drawing.Size(30, 62)
        Me.CL_19.TabIndex = 187
        Me.CL_19.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_18
        '
        Me.CL_18.BackColor = System.Drawing.SystemColors.Control
        Me.CL_18.Caption = "100"
        Me.CL_18.Checked = False
        Me.CL_18.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_18.Enabled = False
        Me.CL_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_18.Location = New System.Drawing.Point(60, 71)
        Me.CL_18.Name = "CL_18"
        Me.CL_18.Progressivo = "18"
        Me.CL_18.Punti = "100"
        Me.CL_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_18.Size = New System.Drawing.Size(30, 62)
        Me.CL_18.TabIndex = 185
        Me.CL_18.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_17
        '
        Me.CL_17.BackColor = System.Drawing.SystemColors.Control
        Me.CL_17.Caption = "100"
        Me.CL_17.Checked = False
        Me.CL_17.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_17.Enabled = False
        Me.CL_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_17.Location = New System.Drawing.Point(30, 71)
        Me.CL_17.Name = "CL_17"
        Me.CL_17.Progressivo = "17"
        Me.CL_17.Punti = "100"
        Me.CL_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_17.Size = New System.Drawing.Size(30, 62)
        Me.CL_17.TabIndex = 183
        Me.CL_17.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_16
        '
        Me.CL_16.BackColor = System.Drawing.SystemColors.Control
        Me.CL_16.Caption = "100"
        Me.CL_16.Checked = False
        Me.CL_16.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_16.Enabled = False
        Me.CL_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_16.Location = New System.Drawing.Point(0, 71)
        Me.CL_16.Name = "CL_16"
        Me.CL_16.Progressivo = "16"
        Me.CL_16.Punti = "100"
        Me.CL_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_16.Size = New System.Drawing.Size(30, 62)
        Me.CL_16.TabIndex = 181
        Me.CL_16.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_15
        '
        Me.CL_15.BackColor = System.Drawing.SystemColors.Control
        Me.CL_15.Caption = "100"
        Me.CL_15.Checked = False
        Me.CL_15.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_15.Enabled = False
        Me.CL_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_15.Location = New System.Drawing.Point(420, 3)
        Me.CL_15.Name = "CL_15"
        Me.CL_15.Progressivo = "15"
        Me.CL_15.Punti = "100"
        Me.CL_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_15.Size = New System.Drawing.Size(30, 62)
        Me.CL_15.TabIndex = 179
        Me.CL_15.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_14
        '
        Me.CL_14.BackColor = System.Drawing.SystemColors.Control
        Me.CL_14.Caption = "100"
        Me.CL_14.Checked = False
        Me.CL_14.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_14.Enabled = False
        Me.CL_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_14.Location = New System.Drawing.Point(390, 3)
        Me.CL_14.Name = "CL_14"
        Me.CL_14.Progressivo = "14"
        Me.CL_14.Punti = "100"
        Me.CL_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_14.Size = New System.Drawing.Size(30, 62)
        Me.CL_14.TabIndex = 177
        Me.CL_14.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_13
        '
        Me.CL_13.BackColor = System.Drawing.SystemColors.Control
        Me.CL_13.Caption = "100"
        Me.CL_13.Checked = False
        Me.CL_13.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_13.Enabled = False
        Me.CL_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_13.Location = New System.Drawing.Point(360, 3)
        Me.CL_13.Name = "CL_13"
        Me.CL_13.Progressivo = "13"
        Me.CL_13.Punti = "100"
        Me.CL_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_13.Size = New System.Drawing.Size(30, 62)
        Me.CL_13.TabIndex = 175
        Me.CL_13.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_12
        '
        Me.CL_12.BackColor = System.Drawing.SystemColors.Control
        Me.CL_12.Caption = "100"
        Me.CL_12.Checked = False
        Me.CL_12.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_12.Enabled = False
        Me.CL_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_12.Location = New System.Drawing.Point(330, 3)
        Me.CL_12.Name = "CL_12"
        Me.CL_12.Progressivo = "12"
        Me.CL_12.Punti = "100"
        Me.CL_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_12.Size = New System.Drawing.Size(30, 62)
        Me.CL_12.TabIndex = 173
        Me.CL_12.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_11
        '
        Me.CL_11.BackColor = System.Drawing.SystemColors.Control
        Me.CL_11.Caption = "100"
        Me.CL_11.Checked = False
        Me.CL_11.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_11.Enabled = False
        Me.CL_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_11.Location = New System.Drawing.Point(300, 3)
        Me.CL_11.Name = "CL_11"
        Me.CL_11.Progressivo = "11"
        Me.CL_11.Punti = "100"
        Me.CL_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_11.Size = New System.Drawing.Size(30, 62)
        Me.CL_11.TabIndex = 48
        Me.CL_11.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_10
        '
        Me.CL_10.BackColor = System.Drawing.SystemColors.Control
        Me.CL_10.Caption = "100"
        Me.CL_10.Checked = False
        Me.CL_10.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_10.Enabled = False
        Me.CL_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_10.Location = New System.Drawing.Point(270, 3)
        Me.CL_10.Name = "CL_10"
        Me.CL_10.Progressivo = "10"
        Me.CL_10.Punti = "100"
        Me.CL_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_10.Size = New System.Drawing.Size(30, 62)
        Me.CL_10.TabIndex = 158
        Me.CL_10.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_9
        '
        Me.CL_9.BackColor = System.Drawing.SystemColors.Control
        Me.CL_9.Caption = "100"
        Me.CL_9.Checked = False
        Me.CL_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_9.Enabled = False
        Me.CL_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_9.Location = New System.Drawing.Point(240, 3)
        Me.CL_9.Name = "CL_9"
        Me.CL_9.Progressivo = "9"
        Me.CL_9.Punti = "100"
        Me.CL_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_9.Size = New System.Drawing.Size(30, 62)
        Me.CL_9.TabIndex = 156
        Me.CL_9.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_8
        '
        Me.CL_8.BackColor = System.Drawing.SystemColors.Control
        Me.CL_8.Caption = "100"
        Me.CL_8.Checked = False
        Me.CL_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_8.Enabled = False
        Me.CL_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_8.Location = New System.Drawing.Point(210, 3)
        Me.CL_8.Name = "CL_8"
        Me.CL_8.Progressivo = "8"
        Me.CL_8.Punti = "100"
        Me.CL_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_8.Size = New System.Drawing.Size(30, 62)
        Me.CL_8.TabIndex = 154
        Me.CL_8.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_7
        '
        Me.CL_7.BackColor = System.Drawing.SystemColors.Control
        Me.CL_7.Caption = "100"
        Me.CL_7.Checked = False
        Me.CL_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_7.Enabled = False
        Me.CL_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_7.Location = New System.Drawing.Point(180, 3)
        Me.CL_7.Name = "CL_7"
        Me.CL_7.Progressivo = "7"
        Me.CL_7.Punti = "100"
        Me.CL_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_7.Size = New System.Drawing.Size(30, 62)
        Me.CL_7.TabIndex = 152
        Me.CL_7.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_6
        '
        Me.CL_6.BackColor = System.Drawing.SystemColors.Control
        Me.CL_6.Caption = "100"
        Me.CL_6.Checked = False
        Me.CL_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_6.Enabled = False
        Me.CL_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_6.Location = New System.Drawing.Point(150, 3)
        Me.CL_6.Name = "CL_6"
        Me.CL_6.Progressivo = "6"
        Me.CL_6.Punti = "100"
        Me.CL_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_6.Size = New System.Drawing.Size(30, 62)
        Me.CL_6.TabIndex = 150
        Me.CL_6.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_5
        '
        Me.CL_5.BackColor = System.Drawing.SystemColors.Control
        Me.CL_5.Caption = "100"
        Me.CL_5.Checked = False
        Me.CL_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_5.Enabled = False
        Me.CL_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_5.Location = New System.Drawing.Point(120, 3)
        Me.CL_5.Name = "CL_5"
        Me.CL_5.Progressivo = "5"
        Me.CL_5.Punti = "100"
        Me.CL_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_5.Size = New System.Drawing.Size(30, 62)
        Me.CL_5.TabIndex = 148
        Me.CL_5.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_4
        '
        Me.CL_4.BackColor = System.Drawing.SystemColors.Control
        Me.CL_4.Caption = "100"
        Me.CL_4.Checked = False
        Me.CL_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_4.Enabled = False
        Me.CL_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_4.Location = New System.Drawing.Point(90, 3)
        Me.CL_4.Name = "CL_4"
        Me.CL_4.Progressivo = "4"
        Me.CL_4.Punti = "100"
        Me.CL_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_4.Size = New System.Drawing.Size(30, 62)
        Me.CL_4.TabIndex = 146
        Me.CL_4.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_3
        '
        Me.CL_3.BackColor = System.Drawing.SystemColors.Control
        Me.CL_3.Caption = "100"
        Me.CL_3.Checked = False
        Me.CL_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_3.Enabled = False
        Me.CL_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_3.Location = New System.Drawing.Point(60, 3)
        Me.CL_3.Name = "CL_3"
        Me.CL_3.Progressivo = "3"
        Me.CL_3.Punti = "100"
        Me.CL_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_3.Size = New System.Drawing.Size(30, 62)
        Me.CL_3.TabIndex = 144
        Me.CL_3.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_2
        '
        Me.CL_2.BackColor = System.Drawing.SystemColors.Control
        Me.CL_2.Caption = "100"
        Me.CL_2.Checked = False
        Me.CL_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_2.Enabled = False
        Me.CL_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_2.Location = New System.Drawing.Point(30, 3)
        Me.CL_2.Name = "CL_2"
        Me.CL_2.Progressivo = "2"
        Me.CL_2.Punti = "100"
        Me.CL_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_2.Size = New System.Drawing.Size(30, 62)
        Me.CL_2.TabIndex = 142
        Me.CL_2.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_1
        '
        Me.CL_1.BackColor = System.Drawing.SystemColors.Control
        Me.CL_1.Caption = "100"
        Me.CL_1.Checked = False
        Me.CL_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_1.Location = New System.Drawing.Point(0, 3)
        Me.CL_1.Name = "CL_1"
        Me.CL_1.Progressivo = "1"
        Me.CL_1.Punti = "100"
        Me.CL_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_1.Size = New System.Drawing.Size(30, 62)
        Me.CL_1.TabIndex = 28
        Me.CL_1.TextColor = System.Drawing.SystemColors.ControlText
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanelScore2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(458, 275)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "51-100"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PanelScore2
        '
        Me.PanelScore2.Controls.Add(Me.cmdOkTutti2)
        Me.PanelScore2.Controls.Add(Me.CL_100)
        Me.PanelScore2.Controls.Add(Me.CL_99)
        Me.PanelScore2.Controls.Add(Me.CL_98)
        Me.PanelScore2.Controls.Add(Me.CL_97)
        Me.PanelScore2.Controls.Add(Me.CL_96)
        Me.PanelScore2.Controls.Add(Me.CL_95)
        Me.PanelScore2.Controls.Add(Me.CL_94)
        Me.PanelScore2.Controls.Add(Me.CL_93)
        Me.PanelScore2.Controls.Add(Me.CL_92)
        Me.PanelScore2.Controls.Add(Me.CL_91)
        Me.PanelScore2.Controls.Add(Me.CL_90)
        Me.PanelScore2.Controls.Add(Me.CL_89)
        Me.PanelScore2.Controls.Add(Me.CL_88)
        Me.PanelScore2.Controls.Add(Me.CL_87)
        Me.PanelScore2.Controls.Add(Me.CL_86)
        Me.PanelScore2.Controls.Add(Me.CL_85)
        Me.PanelScore2.Controls.Add(Me.CL_84)
        Me.PanelScore2.Controls.Add(Me.CL_83)
        Me.PanelScore2.Controls.Add(Me.CL_82)
        Me.PanelScore2.Controls.Add(Me.CL_81)
        Me.PanelScore2.Controls.Add(Me.CL_80)
        Me.PanelScore2.Controls.Add(Me.CL_79)
        Me.PanelScore2.Controls.Add(Me.CL_78)
        Me.PanelScore2.Controls.Add(Me.CL_77)
        Me.PanelScore2.Controls.Add(Me.CL_76)
        Me.PanelScore2.Controls.Add(Me.CL_75)
        Me.PanelScore2.Controls.Add(Me.CL_74)
        Me.PanelScore2.Controls.Add(Me.CL_73)
        Me.PanelScore2.Controls.Add(Me.CL_72)
        Me.PanelScore2.Controls.Add(Me.CL_71)
        Me.PanelScore2.Controls.Add(Me.CL_70)
        Me.PanelScore2.Controls.Add(Me.CL_69)
        Me.PanelScore2.Controls.Add(Me.CL_68)
        Me.PanelScore2.Controls.Add(Me.CL_67)
        Me.PanelScore2.Controls.Add(Me.CL_66)
        Me.PanelScore2.Controls.Add(Me.CL_65)
        Me.PanelScore2.Controls.Add(Me.CL_64)
        Me.PanelScore2.Controls.Add(Me.CL_63)
        Me.PanelScore2.Controls.Add(Me.CL_62)
        Me.PanelScore2.Controls.Add(Me.CL_61)
        Me.PanelScore2.Controls.Add(Me.CL_60)
        Me.PanelScore2.Controls.Add(Me.CL_59)
        Me.PanelScore2.Controls.Add(Me.CL_58)
        Me.PanelScore2.Controls.Add(Me.CL_57)
        Me.PanelScore2.Controls.Add(Me.CL_56)
        Me.PanelScore2.Controls.Add(Me.CL_55)
        Me.PanelScore2.Controls.Add(Me.CL_54)
        Me.PanelScore2.Controls.Add(Me.CL_53)
        Me.PanelScore2.Controls.Add(Me.CL_52)
        Me.PanelScore2.Controls.Add(Me.CL_51)
        Me.PanelScore2.Location = New System.Drawing.Point(3, 3)
        Me.PanelScore2.Name = "PanelScore2"
        Me.PanelScore2.Size = New System.Drawing.Size(453, 273)
        Me.PanelScore2.TabIndex = 149
        '
        'cmdOkTutti2
        '
        Me.cmdOkTutti2.Enabled = False
        Me.cmdOkTutti2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOkTutti2.Image = Global.Obterex.My.Resources.Resources.cmdOK16
        Me.cmdOkTutti2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdOkTutti2.Location = New System.Drawing.Point(390, 222)
        Me.cmdOkTutti2.Name = "cmdOkTutti2"
        Me.cmdOkTutti2.Size = New System.Drawing.Size(59, 44)
        Me.cmdOkTutti2.TabIndex = 257
        Me.cmdOkTutti2.Text = "Ok Tutti"
        Me.cmdOkTutti2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOkTutti2.UseVisualStyleBackColor = True
        '
        'CL_100
        '
        Me.CL_100.BackColor = System.Drawing.SystemColors.Control
        Me.CL_100.Caption = "100"
        Me.CL_100.Checked = False
        Me.CL_100.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_100.Location = New System.Drawing.Point(120, 207)
        Me.CL_100.Name = "CL_100"
        Me.CL_100.Progressivo = "100"
        Me.CL_100.Punti = "100"
        Me.CL_100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_100.Size = New System.Drawing.Size(30, 62)
        Me.CL_100.TabIndex = 255
        Me.CL_100.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_99
        '
        Me.CL_99.BackColor = System.Drawing.SystemColors.Control
        Me.CL_99.Caption = "100"
        Me.CL_99.Checked = False
        Me.CL_99.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_99.Location = New System.Drawing.Point(90, 207)
        Me.CL_99.Name = "CL_99"
        Me.CL_99.Progressivo = "99"
        Me.CL_99.Punti = "100"
        Me.CL_99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_99.Size = New System.Drawing.Size(30, 62)
        Me.CL_99.TabIndex = 254
        Me.CL_99.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_98
        '
        Me.CL_98.BackColor = System.Drawing.SystemColors.Control
        Me.CL_98.Caption = "100"
        Me.CL_98.Checked = False
        Me.CL_98.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_98.Location = New System.Drawing.Point(60, 207)
        Me.CL_98.Name = "CL_98"
        Me.CL_98.Progressivo = "98"
        Me.CL_98.Punti = "100"
        Me.CL_98.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_98.Size = New System.Drawing.Size(30, 62)
        Me.CL_98.TabIndex = 253
        Me.CL_98.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_97
        '
        Me.CL_97.BackColor = System.Drawing.SystemColors.Control
        Me.CL_97.Caption = "100"
        Me.CL_97.Checked = False
        Me.CL_97.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_97.Location = New System.Drawing.Point(30, 207)
        Me.CL_97.Name = "CL_97"
        Me.CL_97.Progressivo = "97"
        Me.CL_97.Punti = "100"
        Me.CL_97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_97.Size = New System.Drawing.Size(30, 62)
        Me.CL_97.TabIndex = 252
        Me.CL_97.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_96
        '
        Me.CL_96.BackColor = System.Drawing.SystemColors.Control
        Me.CL_96.Caption = "100"
        Me.CL_96.Checked = False
        Me.CL_96.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_96.Location = New System.Drawing.Point(0, 207)
        Me.CL_96.Name = "CL_96"
        Me.CL_96.Progressivo = "96"
        Me.CL_96.Punti = "100"
        Me.CL_96.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_96.Size = New System.Drawing.Size(30, 62)
        Me.CL_96.TabIndex = 251
        Me.CL_96.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_95
        '
        Me.CL_95.BackColor = System.Drawing.SystemColors.Control
        Me.CL_95.Caption = "100"
        Me.CL_95.Checked = False
        Me.CL_95.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_95.Location = New System.Drawing.Point(420, 139)
        Me.CL_95.Name = "CL_95"
        Me.CL_95.Progressivo = "95"
        Me.CL_95.Punti = "100"
        Me.CL_95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_95.Size = New System.Drawing.Size(30, 62)
        Me.CL_95.TabIndex = 250
        Me.CL_95.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_94
        '
        Me.CL_94.BackColor = System.Drawing.SystemColors.Control
        Me.CL_94.Caption = "100"
        Me.CL_94.Checked = False
        Me.CL_94.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_94.Location = New System.Drawing.Point(390, 139)
        Me.CL_94.Name = "CL_94"
        Me.CL_94.Progressivo = "94"
        Me.CL_94.Punti = "100"
        Me.CL_94.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_94.Size = New System.Drawing.Size(30, 62)
        Me.CL_94.TabIndex = 249
        Me.CL_94.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_93
        '
        Me.CL_93.BackColor = System.Drawing.SystemColors.Control
        Me.CL_93.Caption = "100"
        Me.CL_93.Checked = False
        Me.CL_93.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_93.Location = New System.Drawing.Point(360, 139)
        Me.CL_93.Name = "CL_93"
        Me.CL_93.Progressivo = "93"
        Me.CL_93.Punti = "100"
        Me.CL_93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_93.Size = New System.Drawing.Size(30, 62)
        Me.CL_93.TabIndex = 248
        Me.CL_93.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_92
        '
        Me.CL_92.BackColor = System.Drawing.SystemColors.Control
        Me.CL_92.Caption = "100"
        Me.CL_92.Checked = False
        Me.CL_92.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_92.Location = New System.Drawing.Point(330, 139)
        Me.CL_92.Name = "CL_92"
        Me.CL_92.Progressivo = "92"
        Me.CL_92.Punti = "100"
        Me.CL_92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_92.Size = New System.Drawing.Size(30, 62)
        Me.CL_92.TabIndex = 247
        Me.CL_92.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_91
        '
        Me.CL_91.BackColor = System.Drawing.SystemColors.Control
        Me.CL_91.Caption = "100"
        Me.CL_91.Checked = False
        Me.CL_91.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_91.Location = New System.Drawing.Point(300, 139)
        Me.CL_91.Name = "CL_91"
        Me.CL_91.Progressivo = "91"
        Me.CL_91.Punti = "100"
        Me.CL_91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_91.Size = New System.Drawing.Size(30, 62)
        Me.CL_91.TabIndex = 246
        Me.CL_91.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_90
        '
        Me.CL_90.BackColor = System.Drawing.SystemColors.Control
        Me.CL_90.Caption = "100"
        Me.CL_90.Checked = False
        Me.CL_90.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_90.Location = New System.Drawing.Point(270, 139)
        Me.CL_90.Name = "CL_90"
        Me.CL_90.Progressivo = "90"
        Me.CL_90.Punti = "100"
        Me.CL_90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_90.Size = New System.Drawing.Size(30, 62)
        Me.CL_90.TabIndex = 245
        Me.CL_90.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_89
        '
        Me.CL_89.BackColor = System.Drawing.SystemColors.Control
        Me.CL_89.Caption = "100"
        Me.CL_89.Checked = False
        Me.CL_89.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_89.Location = New System.Drawing.Point(240, 139)
        Me.CL_89.Name = "CL_89"
        Me.CL_89.Progressivo = "89"
        Me.CL_89.Punti = "100"
        Me.CL_89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_89.Size = New System.Drawing.Size(30, 62)
        Me.CL_89.TabIndex = 244
        Me.CL_89.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_88
        '
        Me.CL_88.BackColor = System.Drawing.SystemColors.Control
        Me.CL_88.Caption = "100"
        Me.CL_88.Checked = False
        Me.CL_88.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_88.Location = New System.Drawing.Point(210, 139)
        Me.CL_88.Name = "CL_88"
        Me.CL_88.Progressivo = "88"
        Me.CL_88.Punti = "100"
        Me.CL_88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_88.Size = New System.Drawing.Size(30, 62)
        Me.CL_88.TabIndex = 243
        Me.CL_88.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_87
        '
        Me.CL_87.BackColor = System.Drawing.SystemColors.Control
        Me.CL_87.Caption = "100"
        Me.CL_87.Checked = False
        Me.CL_87.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_87.Location = New System.Drawing.Point(180, 139)
        Me.CL_87.Name = "CL_87"
        Me.CL_87.Progressivo = "87"
        Me.CL_87.Punti = "100"
        Me.CL_87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_87.Size = New System.Drawing.Size(30, 62)
        Me.CL_87.TabIndex = 242
        Me.CL_87.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_86
        '
        Me.CL_86.BackColor = System.Drawing.SystemColors.Control
        Me.CL_86.Caption = "100"
        Me.CL_86.Checked = False
        Me.CL_86.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_86.Location = New System.Drawing.Point(150, 139)
        Me.CL_86.Name = "CL_86"
        Me.CL_86.Progressivo = "86"
        Me.CL_86.Punti = "100"
        Me.CL_86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_86.Size = New System.Drawing.Size(30, 62)
        Me.CL_86.TabIndex = 241
        Me.CL_86.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_85
        '
        Me.CL_85.BackColor = System.Drawing.SystemColors.Control
        Me.CL_85.Caption = "100"
        Me.CL_85.Checked = False
        Me.CL_85.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_85.Location = New System.Drawing.Point(120, 139)
        Me.CL_85.Name = "CL_85"
        Me.CL_85.Progressivo = "85"
        Me.CL_85.Punti = "100"
        Me.CL_85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_85.Size = New System.Drawing.Size(30, 62)
        Me.CL_85.TabIndex = 240
        Me.CL_85.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_84
        '
        Me.CL_84.BackColor = System.Drawing.SystemColors.Control
        Me.CL_84.Caption = "100"
        Me.CL_84.Checked = False
        Me.CL_84.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_84.Location = New System.Drawing.Point(90, 139)
        Me.CL_84.Name = "CL_84"
        Me.CL_84.Progressivo = "84"
        Me.CL_84.Punti = "100"
        Me.CL_84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_84.Size = New System.Drawing.Size(30, 62)
        Me.CL_84.TabIndex = 239
        Me.CL_84.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_83
        '
        Me.CL_83.BackColor = System.Drawing.SystemColors.Control
        Me.CL_83.Caption = "100"
        Me.CL_83.Checked = False
        Me.CL_83.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_83.Location = New System.Drawing.Point(60, 139)
        Me.CL_83.Name = "CL_83"
        Me.CL_83.Progressivo = "83"
        Me.CL_83.Punti = "100"
        Me.CL_83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_83.Size = New System.Drawing.Size(30, 62)
        Me.CL_83.TabIndex = 238
        Me.CL_83.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_82
        '
        Me.CL_82.BackColor = System.Drawing.SystemColors.Control
        Me.CL_82.Caption = "100"
        Me.CL_82.Checked = False
        Me.CL_82.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_82.Location = New System.Drawing.Point(30, 139)
        Me.CL_82.Name = "CL_82"
        Me.CL_82.Progressivo = "82"
        Me.CL_82.Punti = "100"
        Me.CL_82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_82.Size = New System.Drawing.Size(30, 62)
        Me.CL_82.TabIndex = 237
        Me.CL_82.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_81
        '
        Me.CL_81.BackColor = System.Drawing.SystemColors.Control
        Me.CL_81.Caption = "100"
        Me.CL_81.Checked = False
        Me.CL_81.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_81.Enabled = False
        Me.CL_81.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_81.Location = New System.Drawing.Point(0, 139)
        Me.CL_81.Name = "CL_81"
        Me.CL_81.Progressivo = "81"
        Me.CL_81.Punti = "100"
        Me.CL_81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_81.Size = New System.Drawing.Size(30, 62)
        Me.CL_81.TabIndex = 223
        Me.CL_81.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_80
        '
        Me.CL_80.BackColor = System.Drawing.SystemColors.Control
        Me.CL_80.Caption = "100"
        Me.CL_80.Checked = False
        Me.CL_80.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_80.Enabled = False
        Me.CL_80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_80.Location = New System.Drawing.Point(420, 71)
        Me.CL_80.Name = "CL_80"
        Me.CL_80.Progressivo = "80"
        Me.CL_80.Punti = "100"
        Me.CL_80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_80.Size = New System.Drawing.Size(30, 62)
        Me.CL_80.TabIndex = 221
        Me.CL_80.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_79
        '
        Me.CL_79.BackColor = System.Drawing.SystemColors.Control
        Me.CL_79.Caption = "100"
        Me.CL_79.Checked = False
        Me.CL_79.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_79.Enabled = False
        Me.CL_79.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_79.Location = New System.Drawing.Point(390, 71)
        Me.CL_79.Name = "CL_79"
        Me.CL_79.Progressivo = "79"
        Me.CL_79.Punti = "100"
        Me.CL_79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_79.Size = New System.Drawing.Size(30, 62)
        Me.CL_79.TabIndex = 219
        Me.CL_79.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_78
        '
        Me.CL_78.BackColor = System.Drawing.SystemColors.Control
        Me.CL_78.Caption = "100"
        Me.CL_78.Checked = False
        Me.CL_78.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_78.Enabled = False
        Me.CL_78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_78.Location = New System.Drawing.Point(360, 71)
        Me.CL_78.Name = "CL_78"
        Me.CL_78.Progressivo = "78"
        Me.CL_78.Punti = "100"
        Me.CL_78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_78.Size = New System.Drawing.Size(30, 62)
        Me.CL_78.TabIndex = 217
        Me.CL_78.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_77
        '
        Me.CL_77.BackColor = System.Drawing.SystemColors.Control
        Me.CL_77.Caption = "100"
        Me.CL_77.Checked = False
        Me.CL_77.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_77.Enabled = False
        Me.CL_77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_77.Location = New System.Drawing.Point(330, 71)
        Me.CL_77.Name = "CL_77"
        Me.CL_77.Progressivo = "77"
        Me.CL_77.Punti = "100"
        Me.CL_77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_77.Size = New System.Drawing.Size(30, 62)
        Me.CL_77.TabIndex = 215
        Me.CL_77.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_76
        '
        Me.CL_76.BackColor = System.Drawing.SystemColors.Control
        Me.CL_76.Caption = "100"
        Me.CL_76.Checked = False
        Me.CL_76.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_76.Enabled = False
        Me.CL_76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_76.Location = New System.Drawing.Point(300, 71)
        Me.CL_76.Name = "CL_76"
        Me.CL_76.Progressivo = "76"
        Me.CL_76.Punti = "100"
        Me.CL_76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_76.Size = New System.Drawing.Size(30, 62)
        Me.CL_76.TabIndex = 213
        Me.CL_76.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_75
        '
        Me.CL_75.BackColor = System.Drawing.SystemColors.Control
        Me.CL_75.Caption = "100"
        Me.CL_75.Checked = False
        Me.CL_75.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_75.Enabled = False
        Me.CL_75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_75.Location = New System.Drawing.Point(270, 71)
        Me.CL_75.Name = "CL_75"
        Me.CL_75.Progressivo = "75"
        Me.CL_75.Punti = "100"
        Me.CL_75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_75.Size = New System.Drawing.Size(30, 62)
        Me.CL_75.TabIndex = 211
        Me.CL_75.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_74
        '
        Me.CL_74.BackColor = System.Drawing.SystemColors.Control
        Me.CL_74.Caption = "100"
        Me.CL_74.Checked = False
        Me.CL_74.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_74.Enabled = False
        Me.CL_74.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_74.Location = New System.Drawing.Point(240, 71)
        Me.CL_74.Name = "CL_74"
        Me.CL_74.Progressivo = "74"
        Me.CL_74.Punti = "100"
        Me.CL_74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_74.Size = New System.Drawing.Size(30, 62)
        Me.CL_74.TabIndex = 209
        Me.CL_74.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_73
        '
        Me.CL_73.BackColor = System.Drawing.SystemColors.Control
        Me.CL_73.Caption = "100"
        Me.CL_73.Checked = False
        Me.CL_73.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_73.Enabled = False
        Me.CL_73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_73.Location = New System.Drawing.Point(210, 71)
        Me.CL_73.Name = "CL_73"
        Me.CL_73.Progressivo = "73"
        Me.CL_73.Punti = "100"
        Me.CL_73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_73.Size = New System.Drawing.Size(30, 62)
        Me.CL_73.TabIndex = 207
        Me.CL_73.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_72
        '
        Me.CL_72.BackColor = System.Drawing.SystemColors.Control
        Me.CL_72.Caption = "100"
        Me.CL_72.Checked = False
        Me.CL_72.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_72.Enabled = False
        Me.CL_72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_72.Location = New System.Drawing.Point(180, 71)
        Me.CL_72.Name = "CL_72"
        Me.CL_72.Progressivo = "72"
        Me.CL_72.Punti = "100"
        Me.CL_72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_72.Size = New System.Drawing.Size(30, 62)
        Me.CL_72.TabIndex = 205
        Me.CL_72.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_71
        '
        Me.CL_71.BackColor = System.Drawing.SystemColors.Control
        Me.CL_71.Caption = "100"
        Me.CL_71.Checked = False
        Me.CL_71.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_71.Enabled = False
        Me.CL_71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_71.Location = New System.Drawing.Point(150, 71)
        Me.CL_71.Name = "CL_71"
        Me.CL_71.Progressivo = "71"
        Me.CL_71.Punti = "100"
        Me.CL_71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_71.Size = New System.Drawing.Size(30, 62)
        Me.CL_71.TabIndex = 203
        Me.CL_71.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_70
        '
        Me.CL_70.BackColor = System.Drawing.SystemColors.Control
        Me.CL_70.Caption = "100"
        Me.CL_70.Checked = False
        Me.CL_70.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_70.Enabled = False
        Me.CL_70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_70.Location = New System.Drawing.Point(120, 71)
        Me.CL_70.Name = "CL_70"
        Me.CL_70.Progressivo = "70"
        Me.CL_70.Punti = "100"
        Me.CL_70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_70.Size = New System.Drawing.Size(30, 62)
        Me.CL_70.TabIndex = 189
        Me.CL_70.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_69
        '
        Me.CL_69.BackColor = System.Drawing.SystemColors.Control
        Me.CL_69.Caption = "100"
        Me.CL_69.Checked = False
        Me.CL_69.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_69.Enabled = False
        Me.CL_69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_69.Location = New System.Drawing.Point(90, 71)
        Me.CL_69.Name = "CL_69"
        Me.CL_69.Progressivo = "69"
        Me.CL_69.Punti = "100"
        Me.CL_69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_69.Size = New System.Drawing.Size(30, 62)
        Me.CL_69.TabIndex = 187
        Me.CL_69.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_68
        '
        Me.CL_68.BackColor = System.Drawing.SystemColors.Control
        Me.CL_68.Caption = "100"
        Me.CL_68.Checked = False
        Me.CL_68.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_68.Enabled = False
        Me.CL_68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_68.Location = New System.Drawing.Point(60, 71)
        Me.CL_68.Name = "CL_68"
        Me.CL_68.Progressivo = "68"
        Me.CL_68.Punti = "100"
        Me.CL_68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_68.Size = New System.Drawing.Size(30, 62)
        Me.CL_68.TabIndex = 185
        Me.CL_68.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_67
        '
        Me.CL_67.BackColor = System.Drawing.SystemColors.Control
        Me.CL_67.Caption = "100"
        Me.CL_67.Checked = False
        Me.CL_67.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_67.Enabled = False
        Me.CL_67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_67.Location = New System.Drawing.Point(30, 71)
        Me.CL_67.Name = "CL_67"
        Me.CL_67.Progressivo = "67"
        Me.CL_67.Punti = "100"
        Me.CL_67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_67.Size = New System.Drawing.Size(30, 62)
        Me.CL_67.TabIndex = 183
        Me.CL_67.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_66
        '
        Me.CL_66.BackColor = System.Drawing.SystemColors.Control
        Me.CL_66.Caption = "100"
        Me.CL_66.Checked = False
        Me.CL_66.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_66.Enabled = False
        Me.CL_66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_66.Location = New System.Drawing.Point(0, 71)
        Me.CL_66.Name = "CL_66"
        Me.CL_66.Progressivo = "66"
        Me.CL_66.Punti = "100"
        Me.CL_66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_66.Size = New System.Drawing.Size(30, 62)
        Me.CL_66.TabIndex = 181
        Me.CL_66.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_65
        '
        Me.CL_65.BackColor = System.Drawing.SystemColors.Control
        Me.CL_65.Caption = "100"
        Me.CL_65.Checked = False
        Me.CL_65.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_65.Enabled = False
        Me.CL_65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_65.Location = New System.Drawing.Point(420, 3)
        Me.CL_65.Name = "CL_65"
        Me.CL_65.Progressivo = "65"
        Me.CL_65.Punti = "100"
        Me.CL_65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_65.Size = New System.Drawing.Size(30, 62)
        Me.CL_65.TabIndex = 179
        Me.CL_65.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_64
        '
        Me.CL_64.BackColor = System.Drawing.SystemColors.Control
        Me.CL_64.Caption = "100"
        Me.CL_64.Checked = False
        Me.CL_64.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_64.Enabled = False
        Me.CL_64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_64.Location = New System.Drawing.Point(390, 3)
        Me.CL_64.Name = "CL_64"
        Me.CL_64.Progressivo = "64"
        Me.CL_64.Punti = "100"
        Me.CL_64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_64.Size = New System.Drawing.Size(30, 62)
        Me.CL_64.TabIndex = 177
        Me.CL_64.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_63
        '
        Me.CL_63.BackColor = System.Drawing.SystemColors.Control
        Me.CL_63.Caption = "100"
        Me.CL_63.Checked = False
        Me.CL_63.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_63.Enabled = False
        Me.CL_63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_63.Location = New System.Drawing.Point(360, 3)
        Me.CL_63.Name = "CL_63"
        Me.CL_63.Progressivo = "63"
        Me.CL_63.Punti = "100"
        Me.CL_63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_63.Size = New System.Drawing.Size(30, 62)
        Me.CL_63.TabIndex = 175
        Me.CL_63.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_62
        '
        Me.CL_62.BackColor = System.Drawing.SystemColors.Control
        Me.CL_62.Caption = "100"
        Me.CL_62.Checked = False
        Me.CL_62.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_62.Enabled = False
        Me.CL_62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_62.Location = New System.Drawing.Point(330, 3)
        Me.CL_62.Name = "CL_62"
        Me.CL_62.Progressivo = "62"
        Me.CL_62.Punti = "100"
        Me.CL_62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_62.Size = New System.Drawing.Size(30, 62)
        Me.CL_62.TabIndex = 173
        Me.CL_62.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_61
        '
        Me.CL_61.BackColor = System.Drawing.SystemColors.Control
        Me.CL_61.Caption = "100"
        Me.CL_61.Checked = False
        Me.CL_61.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_61.Enabled = False
        Me.CL_61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_61.Location = New System.Drawing.Point(300, 3)
        Me.CL_61.Name = "CL_61"
        Me.CL_61.Progressivo = "61"
        Me.CL_61.Punti = "100"
        Me.CL_61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_61.Size = New System.Drawing.Size(30, 62)
        Me.CL_61.TabIndex = 48
        Me.CL_61.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_60
        '
        Me.CL_60.BackColor = System.Drawing.SystemColors.Control
        Me.CL_60.Caption = "100"
        Me.CL_60.Checked = False
        Me.CL_60.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_60.Enabled = False
        Me.CL_60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_60.Location = New System.Drawing.Point(270, 3)
        Me.CL_60.Name = "CL_60"
        Me.CL_60.Progressivo = "60"
        Me.CL_60.Punti = "100"
        Me.CL_60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_60.Size = New System.Drawing.Size(30, 62)
        Me.CL_60.TabIndex = 158
        Me.CL_60.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_59
        '
        Me.CL_59.BackColor = System.Drawing.SystemColors.Control
        Me.CL_59.Caption = "100"
        Me.CL_59.Checked = False
        Me.CL_59.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_59.Enabled = False
        Me.CL_59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_59.Location = New System.Drawing.Point(240, 3)
        Me.CL_59.Name = "CL_59"
        Me.CL_59.Progressivo = "59"
        Me.CL_59.Punti = "100"
        Me.CL_59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_59.Size = New System.Drawing.Size(30, 62)
        Me.CL_59.TabIndex = 156
        Me.CL_59.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_58
        '
        Me.CL_58.BackColor = System.Drawing.SystemColors.Control
        Me.CL_58.Caption = "100"
        Me.CL_58.Checked = False
        Me.CL_58.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_58.Enabled = False
        Me.CL_58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_58.Location = New System.Drawing.Point(210, 3)
        Me.CL_58.Name = "CL_58"
        Me.CL_58.Progressivo = "58"
        Me.CL_58.Punti = "100"
        Me.CL_58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_58.Size = New System.Drawing.Size(30, 62)
        Me.CL_58.TabIndex = 154
        Me.CL_58.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_57
        '
        Me.CL_57.BackColor = System.Drawing.SystemColors.Control
        Me.CL_57.Caption = "100"
        Me.CL_57.Checked = False
        Me.CL_57.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_57.Enabled = False
        Me.CL_57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_57.Location = New System.Drawing.Point(180, 3)
        Me.CL_57.Name = "CL_57"
        Me.CL_57.Progressivo = "57"
        Me.CL_57.Punti = "100"
        Me.CL_57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_57.Size = New System.Drawing.Size(30, 62)
        Me.CL_57.TabIndex = 152
        Me.CL_57.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_56
        '
        Me.CL_56.BackColor = System.Drawing.SystemColors.Control
        Me.CL_56.Caption = "100"
        Me.CL_56.Checked = False
        Me.CL_56.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_56.Enabled = False
        Me.CL_56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_56.Location = New System.Drawing.Point(150, 3)
        Me.CL_56.Name = "CL_56"
        Me.CL_56.Progressivo = "56"
        Me.CL_56.Punti = "100"
        Me.CL_56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_56.Size = New System.Drawing.Size(30, 62)
        Me.CL_56.TabIndex = 150
        Me.CL_56.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_55
        '
        Me.CL_55.BackColor = System.Drawing.SystemColors.Control
        Me.CL_55.Caption = "100"
        Me.CL_55.Checked = False
        Me.CL_55.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_55.Enabled = False
        Me.CL_55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_55.Location = New System.Drawing.Point(120, 3)
        Me.CL_55.Name = "CL_55"
        Me.CL_55.Progressivo = "55"
        Me.CL_55.Punti = "100"
        Me.CL_55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_55.Size = New System.Drawing.Size(30, 62)
        Me.CL_55.TabIndex = 148
        Me.CL_55.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_54
        '
        Me.CL_54.BackColor = System.Drawing.SystemColors.Control
        Me.CL_54.Caption = "100"
        Me.CL_54.Checked = False
        Me.CL_54.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_54.Enabled = False
        Me.CL_54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_54.Location = New System.Drawing.Point(90, 3)
        Me.CL_54.Name = "CL_54"
        Me.CL_54.Progressivo = "54"
        Me.CL_54.Punti = "100"
        Me.CL_54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_54.Size = New System.Drawing.Size(30, 62)
        Me.CL_54.TabIndex = 146
        Me.CL_54.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_53
        '
        Me.CL_53.BackColor = System.Drawing.SystemColors.Control
        Me.CL_53.Caption = "100"
        Me.CL_53.Checked = False
        Me.CL_53.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_53.Enabled = False
        Me.CL_53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_53.Location = New System.Drawing.Point(60, 3)
        Me.CL_53.Name = "CL_53"
        Me.CL_53.Progressivo = "53"
        Me.CL_53.Punti = "100"
        Me.CL_53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_53.Size = New System.Drawing.Size(30, 62)
        Me.CL_53.TabIndex = 144
        Me.CL_53.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_52
        '
        Me.CL_52.BackColor = System.Drawing.SystemColors.Control
        Me.CL_52.Caption = "100"
        Me.CL_52.Checked = False
        Me.CL_52.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_52.Enabled = False
        Me.CL_52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_52.Location = New System.Drawing.Point(30, 3)
        Me.CL_52.Name = "CL_52"
        Me.CL_52.Progressivo = "52"
        Me.CL_52.Punti = "100"
        Me.CL_52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_52.Size = New System.Drawing.Size(30, 62)
        Me.CL_52.TabIndex = 142
        Me.CL_52.TextColor = System.Drawing.SystemColors.ControlText
        '
        'CL_51
        '
        Me.CL_51.BackColor = System.Drawing.SystemColors.Control
        Me.CL_51.Caption = "100"
        Me.CL_51.Checked = False
        Me.CL_51.Cursor = System.Windows.Forms.Cursors.Default
        Me.CL_51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CL_51.Location = New System.Drawing.Point(0, 3)
        Me.CL_51.Name = "CL_51"
        Me.CL_51.Progressivo = "51"
        Me.CL_51.Punti = "100"
        Me.CL_51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CL_51.Size = New System.Drawing.Size(30, 62)
        Me.CL_51.TabIndex = 28
        Me.CL_51.TextColor = System.Drawing.SystemColors.ControlText
        '
        'LblPunti
        '
        Me.LblPunti.BackColor = System.Drawing.SystemColors.Control
        Me.LblPunti.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPunti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunti.Location = New System.Drawing.Point(143, 548)
        Me.LblPunti.Name = "LblPunti"
        Me.LblPunti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPunti.Size = New System.Drawing.Size(33, 17)
        Me.LblPunti.TabIndex = 258
        Me.LblPunti.Text = "0"
        Me.LblPunti.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 548)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(137, 17)
        Me.Label12.TabIndex = 257
        Me.Label12.Text = "PUNTEGGIO TOTALE:"
        '
        'TxtAltrePenalita
        '
        Me.TxtAltrePenalita.Location = New System.Drawing.Point(402, 526)
        Me.TxtAltrePenalita.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TxtAltrePenalita.Name = "TxtAltrePenalita"
        Me.TxtAltrePenalita.Size = New System.Drawing.Size(44, 20)
        Me.TxtAltrePenalita.TabIndex = 27
        Me.TxtAltrePenalita.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtMinutiTempoLimite
        '
        Me.TxtMinutiTempoLimite.AcceptsReturn = True
        Me.TxtMinutiTempoLimite.BackColor = System.Drawing.SystemColors.Window
        Me.TxtMinutiTempoLimite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtMinutiTempoLimite.Enabled = False
        Me.TxtMinutiTempoLimite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtMinutiTempoLimite.Location = New System.Drawing.Point(146, 524)
        Me.TxtMinutiTempoLimite.MaxLength = 0
        Me.TxtMinutiTempoLimite.Name = "TxtMinutiTempoLimite"
        Me.TxtMinutiTempoLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtMinutiTempoLimite.Size = New System.Drawing.Size(33, 20)
        Me.TxtMinutiTempoLimite.TabIndex = 25
        '
        'TxtPenalitaTempo
        '
        Me.TxtPenalitaTempo.AcceptsReturn = True
        Me.TxtPenalitaTempo.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPenalitaTempo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPenalitaTempo.Enabled = False
        Me.TxtPenalitaTempo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPenalitaTempo.Location = New System.Drawing.Point(287, 525)
        Me.TxtPenalitaTempo.MaxLength = 0
        Me.TxtPenalitaTempo.Name = "TxtPenalitaTempo"
        Me.TxtPenalitaTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPenalitaTempo.Size = New System.Drawing.Size(33, 20)
        Me.TxtPenalitaTempo.TabIndex = 26
        '
        'LblMinutiTempoLimite
        '
        Me.LblMinutiTempoLimite.BackColor = System.Drawing.SystemColors.Control
        Me.LblMinutiTempoLimite.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMinutiTempoLimite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMinutiTempoLimite.Location = New System.Drawing.Point(8, 525)
        Me.LblMinutiTempoLimite.Name = "LblMinutiTempoLimite"
        Me.LblMinutiTempoLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMinutiTempoLimite.Size = New System.Drawing.Size(148, 17)
        Me.LblMinutiTempoLimite.TabIndex = 255
        Me.LblMinutiTempoLimite.Text = "Minuti oltre tempo limite"
        '
        'LblPenalitaTempo
        '
        Me.LblPenalitaTempo.BackColor = System.Drawing.SystemColors.Control
        Me.LblPenalitaTempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPenalitaTempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPenalitaTempo.Location = New System.Drawing.Point(194, 527)
        Me.LblPenalitaTempo.Name = "LblPenalitaTempo"
        Me.LblPenalitaTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPenalitaTempo.Size = New System.Drawing.Size(105, 18)
        Me.LblPenalitaTempo.TabIndex = 253
        Me.LblPenalitaTempo.Text = "Penalità Tempo"
        '
        'LblAltrePenalita
        '
        Me.LblAltrePenalita.BackColor = System.Drawing.SystemColors.Control
        Me.LblAltrePenalita.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblAltrePenalita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblAltrePenalita.Location = New System.Drawing.Point(327, 527)
        Me.LblAltrePenalita.Name = "LblAltrePenalita"
        Me.LblAltrePenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblAltrePenalita.Size = New System.Drawing.Size(72, 18)
        Me.LblAltrePenalita.TabIndex = 251
        Me.LblAltrePenalita.Text = "Altre Penalità"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(RossoScuro, 0, 0)
        Me.Label17.Location = New System.Drawing.Point(16, 509)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(209, 17)
        Me.Label17.TabIndex = 250
        Me.Label17.Text = "* In rosso i punti obbligatori"
        '
        'LblTempoLimite
        '
        Me.LblTempoLimite.BackColor = System.Drawing.SystemColors.Control
        Me.LblTempoLimite.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTempoLimite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTempoLimite.Location = New System.Drawing.Point(368, 509)
        Me.LblTempoLimite.Name = "LblTempoLimite"
        Me.LblTempoLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTempoLimite.Size = New System.Drawing.Size(49, 17)
        Me.LblTempoLimite.TabIndex = 249
        Me.LblTempoLimite.Text = "0:00:00"
        Me.LblTempoLimite.Visible = False
        '
        'LblTempoLimite2
        '
        Me.LblTempoLimite2.BackColor = System.Drawing.SystemColors.Control
        Me.LblTempoLimite2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTempoLimite2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblTempoLimite2.Location = New System.Drawing.Point(264, 509)
        Me.LblTempoLimite2.Name = "LblTempoLimite2"
        Me.LblTempoLimite2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTempoLimite2.Size = New System.Drawing.Size(97, 17)
        Me.LblTempoLimite2.TabIndex = 248
        Me.LblTempoLimite2.Text = "Tempo Limite:"
        Me.LblTempoLimite2.Visible = False
        '
        'lblPenalitaH
        '
        Me.lblPenalitaH.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenalitaH.Location = New System.Drawing.Point(14, 123)
        Me.lblPenalitaH.Name = "lblPenalitaH"
        Me.lblPenalitaH.Size = New System.Drawing.Size(43, 12)
        Me.lblPenalitaH.TabIndex = 259
        Me.lblPenalitaH.Text = "Penalità: "
        Me.lblPenalitaH.Visible = False
        '
        'lblAbbuonoH
        '
        Me.lblAbbuonoH.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbbuonoH.Location = New System.Drawing.Point(126, 123)
        Me.lblAbbuonoH.Name = "lblAbbuonoH"
        Me.lblAbbuonoH.Size = New System.Drawing.Size(45, 12)
        Me.lblAbbuonoH.TabIndex = 260
        Me.lblAbbuonoH.Text = "Abbuono:"
        Me.lblAbbuonoH.Visible = False
        '
        'lblAttraversamentiH
        '
        Me.lblAttraversamentiH.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttraversamentiH.Location = New System.Drawing.Point(244, 123)
        Me.lblAttraversamentiH.Name = "lblAttraversamentiH"
        Me.lblAttraversamentiH.Size = New System.Drawing.Size(46, 12)
        Me.lblAttraversamentiH.TabIndex = 261
        Me.lblAttraversamentiH.Text = "Attraver.:"
        Me.lblAttraversamentiH.Visible = False
        '
        'lblAttraversamenti
        '
        Me.lblAttraversamenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttraversamenti.Location = New System.Drawing.Point(296, 124)
        Me.lblAttraversamenti.Name = "lblAttraversamenti"
        Me.lblAttraversamenti.Size = New System.Drawing.Size(44, 13)
        Me.lblAttraversamenti.TabIndex = 264
        Me.lblAttraversamenti.Text = "0:00:00"
        Me.lblAttraversamenti.Visible = False
        '
        'lblAbbuono
        '
        Me.lblAbbuono.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbbuono.Location = New System.Drawing.Point(179, 124)
        Me.lblAbbuono.Name = "lblAbbuono"
        Me.lblAbbuono.Size = New System.Drawing.Size(46, 12)
        Me.lblAbbuono.TabIndex = 263
        Me.lblAbbuono.Text = "0:00:00"
        Me.lblAbbuono.Visible = False
        '
        'lblPenalita
        '
        Me.lblPenalita.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenalita.Location = New System.Drawing.Point(63, 124)
        Me.lblPenalita.Name = "lblPenalita"
        Me.lblPenalita.Size = New System.Drawing.Size(50, 13)
        Me.lblPenalita.TabIndex = 262
        Me.lblPenalita.Text = "0:00:00"
        Me.lblPenalita.Visible = False
        '
        'frmTempoArrivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(471, 572)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.cmdPenalita)
        Me.Controls.Add(Me.LblPunti)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtAltrePenalita)
        Me.Controls.Add(Me.TxtMinutiTempoLimite)
        Me.Controls.Add(Me.TxtPenalitaTempo)
        Me.Controls.Add(Me.LblMinutiTempoLimite)
        Me.Controls.Add(Me.LblPenalitaTempo)
        Me.Controls.Add(Me.LblAltrePenalita)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.LblTempoLimite)
        Me.Controls.Add(Me.LblTempoLimite2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LblSfasamento2)
        Me.Controls.Add(Me.LblSfasamento)
        Me.Controls.Add(Me.ChkMAN)
        Me.Controls.Add(Me.TxtCategoria)
        Me.Controls.Add(Me.ChkFTM)
        Me.Controls.Add(Me.ChkCLA)
        Me.Controls.Add(Me.CmbSituazione)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.TxtSocieta)
        Me.Controls.Add(Me.TxtCodiceSocieta)
        Me.Controls.Add(Me.CmdCerca)
        Me.Controls.Add(Me.CmdSuccessivo)
        Me.Controls.Add(Me.TxtTotale)
        Me.Controls.Add(Me.TxtArrivo)
        Me.Controls.Add(Me.TxtPartenza)
        Me.Controls.Add(Me.TxtPettorale)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.LblTempo)
        Me.Controls.Add(Me.LblTempo2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAttraversamenti)
        Me.Controls.Add(Me.lblAbbuono)
        Me.Controls.Add(Me.lblPenalita)
        Me.Controls.Add(Me.lblAttraversamentiH)
        Me.Controls.Add(Me.lblAbbuonoH)
        Me.Controls.Add(Me.lblPenalitaH)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTempoArrivo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserimento Tempi"
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelScore.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.PanelScore2.ResumeLayout(False)
        CType(Me.TxtAltrePenalita, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
