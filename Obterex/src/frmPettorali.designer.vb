<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPettorali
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
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents _Frame_3 As System.Windows.Forms.GroupBox
	Public WithEvents txtText As System.Windows.Forms.TextBox
	Public WithEvents cmdControllo As System.Windows.Forms.Button
	Public WithEvents cmdAuto As System.Windows.Forms.Button
	Public WithEvents CmdUp As System.Windows.Forms.Button
	Public WithEvents CmdDown As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents _Frame_2 As System.Windows.Forms.GroupBox
	Public WithEvents cmdAnnulla As System.Windows.Forms.Button
	Public WithEvents cmdFine As System.Windows.Forms.Button
	Public WithEvents cmdAvanti As System.Windows.Forms.Button
	Public WithEvents cmdIndietro As System.Windows.Forms.Button
	Public WithEvents txtNonDisponibili As System.Windows.Forms.TextBox
	Public WithEvents txtPartiDa As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Frame_1 As System.Windows.Forms.GroupBox
	Public WithEvents optCategoria As System.Windows.Forms.RadioButton
	Public WithEvents optTempo As System.Windows.Forms.RadioButton
	Public WithEvents OptSocieta As System.Windows.Forms.RadioButton
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Frame_0 As System.Windows.Forms.GroupBox
	Public WithEvents Frame As Global.Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPettorali))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdUp = New System.Windows.Forms.Button()
        Me.CmdDown = New System.Windows.Forms.Button()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.optTempo = New System.Windows.Forms.RadioButton()
        Me.OptSocieta = New System.Windows.Forms.RadioButton()
        Me.optListaBase = New System.Windows.Forms.RadioButton()
        Me.optAltroFile = New System.Windows.Forms.RadioButton()
        Me.optStaffetta = New System.Windows.Forms.RadioButton()
        Me.optExcel = New System.Windows.Forms.RadioButton()
        Me._Frame_3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.FrameExcel = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cmdCaricaExcel = New System.Windows.Forms.Button()
        Me.txtExcel = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me._Frame_2 = New System.Windows.Forms.GroupBox()
        Me.Grid = New SourceGrid.Grid()
        Me.txtText = New System.Windows.Forms.TextBox()
        Me.cmdControllo = New System.Windows.Forms.Button()
        Me.cmdAuto = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdFine = New System.Windows.Forms.Button()
        Me.cmdAvanti = New System.Windows.Forms.Button()
        Me.cmdIndietro = New System.Windows.Forms.Button()
        Me._Frame_1 = New System.Windows.Forms.GroupBox()
        Me.txtNonDisponibili = New System.Windows.Forms.TextBox()
        Me.txtPartiDa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._Frame_0 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame = New Global.Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.FrameListaBase = New System.Windows.Forms.GroupBox()
        Me.cmbListaBase = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.FrameAltraGara = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkStessoNome = New System.Windows.Forms.CheckBox()
        Me.chkStessaTessera = New System.Windows.Forms.CheckBox()
        Me.cmdApriGara = New System.Windows.Forms.Button()
        Me.txtFileGara = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.FrameStaffetta = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.optSXXX = New System.Windows.Forms.RadioButton()
        Me.optXXXS = New System.Windows.Forms.RadioButton()
        Me._Frame_3.SuspendLayout()
        Me.FrameExcel.SuspendLayout()
        Me._Frame_2.SuspendLayout()
        Me._Frame_1.SuspendLayout()
        Me._Frame_0.SuspendLayout()
        CType(Me.Frame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameListaBase.SuspendLayout()
        Me.FrameAltraGara.SuspendLayout()
        Me.FrameStaffetta.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdUp
        '
        Me.CmdUp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdUp.Image = CType(resources.GetObject("CmdUp.Image"), System.Drawing.Image)
        Me.CmdUp.Location = New System.Drawing.Point(295, 16)
        Me.CmdUp.Name = "CmdUp"
        Me.CmdUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdUp.Size = New System.Drawing.Size(74, 41)
        Me.CmdUp.TabIndex = 17
        Me.CmdUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdUp, "Muovi Su")
        Me.CmdUp.UseVisualStyleBackColor = False
        '
        'CmdDown
        '
        Me.CmdDown.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDown.Image = CType(resources.GetObject("CmdDown.Image"), System.Drawing.Image)
        Me.CmdDown.Location = New System.Drawing.Point(295, 64)
        Me.CmdDown.Name = "CmdDown"
        Me.CmdDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDown.Size = New System.Drawing.Size(74, 41)
        Me.CmdDown.TabIndex = 16
        Me.CmdDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.CmdDown, "Muovi Giù")
        Me.CmdDown.UseVisualStyleBackColor = False
        '
        'optCategoria
        '
        Me.optCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.optCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCategoria.Location = New System.Drawing.Point(45, 137)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCategoria.Size = New System.Drawing.Size(137, 17)
        Me.optCategoria.TabIndex = 3
        Me.optCategoria.TabStop = True
        Me.optCategoria.Text = "Categoria"
        Me.ToolTip1.SetToolTip(Me.optCategoria, "Raggruppa in base alla categoria")
        Me.optCategoria.UseVisualStyleBackColor = False
        '
        'optTempo
        '
        Me.optTempo.BackColor = System.Drawing.SystemColors.Control
        Me.optTempo.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTempo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTempo.Location = New System.Drawing.Point(45, 107)
        Me.optTempo.Name = "optTempo"
        Me.optTempo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTempo.Size = New System.Drawing.Size(177, 17)
        Me.optTempo.TabIndex = 2
        Me.optTempo.TabStop = True
        Me.optTempo.Text = "Tempo Partenza"
        Me.ToolTip1.SetToolTip(Me.optTempo, "Assegna i pettorali a seconda dell'ordine di partenza")
        Me.optTempo.UseVisualStyleBackColor = False
        '
        'OptSocieta
        '
        Me.OptSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.OptSocieta.Checked = True
        Me.OptSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSocieta.Location = New System.Drawing.Point(45, 77)
        Me.OptSocieta.Name = "OptSocieta"
        Me.OptSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSocieta.Size = New System.Drawing.Size(169, 17)
        Me.OptSocieta.TabIndex = 1
        Me.OptSocieta.TabStop = True
        Me.OptSocieta.Text = "Società"
        Me.ToolTip1.SetToolTip(Me.OptSocieta, "Raggruppa per società")
        Me.OptSocieta.UseVisualStyleBackColor = False
        '
        'optListaBase
        '
        Me.optListaBase.BackColor = System.Drawing.SystemColors.Control
        Me.optListaBase.Cursor = System.Windows.Forms.Cursors.Default
        Me.optListaBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optListaBase.Location = New System.Drawing.Point(200, 77)
        Me.optListaBase.Name = "optListaBase"
        Me.optListaBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optListaBase.Size = New System.Drawing.Size(137, 17)
        Me.optListaBase.TabIndex = 7
        Me.optListaBase.TabStop = True
        Me.optListaBase.Text = "Listabase"
        Me.ToolTip1.SetToolTip(Me.optListaBase, "Asssegna secondo l'ordine della lista base")
        Me.optListaBase.UseVisualStyleBackColor = False
        '
        'optAltroFile
        '
        Me.optAltroFile.BackColor = System.Drawing.SystemColors.Control
        Me.optAltroFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAltroFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAltroFile.Location = New System.Drawing.Point(200, 107)
        Me.optAltroFile.Name = "optAltroFile"
        Me.optAltroFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAltroFile.Size = New System.Drawing.Size(137, 17)
        Me.optAltroFile.TabIndex = 8
        Me.optAltroFile.TabStop = True
        Me.optAltroFile.Text = "Carica da altro file"
        Me.ToolTip1.SetToolTip(Me.optAltroFile, "Carica pettorali da altro file")
        Me.optAltroFile.UseVisualStyleBackColor = False
        '
        'optStaffetta
        '
        Me.optStaffetta.BackColor = System.Drawing.SystemColors.Control
        Me.optStaffetta.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStaffetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStaffetta.Location = New System.Drawing.Point(200, 137)
        Me.optStaffetta.Name = "optStaffetta"
        Me.optStaffetta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStaffetta.Size = New System.Drawing.Size(137, 17)
        Me.optStaffetta.TabIndex = 9
        Me.optStaffetta.TabStop = True
        Me.optStaffetta.Text = "Staffetta"
        Me.ToolTip1.SetToolTip(Me.optStaffetta, "Assegna pettorali per staffetta")
        Me.optStaffetta.UseVisualStyleBackColor = False
        '
        'optExcel
        '
        Me.optExcel.BackColor = System.Drawing.SystemColors.Control
        Me.optExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.optExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExcel.Location = New System.Drawing.Point(45, 168)
        Me.optExcel.Name = "optExcel"
        Me.optExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optExcel.Size = New System.Drawing.Size(137, 17)
        Me.optExcel.TabIndex = 10
        Me.optExcel.TabStop = True
        Me.optExcel.Text = "Excel"
        Me.ToolTip1.SetToolTip(Me.optExcel, "Importa pettorali da excel")
        Me.optExcel.UseVisualStyleBackColor = False
        '
        '_Frame_3
        '
        Me._Frame_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_3.Controls.Add(Me.Label5)
        Me._Frame_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame.SetIndex(Me._Frame_3, CType(3, Short))
        Me._Frame_3.Location = New System.Drawing.Point(392, 288)
        Me._Frame_3.Name = "_Frame_3"
        Me._Frame_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_3.Size = New System.Drawing.Size(377, 273)
        Me._Frame_3.TabIndex = 21
        Me._Frame_3.TabStop = False
        Me._Frame_3.Text = "Attendere"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(64, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(233, 33)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Attendere prego..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FrameExcel
        '
        Me.FrameExcel.BackColor = System.Drawing.SystemColors.Control
        Me.FrameExcel.Controls.Add(Me.Label19)
        Me.FrameExcel.Controls.Add(Me.Label17)
        Me.FrameExcel.Controls.Add(Me.cmdCaricaExcel)
        Me.FrameExcel.Controls.Add(Me.txtExcel)
        Me.FrameExcel.Controls.Add(Me.Label18)
        Me.FrameExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameExcel.Location = New System.Drawing.Point(790, 216)
        Me.FrameExcel.Name = "FrameExcel"
        Me.FrameExcel.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameExcel.Size = New System.Drawing.Size(377, 273)
        Me.FrameExcel.TabIndex = 25
        Me.FrameExcel.TabStop = False
        Me.FrameExcel.Text = "Importa Excel"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 144)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(292, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Colonne Excel: 'Tessera', 'Cognome', 'Nome', 'Pettorale'"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 245)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(281, 13)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "NB: Agli atleti non presenti non verrà modificato il pettorale"
        '
        'cmdCaricaExcel
        '
        Me.cmdCaricaExcel.Location = New System.Drawing.Point(327, 81)
        Me.cmdCaricaExcel.Name = "cmdCaricaExcel"
        Me.cmdCaricaExcel.Size = New System.Drawing.Size(35, 20)
        Me.cmdCaricaExcel.TabIndex = 7
        Me.cmdCaricaExcel.Text = "..."
        Me.cmdCaricaExcel.UseVisualStyleBackColor = True
        '
        'txtExcel
        '
        Me.txtExcel.Enabled = False
        Me.txtExcel.Location = New System.Drawing.Point(18, 82)
        Me.txtExcel.Name = "txtExcel"
        Me.txtExcel.Size = New System.Drawing.Size(303, 20)
        Me.txtExcel.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(21, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(97, 17)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "File Excel:"
        '
        '_Frame_2
        '
        Me._Frame_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_2.Controls.Add(Me.Grid)
        Me._Frame_2.Controls.Add(Me.txtText)
        Me._Frame_2.Controls.Add(Me.cmdControllo)
        Me._Frame_2.Controls.Add(Me.cmdAuto)
        Me._Frame_2.Controls.Add(Me.CmdUp)
        Me._Frame_2.Controls.Add(Me.CmdDown)
        Me._Frame_2.Controls.Add(Me.Label4)
        Me._Frame_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame.SetIndex(Me._Frame_2, CType(2, Short))
        Me._Frame_2.Location = New System.Drawing.Point(8, 320)
        Me._Frame_2.Name = "_Frame_2"
        Me._Frame_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_2.Size = New System.Drawing.Size(377, 273)
        Me._Frame_2.TabIndex = 14
        Me._Frame_2.TabStop = False
        Me._Frame_2.Text = "Categorie"
        '
        'Grid
        '
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(11, 16)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(278, 213)
        Me.Grid.TabIndex = 24
        Me.Grid.TabStop = True
        Me.Grid.ToolTipText = ""
        '
        'txtText
        '
        Me.txtText.AcceptsReturn = True
        Me.txtText.BackColor = System.Drawing.SystemColors.Window
        Me.txtText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtText.Location = New System.Drawing.Point(312, 176)
        Me.txtText.MaxLength = 0
        Me.txtText.Name = "txtText"
        Me.txtText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtText.Size = New System.Drawing.Size(25, 20)
        Me.txtText.TabIndex = 23
        Me.txtText.Visible = False
        '
        'cmdControllo
        '
        Me.cmdControllo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdControllo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdControllo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdControllo.Location = New System.Drawing.Point(295, 144)
        Me.cmdControllo.Name = "cmdControllo"
        Me.cmdControllo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdControllo.Size = New System.Drawing.Size(74, 25)
        Me.cmdControllo.TabIndex = 20
        Me.cmdControllo.Text = "Controllo"
        Me.cmdControllo.UseVisualStyleBackColor = False
        '
        'cmdAuto
        '
        Me.cmdAuto.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAuto.Location = New System.Drawing.Point(295, 112)
        Me.cmdAuto.Name = "cmdAuto"
        Me.cmdAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAuto.Size = New System.Drawing.Size(74, 25)
        Me.cmdAuto.TabIndex = 18
        Me.cmdAuto.Text = "Auto"
        Me.cmdAuto.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(353, 33)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Ordina le categorie e modifica il primo numero per ogni categoria. Premi il tasto " & _
    "'Auto' per assegnare i pettorali in automatico."
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnnulla.Location = New System.Drawing.Point(8, 288)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnnulla.Size = New System.Drawing.Size(65, 25)
        Me.cmdAnnulla.TabIndex = 13
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = False
        '
        'cmdFine
        '
        Me.cmdFine.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFine.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFine.Enabled = False
        Me.cmdFine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFine.Location = New System.Drawing.Point(320, 288)
        Me.cmdFine.Name = "cmdFine"
        Me.cmdFine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFine.Size = New System.Drawing.Size(65, 25)
        Me.cmdFine.TabIndex = 9
        Me.cmdFine.Text = "Fine"
        Me.cmdFine.UseVisualStyleBackColor = False
        '
        'cmdAvanti
        '
        Me.cmdAvanti.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAvanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAvanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAvanti.Location = New System.Drawing.Point(248, 288)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAvanti.Size = New System.Drawing.Size(65, 25)
        Me.cmdAvanti.TabIndex = 8
        Me.cmdAvanti.Text = "Avanti ->"
        Me.cmdAvanti.UseVisualStyleBackColor = False
        '
        'cmdIndietro
        '
        Me.cmdIndietro.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIndietro.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIndietro.Enabled = False
        Me.cmdIndietro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIndietro.Location = New System.Drawing.Point(184, 288)
        Me.cmdIndietro.Name = "cmdIndietro"
        Me.cmdIndietro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIndietro.Size = New System.Drawing.Size(65, 25)
        Me.cmdIndietro.TabIndex = 7
        Me.cmdIndietro.Text = "<- Indietro"
        Me.cmdIndietro.UseVisualStyleBackColor = False
        '
        '_Frame_1
        '
        Me._Frame_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_1.Controls.Add(Me.txtNonDisponibili)
        Me._Frame_1.Controls.Add(Me.txtPartiDa)
        Me._Frame_1.Controls.Add(Me.Label3)
        Me._Frame_1.Controls.Add(Me.Label1)
        Me._Frame_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame.SetIndex(Me._Frame_1, CType(1, Short))
        Me._Frame_1.Location = New System.Drawing.Point(392, 8)
        Me._Frame_1.Name = "_Frame_1"
        Me._Frame_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_1.Size = New System.Drawing.Size(377, 273)
        Me._Frame_1.TabIndex = 4
        Me._Frame_1.TabStop = False
        Me._Frame_1.Text = "Opzioni"
        '
        'txtNonDisponibili
        '
        Me.txtNonDisponibili.AcceptsReturn = True
        Me.txtNonDisponibili.BackColor = System.Drawing.SystemColors.Window
        Me.txtNonDisponibili.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNonDisponibili.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNonDisponibili.Location = New System.Drawing.Point(24, 136)
        Me.txtNonDisponibili.MaxLength = 0
        Me.txtNonDisponibili.Multiline = True
        Me.txtNonDisponibili.Name = "txtNonDisponibili"
        Me.txtNonDisponibili.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNonDisponibili.Size = New System.Drawing.Size(329, 73)
        Me.txtNonDisponibili.TabIndex = 12
        '
        'txtPartiDa
        '
        Me.txtPartiDa.AcceptsReturn = True
        Me.txtPartiDa.BackColor = System.Drawing.SystemColors.Window
        Me.txtPartiDa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartiDa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartiDa.Location = New System.Drawing.Point(24, 64)
        Me.txtPartiDa.MaxLength = 4
        Me.txtPartiDa.Name = "txtPartiDa"
        Me.txtPartiDa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartiDa.Size = New System.Drawing.Size(65, 20)
        Me.txtPartiDa.TabIndex = 10
        Me.txtPartiDa.Text = "1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(337, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Pettorali non disponibili ( separare con il carattere ' ; ' ) :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Parti dal numero:"
        '
        '_Frame_0
        '
        Me._Frame_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame_0.Controls.Add(Me.optExcel)
        Me._Frame_0.Controls.Add(Me.optStaffetta)
        Me._Frame_0.Controls.Add(Me.optAltroFile)
        Me._Frame_0.Controls.Add(Me.optListaBase)
        Me._Frame_0.Controls.Add(Me.optCategoria)
        Me._Frame_0.Controls.Add(Me.optTempo)
        Me._Frame_0.Controls.Add(Me.OptSocieta)
        Me._Frame_0.Controls.Add(Me.Label2)
        Me._Frame_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame.SetIndex(Me._Frame_0, CType(0, Short))
        Me._Frame_0.Location = New System.Drawing.Point(8, 8)
        Me._Frame_0.Name = "_Frame_0"
        Me._Frame_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_0.Size = New System.Drawing.Size(377, 273)
        Me._Frame_0.TabIndex = 0
        Me._Frame_0.TabStop = False
        Me._Frame_0.Text = "Selezionare modalità di riassegnazione"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(345, 17)
        Me.Label2.TabIndex = 6
        '
        'FrameListaBase
        '
        Me.FrameListaBase.BackColor = System.Drawing.SystemColors.Control
        Me.FrameListaBase.Controls.Add(Me.cmbListaBase)
        Me.FrameListaBase.Controls.Add(Me.Label7)
        Me.FrameListaBase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameListaBase.Location = New System.Drawing.Point(392, 12)
        Me.FrameListaBase.Name = "FrameListaBase"
        Me.FrameListaBase.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameListaBase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameListaBase.Size = New System.Drawing.Size(377, 273)
        Me.FrameListaBase.TabIndex = 22
        Me.FrameListaBase.TabStop = False
        Me.FrameListaBase.Text = "Lista Base"
        '
        'cmbListaBase
        '
        Me.cmbListaBase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListaBase.FormattingEnabled = True
        Me.cmbListaBase.Location = New System.Drawing.Point(67, 112)
        Me.cmbListaBase.Name = "cmbListaBase"
        Me.cmbListaBase.Size = New System.Drawing.Size(194, 21)
        Me.cmbListaBase.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(64, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Lista base:"
        '
        'FrameAltraGara
        '
        Me.FrameAltraGara.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAltraGara.Controls.Add(Me.Label16)
        Me.FrameAltraGara.Controls.Add(Me.chkStessoNome)
        Me.FrameAltraGara.Controls.Add(Me.chkStessaTessera)
        Me.FrameAltraGara.Controls.Add(Me.cmdApriGara)
        Me.FrameAltraGara.Controls.Add(Me.txtFileGara)
        Me.FrameAltraGara.Controls.Add(Me.Label6)
        Me.FrameAltraGara.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameAltraGara.Location = New System.Drawing.Point(392, 12)
        Me.FrameAltraGara.Name = "FrameAltraGara"
        Me.FrameAltraGara.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameAltraGara.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameAltraGara.Size = New System.Drawing.Size(377, 273)
        Me.FrameAltraGara.TabIndex = 23
        Me.FrameAltraGara.TabStop = False
        Me.FrameAltraGara.Text = "Altra Gara"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(15, 245)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(281, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "NB: Agli atleti non presenti non verrà modificato il pettorale"
        '
        'chkStessoNome
        '
        Me.chkStessoNome.AutoSize = True
        Me.chkStessoNome.Checked = True
        Me.chkStessoNome.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStessoNome.Location = New System.Drawing.Point(34, 152)
        Me.chkStessoNome.Name = "chkStessoNome"
        Me.chkStessoNome.Size = New System.Drawing.Size(203, 17)
        Me.chkStessoNome.TabIndex = 9
        Me.chkStessoNome.Text = "Carica pettorale se il nome è lo stesso"
        Me.chkStessoNome.UseVisualStyleBackColor = True
        '
        'chkStessaTessera
        '
        Me.chkStessaTessera.AutoSize = True
        Me.chkStessaTessera.Checked = True
        Me.chkStessaTessera.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStessaTessera.Location = New System.Drawing.Point(34, 120)
        Me.chkStessaTessera.Name = "chkStessaTessera"
        Me.chkStessaTessera.Size = New System.Drawing.Size(215, 17)
        Me.chkStessaTessera.TabIndex = 8
        Me.chkStessaTessera.Text = "Carica pettorale se la tessera è la stessa"
        Me.chkStessaTessera.UseVisualStyleBackColor = True
        '
        'cmdApriGara
        '
        Me.cmdApriGara.Location = New System.Drawing.Point(327, 81)
        Me.cmdApriGara.Name = "cmdApriGara"
        Me.cmdApriGara.Size = New System.Drawing.Size(35, 20)
        Me.cmdApriGara.TabIndex = 7
        Me.cmdApriGara.Text = "..."
        Me.cmdApriGara.UseVisualStyleBackColor = True
        '
        'txtFileGara
        '
        Me.txtFileGara.Enabled = False
        Me.txtFileGara.Location = New System.Drawing.Point(18, 82)
        Me.txtFileGara.Name = "txtFileGara"
        Me.txtFileGara.Size = New System.Drawing.Size(303, 20)
        Me.txtFileGara.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(21, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(97, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "File Gara:"
        '
        'FrameStaffetta
        '
        Me.FrameStaffetta.BackColor = System.Drawing.SystemColors.Control
        Me.FrameStaffetta.Controls.Add(Me.Label13)
        Me.FrameStaffetta.Controls.Add(Me.Label14)
        Me.FrameStaffetta.Controls.Add(Me.Label15)
        Me.FrameStaffetta.Controls.Add(Me.Label12)
        Me.FrameStaffetta.Controls.Add(Me.Label11)
        Me.FrameStaffetta.Controls.Add(Me.Label10)
        Me.FrameStaffetta.Controls.Add(Me.Label9)
        Me.FrameStaffetta.Controls.Add(Me.Label8)
        Me.FrameStaffetta.Controls.Add(Me.optSXXX)
        Me.FrameStaffetta.Controls.Add(Me.optXXXS)
        Me.FrameStaffetta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameStaffetta.Location = New System.Drawing.Point(392, 12)
        Me.FrameStaffetta.Name = "FrameStaffetta"
        Me.FrameStaffetta.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameStaffetta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameStaffetta.Size = New System.Drawing.Size(377, 273)
        Me.FrameStaffetta.TabIndex = 24
        Me.FrameStaffetta.TabStop = False
        Me.FrameStaffetta.Text = "Staffetta"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(81, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(208, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "2° Staffettista: 2001, 2015, 2054, 2103, ..."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(81, 164)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(193, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "1° Staffettista: 1001, 1015, 1054, 1103"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(24, 164)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Esempio:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(81, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(184, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "2° Staffettista: 12, 152, 542, 1032, ..."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(81, 84)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(169, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "1° Staffettista: 11, 151, 541, 1031"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(24, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Esempio:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 247)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(323, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "NB: Agli atleti senza staffetta non verrà assegnato nessun pettorale"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(223, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "'XXX': Identificativo Staffetta, 'S' Staffettista"
        '
        'optSXXX
        '
        Me.optSXXX.AutoSize = True
        Me.optSXXX.Location = New System.Drawing.Point(24, 134)
        Me.optSXXX.Name = "optSXXX"
        Me.optSXXX.Size = New System.Drawing.Size(53, 17)
        Me.optSXXX.TabIndex = 5
        Me.optSXXX.Text = "SXXX"
        Me.optSXXX.UseVisualStyleBackColor = True
        '
        'optXXXS
        '
        Me.optXXXS.AutoSize = True
        Me.optXXXS.Checked = True
        Me.optXXXS.Location = New System.Drawing.Point(24, 60)
        Me.optXXXS.Name = "optXXXS"
        Me.optXXXS.Size = New System.Drawing.Size(53, 17)
        Me.optXXXS.TabIndex = 4
        Me.optXXXS.TabStop = True
        Me.optXXXS.Text = "XXXS"
        Me.optXXXS.UseVisualStyleBackColor = True
        '
        'frmPettorali
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(388, 317)
        Me.Controls.Add(Me.FrameExcel)
        Me.Controls.Add(Me.FrameAltraGara)
        Me.Controls.Add(Me.FrameStaffetta)
        Me.Controls.Add(Me.FrameListaBase)
        Me.Controls.Add(Me._Frame_3)
        Me.Controls.Add(Me._Frame_2)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdFine)
        Me.Controls.Add(Me.cmdAvanti)
        Me.Controls.Add(Me.cmdIndietro)
        Me.Controls.Add(Me._Frame_1)
        Me.Controls.Add(Me._Frame_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPettorali"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Riassegna Pettorali"
        Me._Frame_3.ResumeLayout(False)
        Me.FrameExcel.ResumeLayout(False)
        Me.FrameExcel.PerformLayout()
        Me._Frame_2.ResumeLayout(False)
        Me._Frame_2.PerformLayout()
        Me._Frame_1.ResumeLayout(False)
        Me._Frame_1.PerformLayout()
        Me._Frame_0.ResumeLayout(False)
        CType(Me.Frame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameListaBase.ResumeLayout(False)
        Me.FrameAltraGara.ResumeLayout(False)
        Me.FrameAltraGara.PerformLayout()
        Me.FrameStaffetta.ResumeLayout(False)
        Me.FrameStaffetta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As SourceGrid.Grid
    Public WithEvents optStaffetta As System.Windows.Forms.RadioButton
    Public WithEvents optAltroFile As System.Windows.Forms.RadioButton
    Public WithEvents optListaBase As System.Windows.Forms.RadioButton
    Public WithEvents FrameListaBase As System.Windows.Forms.GroupBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbListaBase As System.Windows.Forms.ComboBox
    Public WithEvents FrameAltraGara As System.Windows.Forms.GroupBox
    Friend WithEvents cmdApriGara As System.Windows.Forms.Button
    Friend WithEvents txtFileGara As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkStessoNome As System.Windows.Forms.CheckBox
    Friend WithEvents chkStessaTessera As System.Windows.Forms.CheckBox
    Public WithEvents FrameStaffetta As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents optSXXX As System.Windows.Forms.RadioButton
    Friend WithEvents optXXXS As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents FrameExcel As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmdCaricaExcel As System.Windows.Forms.Button
    Friend WithEvents txtExcel As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents optExcel As System.Windows.Forms.RadioButton
#End Region
End Class
