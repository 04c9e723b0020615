<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControlloTrail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents TxtCategoria As System.Windows.Forms.TextBox
	Public WithEvents CmbSituazione As System.Windows.Forms.ComboBox
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents TxtNome As System.Windows.Forms.TextBox
	Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
	Public WithEvents TxtCodiceSocieta As System.Windows.Forms.TextBox
	Public WithEvents CmdCerca As System.Windows.Forms.Button
	Public WithEvents CmdSuccessivo As System.Windows.Forms.Button
	Public WithEvents TxtTotale As System.Windows.Forms.TextBox
	Public WithEvents TxtArrivo As System.Windows.Forms.TextBox
	Public WithEvents TxtPartenza As System.Windows.Forms.TextBox
	Public WithEvents TxtPettorale As System.Windows.Forms.TextBox
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Line1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label11 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label13 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Line2 As LineShapeArray
    Public WithEvents Line3 As LineShapeArray
    Public WithEvents Line4 As LineShapeArray
    Public WithEvents Line5 As LineShapeArray
    Public WithEvents Line6 As LineShapeArray
    Public WithEvents Line7 As LineShapeArray
    Public WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControlloTrail))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdCerca = New System.Windows.Forms.Button()
        Me.cmdPunzonature = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Line1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.TxtCategoria = New System.Windows.Forms.TextBox()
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
        Me.Label21 = New System.Windows.Forms.Label()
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
        Me.pnlPunti = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtRisposta = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblPunti = New System.Windows.Forms.Label()
        Me.lblTempoTrail = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblPenalita = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPenalitaExtra = New System.Windows.Forms.TextBox()
        Me.lblVariante = New System.Windows.Forms.Label()
        Me.lblVarianteHeader = New System.Windows.Forms.Label()
        Me.cmdInserisci = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblLimite = New System.Windows.Forms.Label()
        Me.cmdRisposteGiuste = New DevAge.Windows.Forms.ButtonMultiSelection()
        Me.cmdWarningPreo = New System.Windows.Forms.Button()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'cmdPunzonature
        '
        Me.cmdPunzonature.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPunzonature.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPunzonature.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPunzonature.Image = CType(resources.GetObject("cmdPunzonature.Image"), System.Drawing.Image)
        Me.cmdPunzonature.Location = New System.Drawing.Point(404, 137)
        Me.cmdPunzonature.Name = "cmdPunzonature"
        Me.cmdPunzonature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPunzonature.Size = New System.Drawing.Size(41, 25)
        Me.cmdPunzonature.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdPunzonature, "Punzonature")
        Me.cmdPunzonature.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Line1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(456, 608)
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
        Me.CmdEsci.Location = New System.Drawing.Point(280, 578)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(81, 25)
        Me.CmdEsci.TabIndex = 100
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
        Me.CmdSuccessivo.TabIndex = 8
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
        Me.TxtArrivo.Location = New System.Drawing.Point(178, 95)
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
        Me.TxtPartenza.Location = New System.Drawing.Point(70, 95)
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
        Me.Label3.Location = New System.Drawing.Point(136, 98)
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
        Me.Label2.Location = New System.Drawing.Point(11, 98)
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
        Me.cmdSalva.Location = New System.Drawing.Point(365, 578)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSalva.Size = New System.Drawing.Size(81, 25)
        Me.cmdSalva.TabIndex = 101
        Me.cmdSalva.Text = "&Salva"
        Me.cmdSalva.UseVisualStyleBackColor = False
        '
        'pnlPunti
        '
        Me.pnlPunti.AutoScroll = True
        Me.pnlPunti.Location = New System.Drawing.Point(11, 165)
        Me.pnlPunti.Name = "pnlPunti"
        Me.pnlPunti.Size = New System.Drawing.Size(435, 383)
        Me.pnlPunti.TabIndex = 145
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 13)
        Me.Label9.TabIndex = 146
        Me.Label9.Text = "Inserimento risposte / tempi"
        '
        'txtRisposta
        '
        Me.txtRisposta.AcceptsReturn = True
        Me.txtRisposta.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRisposta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRisposta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRisposta.Location = New System.Drawing.Point(189, 139)
        Me.txtRisposta.MaxLength = 10
        Me.txtRisposta.Name = "txtRisposta"
        Me.txtRisposta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRisposta.Size = New System.Drawing.Size(101, 20)
        Me.txtRisposta.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 551)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 149
        Me.Label10.Text = "Punti"
        '
        'lblPunti
        '
        Me.lblPunti.AutoSize = True
        Me.lblPunti.Location = New System.Drawing.Point(13, 564)
        Me.lblPunti.Name = "lblPunti"
        Me.lblPunti.Size = New System.Drawing.Size(13, 13)
        Me.lblPunti.TabIndex = 150
        Me.lblPunti.Text = "0"
        '
        'lblTempoTrail
        '
        Me.lblTempoTrail.AutoSize = True
        Me.lblTempoTrail.Location = New System.Drawing.Point(91, 564)
        Me.lblTempoTrail.Name = "lblTempoTrail"
        Me.lblTempoTrail.Size = New System.Drawing.Size(13, 13)
        Me.lblTempoTrail.TabIndex = 152
        Me.lblTempoTrail.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(89, 551)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 151
        Me.Label14.Text = "Tempo"
        '
        'lblPenalita
        '
        Me.lblPenalita.AutoSize = True
        Me.lblPenalita.Location = New System.Drawing.Point(166, 564)
        Me.lblPenalita.Name = "lblPenalita"
        Me.lblPenalita.Size = New System.Drawing.Size(13, 13)
        Me.lblPenalita.TabIndex = 154
        Me.lblPenalita.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(164, 551)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 153
        Me.Label16.Text = "Penalità"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(297, 554)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 13)
        Me.Label15.TabIndex = 155
        Me.Label15.Text = "Penalità Extra"
        '
        'txtPenalitaExtra
        '
        Me.txtPenalitaExtra.Location = New System.Drawing.Point(380, 551)
        Me.txtPenalitaExtra.Name = "txtPenalitaExtra"
        Me.txtPenalitaExtra.Size = New System.Drawing.Size(52, 20)
        Me.txtPenalitaExtra.TabIndex = 99
        '
        'lblVariante
        '
        Me.lblVariante.AutoSize = True
        Me.lblVariante.Location = New System.Drawing.Point(14, 591)
        Me.lblVariante.Name = "lblVariante"
        Me.lblVariante.Size = New System.Drawing.Size(31, 13)
        Me.lblVariante.TabIndex = 157
        Me.lblVariante.Text = "aaaa"
        '
        'lblVarianteHeader
        '
        Me.lblVarianteHeader.AutoSize = True
        Me.lblVarianteHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVarianteHeader.Location = New System.Drawing.Point(12, 578)
        Me.lblVarianteHeader.Name = "lblVarianteHeader"
        Me.lblVarianteHeader.Size = New System.Drawing.Size(46, 13)
        Me.lblVarianteHeader.TabIndex = 156
        Me.lblVarianteHeader.Text = "Variante"
        '
        'cmdInserisci
        '
        Me.cmdInserisci.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInserisci.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInserisci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInserisci.Image = CType(resources.GetObject("cmdInserisci.Image"), System.Drawing.Image)
        Me.cmdInserisci.Location = New System.Drawing.Point(300, 136)
        Me.cmdInserisci.Name = "cmdInserisci"
        Me.cmdInserisci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInserisci.Size = New System.Drawing.Size(41, 25)
        Me.cmdInserisci.TabIndex = 7
        Me.cmdInserisci.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(136, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(43, 18)
        Me.Label12.TabIndex = 158
        Me.Label12.Text = "Limite"
        '
        'lblLimite
        '
        Me.lblLimite.BackColor = System.Drawing.SystemColors.Control
        Me.lblLimite.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLimite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLimite.Location = New System.Drawing.Point(178, 118)
        Me.lblLimite.Name = "lblLimite"
        Me.lblLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLimite.Size = New System.Drawing.Size(59, 18)
        Me.lblLimite.TabIndex = 159
        Me.lblLimite.Text = "0:00:00"
        '
        'cmdRisposteGiuste
        '
        Me.cmdRisposteGiuste.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRisposteGiuste.BackColor = System.Drawing.Color.Transparent
        Me.cmdRisposteGiuste.CausesValidation = False
        Me.cmdRisposteGiuste.DialogResult = System.Windows.Forms.DialogResult.None
        Me.cmdRisposteGiuste.Image = CType(resources.GetObject("cmdRisposteGiuste.Image"), System.Drawing.Image)
        Me.cmdRisposteGiuste.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdRisposteGiuste.Location = New System.Drawing.Point(347, 136)
        Me.cmdRisposteGiuste.Name = "cmdRisposteGiuste"
        Me.cmdRisposteGiuste.Size = New System.Drawing.Size(41, 25)
        Me.cmdRisposteGiuste.TabIndex = 8
        Me.cmdRisposteGiuste.Text = "                         "
        Me.cmdRisposteGiuste.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdWarningPreo
        '
        Me.cmdWarningPreo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWarningPreo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWarningPreo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWarningPreo.Image = CType(resources.GetObject("cmdWarningPreo.Image"), System.Drawing.Image)
        Me.cmdWarningPreo.Location = New System.Drawing.Point(403, 136)
        Me.cmdWarningPreo.Name = "cmdWarningPreo"
        Me.cmdWarningPreo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWarningPreo.Size = New System.Drawing.Size(41, 25)
        Me.cmdWarningPreo.TabIndex = 160
        Me.ToolTip1.SetToolTip(Me.cmdWarningPreo, "Punzonature")
        Me.cmdWarningPreo.UseVisualStyleBackColor = False
        Me.cmdWarningPreo.Visible = False
        '
        'frmControlloTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(456, 608)
        Me.Controls.Add(Me.cmdWarningPreo)
        Me.Controls.Add(Me.cmdRisposteGiuste)
        Me.Controls.Add(Me.lblLimite)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cmdPunzonature)
        Me.Controls.Add(Me.lblVariante)
        Me.Controls.Add(Me.lblVarianteHeader)
        Me.Controls.Add(Me.txtPenalitaExtra)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblPenalita)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblTempoTrail)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblPunti)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdInserisci)
        Me.Controls.Add(Me.txtRisposta)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pnlPunti)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.TxtCategoria)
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
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmControlloTrail"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Controllo Trail"
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdSalva As System.Windows.Forms.Button
	Friend WithEvents pnlPunti As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents txtRisposta As System.Windows.Forms.TextBox
    Public WithEvents cmdInserisci As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblPunti As System.Windows.Forms.Label
    Friend WithEvents lblTempoTrail As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblPenalita As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPenalitaExtra As System.Windows.Forms.TextBox
    Friend WithEvents lblVariante As System.Windows.Forms.Label
    Friend WithEvents lblVarianteHeader As System.Windows.Forms.Label
    Public WithEvents cmdPunzonature As System.Windows.Forms.Button
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents lblLimite As System.Windows.Forms.Label
    Private WithEvents cmdRisposteGiuste As DevAge.Windows.Forms.ButtonMultiSelection
    Public WithEvents cmdWarningPreo As System.Windows.Forms.Button
End Class
