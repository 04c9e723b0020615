<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPersonalizza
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
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmdImg As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Label7 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents TxtImg As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPersonalizza))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDefaultEn = New System.Windows.Forms.Button
        Me.cmdDefault = New System.Windows.Forms.Button
        Me.CmdAnnulla = New System.Windows.Forms.Button
        Me.CmdOk = New System.Windows.Forms.Button
        Me.CmdImg = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Label7 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TxtImg = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Tabs = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.pnlImmagini = New System.Windows.Forms.GroupBox
        Me._CmdImg_2 = New System.Windows.Forms.Button
        Me._TxtImg_2 = New System.Windows.Forms.TextBox
        Me._CmdImg_1 = New System.Windows.Forms.Button
        Me._TxtImg_1 = New System.Windows.Forms.TextBox
        Me._CmdImg_0 = New System.Windows.Forms.Button
        Me._TxtImg_0 = New System.Windows.Forms.TextBox
        Me._Label7_2 = New System.Windows.Forms.Label
        Me._Label7_1 = New System.Windows.Forms.Label
        Me._Label7_0 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.pnlFinestra = New System.Windows.Forms.GroupBox
        Me.chkCaricaNomiCom = New System.Windows.Forms.CheckBox
        Me.chkAutoLog = New System.Windows.Forms.CheckBox
        Me.txtFont = New System.Windows.Forms.NumericUpDown
        Me.txtSpaceMsg = New System.Windows.Forms.NumericUpDown
        Me.txtSpace = New System.Windows.Forms.NumericUpDown
        Me.chkMostraReset = New System.Windows.Forms.CheckBox
        Me.chkRowLog = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.pnlStampe = New System.Windows.Forms.GroupBox
        Me.Griglia = New System.Windows.Forms.DataGridView
        Me.colErrore = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMessaggio = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkDeaflympics = New System.Windows.Forms.CheckBox
        Me.chkStampaLudico = New System.Windows.Forms.CheckBox
        Me.udStima = New System.Windows.Forms.NumericUpDown
        Me.chkStimaErrore = New System.Windows.Forms.CheckBox
        Me.chkNonStampareNonTrovata = New System.Windows.Forms.CheckBox
        Me.chkStampaColori = New System.Windows.Forms.CheckBox
        Me.cmdLogoDefault = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtSitoQR = New System.Windows.Forms.TextBox
        Me.chkQR = New System.Windows.Forms.CheckBox
        Me.cmdLogo = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtLogo = New System.Windows.Forms.TextBox
        Me.chkUsaLogo = New System.Windows.Forms.CheckBox
        Me.chkStataMini = New System.Windows.Forms.CheckBox
        Me.tabMessaggi = New System.Windows.Forms.TabPage
        Me.cmdImpostaCarattere = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtMessaggioCustom = New System.Windows.Forms.TextBox
        Me.chkUsaMessaggioCustom = New System.Windows.Forms.CheckBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.pnlStazione = New System.Windows.Forms.GroupBox
        Me.txtCardTest = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkSpegniInChiusura = New System.Windows.Forms.CheckBox
        Me.chkMessaggio = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TabNotifiche = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cmdDefaultBeepPercorso = New System.Windows.Forms.Button
        Me.chkBeepPercorso = New System.Windows.Forms.CheckBox
        Me.cmdSceglieFileBeepPercorso = New System.Windows.Forms.Button
        Me.chkNotificaPercorso = New System.Windows.Forms.CheckBox
        Me.txtFileBeepPercorso = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdSuonoDefault = New System.Windows.Forms.Button
        Me.chkBeepNonTrovata = New System.Windows.Forms.CheckBox
        Me.cmdBeep = New System.Windows.Forms.Button
        Me.chkApriFinestraCardNonTrovata = New System.Windows.Forms.CheckBox
        Me.txtBeep = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkPopopCardNonTrovata = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdDefaultBeepNoleggio = New System.Windows.Forms.Button
        Me.cmdBeepFileNoleggio = New System.Windows.Forms.Button
        Me.txtFileBeepNoleggio = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkBeepNoleggio = New System.Windows.Forms.CheckBox
        Me.chkNotificaNoleggioMsgBox = New System.Windows.Forms.CheckBox
        Me.chkNotificaNoleggioPopup = New System.Windows.Forms.CheckBox
        Me.chkNotificaNoleggioLog = New System.Windows.Forms.CheckBox
        Me.TabWebServer = New System.Windows.Forms.TabPage
        Me.chkBloccaInvioServer = New System.Windows.Forms.CheckBox
        Me.lblEsempio = New System.Windows.Forms.Label
        Me.txtWebServer = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkAbilitaWebServer = New System.Windows.Forms.CheckBox
        Me.TabAltro = New System.Windows.Forms.TabPage
        Me.GroupCSV = New System.Windows.Forms.GroupBox
        Me.chkExportCSV = New System.Windows.Forms.CheckBox
        Me.cmdFileCSV = New System.Windows.Forms.Button
        Me.txtFileCSV = New System.Windows.Forms.TextBox
        Me.lblFileCSV = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.udSincMinuti = New System.Windows.Forms.NumericUpDown
        Me.udSincScarichi = New System.Windows.Forms.NumericUpDown
        Me.optSincTempo = New System.Windows.Forms.RadioButton
        Me.optSincScarichi = New System.Windows.Forms.RadioButton
        Me.optSincDisabilitato = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblLivelli = New System.Windows.Forms.Label
        Me.udLivelliBackup = New System.Windows.Forms.NumericUpDown
        Me.chkAbilitaBackup = New System.Windows.Forms.CheckBox
        CType(Me.CmdImg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtImg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlImmagini.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlFinestra.SuspendLayout()
        CType(Me.txtFont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpaceMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.pnlStampe.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udStima, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMessaggi.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.pnlStazione.SuspendLayout()
        Me.TabNotifiche.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabWebServer.SuspendLayout()
        Me.TabAltro.SuspendLayout()
        Me.GroupCSV.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.udSincMinuti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSincScarichi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.udLivelliBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdDefaultEn
        '
        Me.cmdDefaultEn.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefaultEn.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefaultEn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefaultEn.Image = CType(resources.GetObject("cmdDefaultEn.Image"), System.Drawing.Image)
        Me.cmdDefaultEn.Location = New System.Drawing.Point(499, 213)
        Me.cmdDefaultEn.Name = "cmdDefaultEn"
        Me.cmdDefaultEn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefaultEn.Size = New System.Drawing.Size(38, 26)
        Me.cmdDefaultEn.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.cmdDefaultEn, "Carica Messaggi di Default in Inglese")
        Me.cmdDefaultEn.UseVisualStyleBackColor = False
        Me.cmdDefaultEn.Visible = False
        '
        'cmdDefault
        '
        Me.cmdDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDefault.Image = My.Resources.Resources.it
        Me.cmdDefault.Location = New System.Drawing.Point(499, 16)
        Me.cmdDefault.Name = "cmdDefault"
        Me.cmdDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDefault.Size = New System.Drawing.Size(38, 26)
        Me.cmdDefault.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.cmdDefault, "Carica Messaggi di Default in Italiano")
        Me.cmdDefault.UseVisualStyleBackColor = False
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(475, 282)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(81, 25)
        Me.CmdAnnulla.TabIndex = 11
        Me.CmdAnnulla.Text = "Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(388, 282)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(81, 25)
        Me.CmdOk.TabIndex = 10
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.TabPage1)
        Me.Tabs.Controls.Add(Me.TabPage2)
        Me.Tabs.Controls.Add(Me.TabPage3)
        Me.Tabs.Controls.Add(Me.TabPage5)
        Me.Tabs.Controls.Add(Me.tabMessaggi)
        Me.Tabs.Controls.Add(Me.TabPage4)
        Me.Tabs.Controls.Add(Me.TabNotifiche)
        Me.Tabs.Controls.Add(Me.TabWebServer)
        Me.Tabs.Controls.Add(Me.TabAltro)
        Me.Tabs.Location = New System.Drawing.Point(8, 8)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(552, 268)
        Me.Tabs.TabIndex = 45
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlImmagini)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(544, 242)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Immagini"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlImmagini
        '
        Me.pnlImmagini.BackColor = System.Drawing.SystemColors.Control
        Me.pnlImmagini.Controls.Add(Me._CmdImg_2)
        Me.pnlImmagini.Controls.Add(Me._TxtImg_2)
        Me.pnlImmagini.Controls.Add(Me._CmdImg_1)
        Me.pnlImmagini.Controls.Add(Me._TxtImg_1)
        Me.pnlImmagini.Controls.Add(Me._CmdImg_0)
        Me.pnlImmagini.Controls.Add(Me._TxtImg_0)
        Me.pnlImmagini.Controls.Add(Me._Label7_2)
        Me.pnlImmagini.Controls.Add(Me._Label7_1)
        Me.pnlImmagini.Controls.Add(Me._Label7_0)
        Me.pnlImmagini.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImmagini.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlImmagini.Location = New System.Drawing.Point(3, 3)
        Me.pnlImmagini.Name = "pnlImmagini"
        Me.pnlImmagini.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlImmagini.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlImmagini.Size = New System.Drawing.Size(538, 236)
        Me.pnlImmagini.TabIndex = 1
        Me.pnlImmagini.TabStop = False
        Me.pnlImmagini.Text = "Immagini personalizzate"
        '
        '_CmdImg_2
        '
        Me._CmdImg_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdImg_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdImg_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdImg_2.Location = New System.Drawing.Point(312, 123)
        Me._CmdImg_2.Name = "_CmdImg_2"
        Me._CmdImg_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdImg_2.Size = New System.Drawing.Size(25, 20)
        Me._CmdImg_2.TabIndex = 9
        Me._CmdImg_2.Text = "..."
        Me._CmdImg_2.UseVisualStyleBackColor = False
        '
        '_TxtImg_2
        '
        Me._TxtImg_2.AcceptsReturn = True
        Me._TxtImg_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtImg_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtImg_2.Enabled = False
        Me._TxtImg_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtImg_2.Location = New System.Drawing.Point(16, 123)
        Me._TxtImg_2.MaxLength = 0
        Me._TxtImg_2.Name = "_TxtImg_2"
        Me._TxtImg_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtImg_2.Size = New System.Drawing.Size(290, 20)
        Me._TxtImg_2.TabIndex = 8
        '
        '_CmdImg_1
        '
        Me._CmdImg_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdImg_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdImg_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdImg_1.Location = New System.Drawing.Point(312, 83)
        Me._CmdImg_1.Name = "_CmdImg_1"
        Me._CmdImg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdImg_1.Size = New System.Drawing.Size(25, 20)
        Me._CmdImg_1.TabIndex = 7
        Me._CmdImg_1.Text = "..."
        Me._CmdImg_1.UseVisualStyleBackColor = False
        '
        '_TxtImg_1
        '
        Me._TxtImg_1.AcceptsReturn = True
        Me._TxtImg_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtImg_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtImg_1.Enabled = False
        Me._TxtImg_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtImg_1.Location = New System.Drawing.Point(16, 83)
        Me._TxtImg_1.MaxLength = 0
        Me._TxtImg_1.Name = "_TxtImg_1"
        Me._TxtImg_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtImg_1.Size = New System.Drawing.Size(290, 20)
        Me._TxtImg_1.TabIndex = 6
        '
        '_CmdImg_0
        '
        Me._CmdImg_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdImg_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdImg_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdImg_0.Location = New System.Drawing.Point(312, 43)
        Me._CmdImg_0.Name = "_CmdImg_0"
        Me._CmdImg_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdImg_0.Size = New System.Drawing.Size(25, 20)
        Me._CmdImg_0.TabIndex = 4
        Me._CmdImg_0.Text = "..."
        Me._CmdImg_0.UseVisualStyleBackColor = False
        '
        '_TxtImg_0
        '
        Me._TxtImg_0.AcceptsReturn = True
        Me._TxtImg_0.BackColor = System.Drawing.SystemColors.Window
        Me._TxtImg_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtImg_0.Enabled = False
        Me._TxtImg_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TxtImg_0.Location = New System.Drawing.Point(16, 43)
        Me._TxtImg_0.MaxLength = 0
        Me._TxtImg_0.Name = "_TxtImg_0"
        Me._TxtImg_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtImg_0.Size = New System.Drawing.Size(290, 20)
        Me._TxtImg_0.TabIndex = 3
        '
        '_Label7_2
        '
        Me._Label7_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label7_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_2.Location = New System.Drawing.Point(16, 107)
        Me._Label7_2.Name = "_Label7_2"
        Me._Label7_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_2.Size = New System.Drawing.Size(177, 17)
        Me._Label7_2.TabIndex = 5
        Me._Label7_2.Text = "Immagine ""Rimuovere Si-Card"" "
        '
        '_Label7_1
        '
        Me._Label7_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label7_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_1.Location = New System.Drawing.Point(16, 67)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_1.Size = New System.Drawing.Size(177, 17)
        Me._Label7_1.TabIndex = 2
        Me._Label7_1.Text = "Immagine ""Lettura in corso"" "
        '
        '_Label7_0
        '
        Me._Label7_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label7_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_0.Location = New System.Drawing.Point(16, 27)
        Me._Label7_0.Name = "_Label7_0"
        Me._Label7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_0.Size = New System.Drawing.Size(177, 17)
        Me._Label7_0.TabIndex = 1
        Me._Label7_0.Text = "Immagine ""Inserire Si-Card"" "
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlFinestra)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(544, 242)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Finestra Principale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlFinestra
        '
        Me.pnlFinestra.BackColor = System.Drawing.SystemColors.Control
        Me.pnlFinestra.Controls.Add(Me.chkCaricaNomiCom)
        Me.pnlFinestra.Controls.Add(Me.chkAutoLog)
        Me.pnlFinestra.Controls.Add(Me.txtFont)
        Me.pnlFinestra.Controls.Add(Me.txtSpaceMsg)
        Me.pnlFinestra.Controls.Add(Me.txtSpace)
        Me.pnlFinestra.Controls.Add(Me.chkMostraReset)
        Me.pnlFinestra.Controls.Add(Me.chkRowLog)
        Me.pnlFinestra.Controls.Add(Me.Label5)
        Me.pnlFinestra.Controls.Add(Me.Label4)
        Me.pnlFinestra.Controls.Add(Me.Label3)
        Me.pnlFinestra.Controls.Add(Me.Label2)
        Me.pnlFinestra.Controls.Add(Me.Label1)
        Me.pnlFinestra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFinestra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlFinestra.Location = New System.Drawing.Point(3, 3)
        Me.pnlFinestra.Name = "pnlFinestra"
        Me.pnlFinestra.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlFinestra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlFinestra.Size = New System.Drawing.Size(538, 236)
        Me.pnlFinestra.TabIndex = 14
        Me.pnlFinestra.TabStop = False
        '
        'chkCaricaNomiCom
        '
        Me.chkCaricaNomiCom.AutoSize = True
        Me.chkCaricaNomiCom.Location = New System.Drawing.Point(8, 168)
        Me.chkCaricaNomiCom.Name = "chkCaricaNomiCom"
        Me.chkCaricaNomiCom.Size = New System.Drawing.Size(247, 17)
        Me.chkCaricaNomiCom.TabIndex = 31
        Me.chkCaricaNomiCom.Text = "Carica descrizione porte (disattivare su pc lenti)"
        Me.chkCaricaNomiCom.UseVisualStyleBackColor = True
        '
        'chkAutoLog
        '
        Me.chkAutoLog.AutoSize = True
        Me.chkAutoLog.Location = New System.Drawing.Point(8, 145)
        Me.chkAutoLog.Name = "chkAutoLog"
        Me.chkAutoLog.Size = New System.Drawing.Size(175, 17)
        Me.chkAutoLog.TabIndex = 30
        Me.chkAutoLog.Text = "Salva/Apri file log in automatico"
        Me.chkAutoLog.UseVisualStyleBackColor = True
        '
        'txtFont
        '
        Me.txtFont.Location = New System.Drawing.Point(229, 69)
        Me.txtFont.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.txtFont.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.txtFont.Name = "txtFont"
        Me.txtFont.Size = New System.Drawing.Size(47, 20)
        Me.txtFont.TabIndex = 29
        Me.txtFont.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtFont.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'txtSpaceMsg
        '
        Me.txtSpaceMsg.Location = New System.Drawing.Point(229, 45)
        Me.txtSpaceMsg.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.txtSpaceMsg.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtSpaceMsg.Name = "txtSpaceMsg"
        Me.txtSpaceMsg.Size = New System.Drawing.Size(47, 20)
        Me.txtSpaceMsg.TabIndex = 28
        Me.txtSpaceMsg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSpaceMsg.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'txtSpace
        '
        Me.txtSpace.Location = New System.Drawing.Point(229, 22)
        Me.txtSpace.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.txtSpace.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.txtSpace.Name = "txtSpace"
        Me.txtSpace.Size = New System.Drawing.Size(47, 20)
        Me.txtSpace.TabIndex = 27
        Me.txtSpace.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSpace.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'chkMostraReset
        '
        Me.chkMostraReset.BackColor = System.Drawing.SystemColors.Control
        Me.chkMostraReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMostraReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMostraReset.Location = New System.Drawing.Point(8, 120)
        Me.chkMostraReset.Name = "chkMostraReset"
        Me.chkMostraReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMostraReset.Size = New System.Drawing.Size(316, 18)
        Me.chkMostraReset.TabIndex = 26
        Me.chkMostraReset.Text = "Mostra tasto reset"
        Me.chkMostraReset.UseVisualStyleBackColor = False
        '
        'chkRowLog
        '
        Me.chkRowLog.BackColor = System.Drawing.SystemColors.Control
        Me.chkRowLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRowLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRowLog.Location = New System.Drawing.Point(8, 96)
        Me.chkRowLog.Name = "chkRowLog"
        Me.chkRowLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRowLog.Size = New System.Drawing.Size(342, 18)
        Me.chkRowLog.TabIndex = 25
        Me.chkRowLog.Text = "Scrivi dati si-card su una riga (Finestra Log)"
        Me.chkRowLog.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(185, 17)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Altezza font messaggio:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(241, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Spazio riservato al messaggio:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(279, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "%"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(279, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(25, 17)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "%"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(241, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Spazio riservato all'immagine Semaforo:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pnlStampe)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(544, 242)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Testi Stampe"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pnlStampe
        '
        Me.pnlStampe.BackColor = System.Drawing.SystemColors.Control
        Me.pnlStampe.Controls.Add(Me.cmdDefaultEn)
        Me.pnlStampe.Controls.Add(Me.Griglia)
        Me.pnlStampe.Controls.Add(Me.cmdDefault)
        Me.pnlStampe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStampe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlStampe.Location = New System.Drawing.Point(0, 0)
        Me.pnlStampe.Name = "pnlStampe"
        Me.pnlStampe.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlStampe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlStampe.Size = New System.Drawing.Size(544, 242)
        Me.pnlStampe.TabIndex = 28
        Me.pnlStampe.TabStop = False
        Me.pnlStampe.Text = "Testi stampe"
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colErrore, Me.colMessaggio})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Griglia.Location = New System.Drawing.Point(3, 16)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(490, 223)
        Me.Griglia.TabIndex = 43
        '
        'colErrore
        '
        Me.colErrore.HeaderText = "Chiave"
        Me.colErrore.Name = "colErrore"
        Me.colErrore.ReadOnly = True
        Me.colErrore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colErrore.Width = 70
        '
        'colMessaggio
        '
        Me.colMessaggio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMessaggio.HeaderText = "Messaggio"
        Me.colMessaggio.Name = "colMessaggio"
        Me.colMessaggio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMessaggio.Width = 64
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(544, 242)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Stampe"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkDeaflympics)
        Me.GroupBox3.Controls.Add(Me.chkStampaLudico)
        Me.GroupBox3.Controls.Add(Me.udStima)
        Me.GroupBox3.Controls.Add(Me.chkStimaErrore)
        Me.GroupBox3.Controls.Add(Me.chkNonStampareNonTrovata)
        Me.GroupBox3.Controls.Add(Me.chkStampaColori)
        Me.GroupBox3.Controls.Add(Me.cmdLogoDefault)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtSitoQR)
        Me.GroupBox3.Controls.Add(Me.chkQR)
        Me.GroupBox3.Controls.Add(Me.cmdLogo)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtLogo)
        Me.GroupBox3.Controls.Add(Me.chkUsaLogo)
        Me.GroupBox3.Controls.Add(Me.chkStataMini)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(538, 236)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Stampe"
        '
        'chkDeaflympics
        '
        Me.chkDeaflympics.AutoSize = True
        Me.chkDeaflympics.Location = New System.Drawing.Point(223, 19)
        Me.chkDeaflympics.Name = "chkDeaflympics"
        Me.chkDeaflympics.Size = New System.Drawing.Size(127, 17)
        Me.chkDeaflympics.TabIndex = 62
        Me.chkDeaflympics.Text = "Versione Deaflympics"
        Me.chkDeaflympics.UseVisualStyleBackColor = True
        Me.chkDeaflympics.Visible = False
        '
        'chkStampaLudico
        '
        Me.chkStampaLudico.AutoSize = True
        Me.chkStampaLudico.Location = New System.Drawing.Point(12, 216)
        Me.chkStampaLudico.Name = "chkStampaLudico"
        Me.chkStampaLudico.Size = New System.Drawing.Size(206, 17)
        Me.chkStampaLudico.TabIndex = 61
        Me.chkStampaLudico.Text = "Stampare anche per categorie ludiche"
        Me.chkStampaLudico.UseVisualStyleBackColor = True
        '
        'udStima
        '
        Me.udStima.Location = New System.Drawing.Point(296, 195)
        Me.udStima.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.udStima.Name = "udStima"
        Me.udStima.Size = New System.Drawing.Size(37, 20)
        Me.udStima.TabIndex = 60
        Me.udStima.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udStima.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'chkStimaErrore
        '
        Me.chkStimaErrore.AutoSize = True
        Me.chkStimaErrore.Location = New System.Drawing.Point(12, 196)
        Me.chkStimaErrore.Name = "chkStimaErrore"
        Me.chkStimaErrore.Size = New System.Drawing.Size(357, 17)
        Me.chkStimaErrore.TabIndex = 59
        Me.chkStimaErrore.Text = "Stampa stima errore. Abilita quando ci sono almeno                      atleti."
        Me.chkStimaErrore.UseVisualStyleBackColor = True
        '
        'chkNonStampareNonTrovata
        '
        Me.chkNonStampareNonTrovata.AutoSize = True
        Me.chkNonStampareNonTrovata.Location = New System.Drawing.Point(12, 173)
        Me.chkNonStampareNonTrovata.Name = "chkNonStampareNonTrovata"
        Me.chkNonStampareNonTrovata.Size = New System.Drawing.Size(240, 17)
        Me.chkNonStampareNonTrovata.TabIndex = 58
        Me.chkNonStampareNonTrovata.Text = "Non stampare se non è stata trovata la callero"
        Me.chkNonStampareNonTrovata.UseVisualStyleBackColor = True
        '
        'chkStampaColori
        '
        Me.chkStampaColori.AutoSize = True
        Me.chkStampaColori.Location = New System.Drawing.Point(12, 42)
        Me.chkStampaColori.Name = "chkStampaColori"
        Me.chkStampaColori.Size = New System.Drawing.Size(99, 17)
        Me.chkStampaColori.TabIndex = 51
        Me.chkStampaColori.Text = "Stampa a colori"
        Me.chkStampaColori.UseVisualStyleBackColor = True
        '
        'cmdLogoDefault
        '
        Me.cmdLogoDefault.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLogoDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLogoDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLogoDefault.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLogoDefault.Location = New System.Drawing.Point(433, 88)
        Me.cmdLogoDefault.Name = "cmdLogoDefault"
        Me.cmdLogoDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLogoDefault.Size = New System.Drawing.Size(65, 20)
        Me.cmdLogoDefault.TabIndex = 55
        Me.cmdLogoDefault.Text = "Default"
        Me.cmdLogoDefault.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(15, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Sito"
        '
        'txtSitoQR
        '
        Me.txtSitoQR.Location = New System.Drawing.Point(46, 137)
        Me.txtSitoQR.Name = "txtSitoQR"
        Me.txtSitoQR.Size = New System.Drawing.Size(350, 20)
        Me.txtSitoQR.TabIndex = 57
        '
        'chkQR
        '
        Me.chkQR.AutoSize = True
        Me.chkQR.Location = New System.Drawing.Point(12, 114)
        Me.chkQR.Name = "chkQR"
        Me.chkQR.Size = New System.Drawing.Size(92, 17)
        Me.chkQR.TabIndex = 56
        Me.chkQR.Text = "Usa QR-Code"
        Me.chkQR.UseVisualStyleBackColor = True
        '
        'cmdLogo
        '
        Me.cmdLogo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLogo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLogo.Location = New System.Drawing.Point(402, 88)
        Me.cmdLogo.Name = "cmdLogo"
        Me.cmdLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLogo.Size = New System.Drawing.Size(25, 20)
        Me.cmdLogo.TabIndex = 54
        Me.cmdLogo.Text = "..."
        Me.cmdLogo.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(31, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "Logo"
        '
        'txtLogo
        '
        Me.txtLogo.Enabled = False
        Me.txtLogo.Location = New System.Drawing.Point(46, 88)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(350, 20)
        Me.txtLogo.TabIndex = 53
        '
        'chkUsaLogo
        '
        Me.chkUsaLogo.AutoSize = True
        Me.chkUsaLogo.Location = New System.Drawing.Point(12, 65)
        Me.chkUsaLogo.Name = "chkUsaLogo"
        Me.chkUsaLogo.Size = New System.Drawing.Size(72, 17)
        Me.chkUsaLogo.TabIndex = 52
        Me.chkUsaLogo.Text = "Usa Logo"
        Me.chkUsaLogo.UseVisualStyleBackColor = True
        '
        'chkStataMini
        '
        Me.chkStataMini.AutoSize = True
        Me.chkStataMini.Location = New System.Drawing.Point(12, 19)
        Me.chkStataMini.Name = "chkStataMini"
        Me.chkStataMini.Size = New System.Drawing.Size(189, 17)
        Me.chkStataMini.TabIndex = 50
        Me.chkStataMini.Text = "Usa formato stampa piccola (8 cm)"
        Me.chkStataMini.UseVisualStyleBackColor = True
        '
        'tabMessaggi
        '
        Me.tabMessaggi.Controls.Add(Me.cmdImpostaCarattere)
        Me.tabMessaggi.Controls.Add(Me.Label11)
        Me.tabMessaggi.Controls.Add(Me.txtMessaggioCustom)
        Me.tabMessaggi.Controls.Add(Me.chkUsaMessaggioCustom)
        Me.tabMessaggi.Location = New System.Drawing.Point(4, 22)
        Me.tabMessaggi.Name = "tabMessaggi"
        Me.tabMessaggi.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMessaggi.Size = New System.Drawing.Size(544, 242)
        Me.tabMessaggi.TabIndex = 8
        Me.tabMessaggi.Text = "Messaggio"
        Me.tabMessaggi.UseVisualStyleBackColor = True
        '
        'cmdImpostaCarattere
        '
        Me.cmdImpostaCarattere.Location = New System.Drawing.Point(417, 13)
        Me.cmdImpostaCarattere.Name = "cmdImpostaCarattere"
        Me.cmdImpostaCarattere.Size = New System.Drawing.Size(120, 23)
        Me.cmdImpostaCarattere.TabIndex = 3
        Me.cmdImpostaCarattere.Text = "Imposta Carattere"
        Me.cmdImpostaCarattere.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Messaggio"
        '
        'txtMessaggioCustom
        '
        Me.txtMessaggioCustom.Location = New System.Drawing.Point(16, 64)
        Me.txtMessaggioCustom.Multiline = True
        Me.txtMessaggioCustom.Name = "txtMessaggioCustom"
        Me.txtMessaggioCustom.Size = New System.Drawing.Size(521, 172)
        Me.txtMessaggioCustom.TabIndex = 1
        '
        'chkUsaMessaggioCustom
        '
        Me.chkUsaMessaggioCustom.AutoSize = True
        Me.chkUsaMessaggioCustom.Location = New System.Drawing.Point(16, 13)
        Me.chkUsaMessaggioCustom.Name = "chkUsaMessaggioCustom"
        Me.chkUsaMessaggioCustom.Size = New System.Drawing.Size(187, 17)
        Me.chkUsaMessaggioCustom.TabIndex = 0
        Me.chkUsaMessaggioCustom.Text = "Stampa Messaggio Personalizzato"
        Me.chkUsaMessaggioCustom.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.pnlStazione)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(544, 242)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Stazione"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'pnlStazione
        '
        Me.pnlStazione.BackColor = System.Drawing.SystemColors.Control
        Me.pnlStazione.Controls.Add(Me.txtCardTest)
        Me.pnlStazione.Controls.Add(Me.Label8)
        Me.pnlStazione.Controls.Add(Me.chkSpegniInChiusura)
        Me.pnlStazione.Controls.Add(Me.chkMessaggio)
        Me.pnlStazione.Controls.Add(Me.Label14)
        Me.pnlStazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStazione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlStazione.Location = New System.Drawing.Point(0, 0)
        Me.pnlStazione.Name = "pnlStazione"
        Me.pnlStazione.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlStazione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlStazione.Size = New System.Drawing.Size(544, 242)
        Me.pnlStazione.TabIndex = 45
        Me.pnlStazione.TabStop = False
        '
        'txtCardTest
        '
        Me.txtCardTest.Location = New System.Drawing.Point(135, 166)
        Me.txtCardTest.Name = "txtCardTest"
        Me.txtCardTest.Size = New System.Drawing.Size(100, 20)
        Me.txtCardTest.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(39, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "Card di test"
        '
        'chkSpegniInChiusura
        '
        Me.chkSpegniInChiusura.BackColor = System.Drawing.SystemColors.Control
        Me.chkSpegniInChiusura.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSpegniInChiusura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSpegniInChiusura.Location = New System.Drawing.Point(42, 63)
        Me.chkSpegniInChiusura.Name = "chkSpegniInChiusura"
        Me.chkSpegniInChiusura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSpegniInChiusura.Size = New System.Drawing.Size(270, 25)
        Me.chkSpegniInChiusura.TabIndex = 46
        Me.chkSpegniInChiusura.Text = "Spegni stazione quando si chiude l'applicazione"
        Me.chkSpegniInChiusura.UseVisualStyleBackColor = False
        '
        'chkMessaggio
        '
        Me.chkMessaggio.BackColor = System.Drawing.SystemColors.Control
        Me.chkMessaggio.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMessaggio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMessaggio.Location = New System.Drawing.Point(42, 24)
        Me.chkMessaggio.Name = "chkMessaggio"
        Me.chkMessaggio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMessaggio.Size = New System.Drawing.Size(270, 33)
        Me.chkMessaggio.TabIndex = 45
        Me.chkMessaggio.Text = "Mostra messaggio ""Spegni stazione"" in chiusura"
        Me.chkMessaggio.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(39, 102)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(353, 23)
        Me.Label14.TabIndex = 47
        Me.Label14.Text = "NB: La stazione può essere spenta solo a connessione aperta"
        '
        'TabNotifiche
        '
        Me.TabNotifiche.Controls.Add(Me.GroupBox1)
        Me.TabNotifiche.Location = New System.Drawing.Point(4, 22)
        Me.TabNotifiche.Name = "TabNotifiche"
        Me.TabNotifiche.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNotifiche.Size = New System.Drawing.Size(544, 242)
        Me.TabNotifiche.TabIndex = 4
        Me.TabNotifiche.Text = "Notifiche"
        Me.TabNotifiche.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(538, 236)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdDefaultBeepPercorso)
        Me.GroupBox8.Controls.Add(Me.chkBeepPercorso)
        Me.GroupBox8.Controls.Add(Me.cmdSceglieFileBeepPercorso)
        Me.GroupBox8.Controls.Add(Me.chkNotificaPercorso)
        Me.GroupBox8.Controls.Add(Me.txtFileBeepPercorso)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 160)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(531, 73)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Notifica percorso non trovato"
        '
        'cmdDefaultBeepPercorso
        '
        Me.cmdDefaultBeepPercorso.Location = New System.Drawing.Point(451, 41)
        Me.cmdDefaultBeepPercorso.Name = "cmdDefaultBeepPercorso"
        Me.cmdDefaultBeepPercorso.Size = New System.Drawing.Size(75, 20)
        Me.cmdDefaultBeepPercorso.TabIndex = 5
        Me.cmdDefaultBeepPercorso.Text = "Default"
        Me.cmdDefaultBeepPercorso.UseVisualStyleBackColor = True
        '
        'chkBeepPercorso
        '
        Me.chkBeepPercorso.AutoSize = True
        Me.chkBeepPercorso.Location = New System.Drawing.Point(15, 42)
        Me.chkBeepPercorso.Name = "chkBeepPercorso"
        Me.chkBeepPercorso.Size = New System.Drawing.Size(51, 17)
        Me.chkBeepPercorso.TabIndex = 4
        Me.chkBeepPercorso.Text = "Beep"
        Me.chkBeepPercorso.UseVisualStyleBackColor = True
        '
        'cmdSceglieFileBeepPercorso
        '
        Me.cmdSceglieFileBeepPercorso.Location = New System.Drawing.Point(410, 40)
        Me.cmdSceglieFileBeepPercorso.Name = "cmdSceglieFileBeepPercorso"
        Me.cmdSceglieFileBeepPercorso.Size = New System.Drawing.Size(35, 21)
        Me.cmdSceglieFileBeepPercorso.TabIndex = 4
        Me.cmdSceglieFileBeepPercorso.Text = "..."
        Me.cmdSceglieFileBeepPercorso.UseVisualStyleBackColor = True
        '
        'chkNotificaPercorso
        '
        Me.chkNotificaPercorso.AutoSize = True
        Me.chkNotificaPercorso.Location = New System.Drawing.Point(15, 19)
        Me.chkNotificaPercorso.Name = "chkNotificaPercorso"
        Me.chkNotificaPercorso.Size = New System.Drawing.Size(123, 17)
        Me.chkNotificaPercorso.TabIndex = 2
        Me.chkNotificaPercorso.Text = "Apri finestra modifica"
        Me.chkNotificaPercorso.UseVisualStyleBackColor = True
        '
        'txtFileBeepPercorso
        '
        Me.txtFileBeepPercorso.Enabled = False
        Me.txtFileBeepPercorso.Location = New System.Drawing.Point(140, 41)
        Me.txtFileBeepPercorso.Name = "txtFileBeepPercorso"
        Me.txtFileBeepPercorso.Size = New System.Drawing.Size(264, 20)
        Me.txtFileBeepPercorso.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(84, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "File beep"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdSuonoDefault)
        Me.GroupBox4.Controls.Add(Me.chkBeepNonTrovata)
        Me.GroupBox4.Controls.Add(Me.cmdBeep)
        Me.GroupBox4.Controls.Add(Me.chkApriFinestraCardNonTrovata)
        Me.GroupBox4.Controls.Add(Me.txtBeep)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.chkPopopCardNonTrovata)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 84)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 73)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Notifica card non trovata"
        '
        'cmdSuonoDefault
        '
        Me.cmdSuonoDefault.Location = New System.Drawing.Point(450, 42)
        Me.cmdSuonoDefault.Name = "cmdSuonoDefault"
        Me.cmdSuonoDefault.Size = New System.Drawing.Size(75, 20)
        Me.cmdSuonoDefault.TabIndex = 5
        Me.cmdSuonoDefault.Text = "Default"
        Me.cmdSuonoDefault.UseVisualStyleBackColor = True
        '
        'chkBeepNonTrovata
        '
        Me.chkBeepNonTrovata.AutoSize = True
        Me.chkBeepNonTrovata.Location = New System.Drawing.Point(15, 42)
        Me.chkBeepNonTrovata.Name = "chkBeepNonTrovata"
        Me.chkBeepNonTrovata.Size = New System.Drawing.Size(51, 17)
        Me.chkBeepNonTrovata.TabIndex = 4
        Me.chkBeepNonTrovata.Text = "Beep"
        Me.chkBeepNonTrovata.UseVisualStyleBackColor = True
        '
        'cmdBeep
        '
        Me.cmdBeep.Location = New System.Drawing.Point(409, 41)
        Me.cmdBeep.Name = "cmdBeep"
        Me.cmdBeep.Size = New System.Drawing.Size(35, 21)
        Me.cmdBeep.TabIndex = 4
        Me.cmdBeep.Text = "..."
        Me.cmdBeep.UseVisualStyleBackColor = True
        '
        'chkApriFinestraCardNonTrovata
        '
        Me.chkApriFinestraCardNonTrovata.AutoSize = True
        Me.chkApriFinestraCardNonTrovata.Location = New System.Drawing.Point(15, 19)
        Me.chkApriFinestraCardNonTrovata.Name = "chkApriFinestraCardNonTrovata"
        Me.chkApriFinestraCardNonTrovata.Size = New System.Drawing.Size(123, 17)
        Me.chkApriFinestraCardNonTrovata.TabIndex = 2
        Me.chkApriFinestraCardNonTrovata.Text = "Apri finestra modifica"
        Me.chkApriFinestraCardNonTrovata.UseVisualStyleBackColor = True
        '
        'txtBeep
        '
        Me.txtBeep.Enabled = False
        Me.txtBeep.Location = New System.Drawing.Point(140, 41)
        Me.txtBeep.Name = "txtBeep"
        Me.txtBeep.Size = New System.Drawing.Size(263, 20)
        Me.txtBeep.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(84, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "File beep"
        '
        'chkPopopCardNonTrovata
        '
        Me.chkPopopCardNonTrovata.AutoSize = True
        Me.chkPopopCardNonTrovata.Location = New System.Drawing.Point(161, 19)
        Me.chkPopopCardNonTrovata.Name = "chkPopopCardNonTrovata"
        Me.chkPopopCardNonTrovata.Size = New System.Drawing.Size(142, 17)
        Me.chkPopopCardNonTrovata.TabIndex = 3
        Me.chkPopopCardNonTrovata.Text = "Popup barra applicazioni"
        Me.chkPopopCardNonTrovata.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdDefaultBeepNoleggio)
        Me.GroupBox2.Controls.Add(Me.cmdBeepFileNoleggio)
        Me.GroupBox2.Controls.Add(Me.txtFileBeepNoleggio)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.chkBeepNoleggio)
        Me.GroupBox2.Controls.Add(Me.chkNotificaNoleggioMsgBox)
        Me.GroupBox2.Controls.Add(Me.chkNotificaNoleggioPopup)
        Me.GroupBox2.Controls.Add(Me.chkNotificaNoleggioLog)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 16)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(530, 67)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Notifica ritiro Si-Card a noleggio"
        '
        'cmdDefaultBeepNoleggio
        '
        Me.cmdDefaultBeepNoleggio.Location = New System.Drawing.Point(450, 43)
        Me.cmdDefaultBeepNoleggio.Name = "cmdDefaultBeepNoleggio"
        Me.cmdDefaultBeepNoleggio.Size = New System.Drawing.Size(75, 20)
        Me.cmdDefaultBeepNoleggio.TabIndex = 9
        Me.cmdDefaultBeepNoleggio.Text = "Default"
        Me.cmdDefaultBeepNoleggio.UseVisualStyleBackColor = True
        '
        'cmdBeepFileNoleggio
        '
        Me.cmdBeepFileNoleggio.Location = New System.Drawing.Point(409, 42)
        Me.cmdBeepFileNoleggio.Name = "cmdBeepFileNoleggio"
        Me.cmdBeepFileNoleggio.Size = New System.Drawing.Size(35, 21)
        Me.cmdBeepFileNoleggio.TabIndex = 8
        Me.cmdBeepFileNoleggio.Text = "..."
        Me.cmdBeepFileNoleggio.UseVisualStyleBackColor = True
        '
        'txtFileBeepNoleggio
        '
        Me.txtFileBeepNoleggio.Enabled = False
        Me.txtFileBeepNoleggio.Location = New System.Drawing.Point(140, 41)
        Me.txtFileBeepNoleggio.Name = "txtFileBeepNoleggio"
        Me.txtFileBeepNoleggio.Size = New System.Drawing.Size(263, 20)
        Me.txtFileBeepNoleggio.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(84, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(50, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "File beep"
        '
        'chkBeepNoleggio
        '
        Me.chkBeepNoleggio.AutoSize = True
        Me.chkBeepNoleggio.Location = New System.Drawing.Point(15, 42)
        Me.chkBeepNoleggio.Name = "chkBeepNoleggio"
        Me.chkBeepNoleggio.Size = New System.Drawing.Size(51, 17)
        Me.chkBeepNoleggio.TabIndex = 3
        Me.chkBeepNoleggio.Text = "Beep"
        Me.chkBeepNoleggio.UseVisualStyleBackColor = True
        '
        'chkNotificaNoleggioMsgBox
        '
        Me.chkNotificaNoleggioMsgBox.AutoSize = True
        Me.chkNotificaNoleggioMsgBox.Location = New System.Drawing.Point(319, 19)
        Me.chkNotificaNoleggioMsgBox.Name = "chkNotificaNoleggioMsgBox"
        Me.chkNotificaNoleggioMsgBox.Size = New System.Drawing.Size(116, 17)
        Me.chkNotificaNoleggioMsgBox.TabIndex = 2
        Me.chkNotificaNoleggioMsgBox.Text = "Finestra messaggio"
        Me.chkNotificaNoleggioMsgBox.UseVisualStyleBackColor = True
        '
        'chkNotificaNoleggioPopup
        '
        Me.chkNotificaNoleggioPopup.AutoSize = True
        Me.chkNotificaNoleggioPopup.Location = New System.Drawing.Point(161, 19)
        Me.chkNotificaNoleggioPopup.Name = "chkNotificaNoleggioPopup"
        Me.chkNotificaNoleggioPopup.Size = New System.Drawing.Size(142, 17)
        Me.chkNotificaNoleggioPopup.TabIndex = 1
        Me.chkNotificaNoleggioPopup.Text = "Popup barra applicazioni"
        Me.chkNotificaNoleggioPopup.UseVisualStyleBackColor = True
        '
        'chkNotificaNoleggioLog
        '
        Me.chkNotificaNoleggioLog.AutoSize = True
        Me.chkNotificaNoleggioLog.Location = New System.Drawing.Point(15, 19)
        Me.chkNotificaNoleggioLog.Name = "chkNotificaNoleggioLog"
        Me.chkNotificaNoleggioLog.Size = New System.Drawing.Size(90, 17)
        Me.chkNotificaNoleggioLog.TabIndex = 0
        Me.chkNotificaNoleggioLog.Text = "Scrivi nei Log"
        Me.chkNotificaNoleggioLog.UseVisualStyleBackColor = True
        '
        'TabWebServer
        '
        Me.TabWebServer.Controls.Add(Me.chkBloccaInvioServer)
        Me.TabWebServer.Controls.Add(Me.lblEsempio)
        Me.TabWebServer.Controls.Add(Me.txtWebServer)
        Me.TabWebServer.Controls.Add(Me.Label13)
        Me.TabWebServer.Controls.Add(Me.chkAbilitaWebServer)
        Me.TabWebServer.Location = New System.Drawing.Point(4, 22)
        Me.TabWebServer.Name = "TabWebServer"
        Me.TabWebServer.Size = New System.Drawing.Size(544, 242)
        Me.TabWebServer.TabIndex = 6
        Me.TabWebServer.Text = "Server"
        Me.TabWebServer.UseVisualStyleBackColor = True
        '
        'chkBloccaInvioServer
        '
        Me.chkBloccaInvioServer.Location = New System.Drawing.Point(35, 104)
        Me.chkBloccaInvioServer.Name = "chkBloccaInvioServer"
        Me.chkBloccaInvioServer.Size = New System.Drawing.Size(401, 42)
        Me.chkBloccaInvioServer.TabIndex = 12
        Me.chkBloccaInvioServer.Text = "Blocca invio dati in caso di errore (Occore ripristinare l'invio dati manualmente" & _
            " quando il server ritornerà disponibile)"
        Me.chkBloccaInvioServer.UseVisualStyleBackColor = True
        '
        'lblEsempio
        '
        Me.lblEsempio.AutoSize = True
        Me.lblEsempio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEsempio.Location = New System.Drawing.Point(172, 64)
        Me.lblEsempio.Name = "lblEsempio"
        Me.lblEsempio.Size = New System.Drawing.Size(173, 13)
        Me.lblEsempio.TabIndex = 11
        Me.lblEsempio.Text = "Esempio: http://192.168.0.1:8080/"
        '
        'txtWebServer
        '
        Me.txtWebServer.Location = New System.Drawing.Point(175, 41)
        Me.txtWebServer.Name = "txtWebServer"
        Me.txtWebServer.Size = New System.Drawing.Size(261, 20)
        Me.txtWebServer.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(50, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Indirizzo Web Server"
        '
        'chkAbilitaWebServer
        '
        Me.chkAbilitaWebServer.AutoSize = True
        Me.chkAbilitaWebServer.Location = New System.Drawing.Point(35, 20)
        Me.chkAbilitaWebServer.Name = "chkAbilitaWebServer"
        Me.chkAbilitaWebServer.Size = New System.Drawing.Size(137, 17)
        Me.chkAbilitaWebServer.TabIndex = 8
        Me.chkAbilitaWebServer.Text = "Invia dati al WebServer"
        Me.chkAbilitaWebServer.UseVisualStyleBackColor = True
        '
        'TabAltro
        '
        Me.TabAltro.Controls.Add(Me.GroupCSV)
        Me.TabAltro.Controls.Add(Me.GroupBox6)
        Me.TabAltro.Controls.Add(Me.GroupBox5)
        Me.TabAltro.Location = New System.Drawing.Point(4, 22)
        Me.TabAltro.Name = "TabAltro"
        Me.TabAltro.Size = New System.Drawing.Size(544, 242)
        Me.TabAltro.TabIndex = 7
        Me.TabAltro.Text = "Altro"
        Me.TabAltro.UseVisualStyleBackColor = True
        '
        'GroupCSV
        '
        Me.GroupCSV.Controls.Add(Me.chkExportCSV)
        Me.GroupCSV.Controls.Add(Me.cmdFileCSV)
        Me.GroupCSV.Controls.Add(Me.txtFileCSV)
        Me.GroupCSV.Controls.Add(Me.lblFileCSV)
        Me.GroupCSV.Location = New System.Drawing.Point(225, 13)
        Me.GroupCSV.Name = "GroupCSV"
        Me.GroupCSV.Size = New System.Drawing.Size(306, 94)
        Me.GroupCSV.TabIndex = 6
        Me.GroupCSV.TabStop = False
        Me.GroupCSV.Text = "File CSV"
        Me.GroupCSV.Visible = False
        '
        'chkExportCSV
        '
        Me.chkExportCSV.AutoSize = True
        Me.chkExportCSV.Location = New System.Drawing.Point(17, 21)
        Me.chkExportCSV.Name = "chkExportCSV"
        Me.chkExportCSV.Size = New System.Drawing.Size(54, 17)
        Me.chkExportCSV.TabIndex = 2
        Me.chkExportCSV.Text = "Abilita"
        Me.chkExportCSV.UseVisualStyleBackColor = True
        '
        'cmdFileCSV
        '
        Me.cmdFileCSV.Location = New System.Drawing.Point(271, 61)
        Me.cmdFileCSV.Name = "cmdFileCSV"
        Me.cmdFileCSV.Size = New System.Drawing.Size(29, 23)
        Me.cmdFileCSV.TabIndex = 5
        Me.cmdFileCSV.Text = "..."
        Me.cmdFileCSV.UseVisualStyleBackColor = True
        '
        'txtFileCSV
        '
        Me.txtFileCSV.Location = New System.Drawing.Point(6, 63)
        Me.txtFileCSV.Name = "txtFileCSV"
        Me.txtFileCSV.Size = New System.Drawing.Size(259, 20)
        Me.txtFileCSV.TabIndex = 3
        '
        'lblFileCSV
        '
        Me.lblFileCSV.AutoSize = True
        Me.lblFileCSV.Location = New System.Drawing.Point(6, 45)
        Me.lblFileCSV.Name = "lblFileCSV"
        Me.lblFileCSV.Size = New System.Drawing.Size(23, 13)
        Me.lblFileCSV.TabIndex = 4
        Me.lblFileCSV.Text = "File"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.udSincMinuti)
        Me.GroupBox6.Controls.Add(Me.udSincScarichi)
        Me.GroupBox6.Controls.Add(Me.optSincTempo)
        Me.GroupBox6.Controls.Add(Me.optSincScarichi)
        Me.GroupBox6.Controls.Add(Me.optSincDisabilitato)
        Me.GroupBox6.Location = New System.Drawing.Point(15, 98)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(204, 100)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Sincronizzazione file gara"
        '
        'udSincMinuti
        '
        Me.udSincMinuti.Location = New System.Drawing.Point(60, 66)
        Me.udSincMinuti.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.udSincMinuti.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udSincMinuti.Name = "udSincMinuti"
        Me.udSincMinuti.Size = New System.Drawing.Size(41, 20)
        Me.udSincMinuti.TabIndex = 4
        Me.udSincMinuti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udSincMinuti.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'udSincScarichi
        '
        Me.udSincScarichi.Location = New System.Drawing.Point(60, 43)
        Me.udSincScarichi.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udSincScarichi.Name = "udSincScarichi"
        Me.udSincScarichi.Size = New System.Drawing.Size(41, 20)
        Me.udSincScarichi.TabIndex = 2
        Me.udSincScarichi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udSincScarichi.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'optSincTempo
        '
        Me.optSincTempo.AutoSize = True
        Me.optSincTempo.Location = New System.Drawing.Point(10, 66)
        Me.optSincTempo.Name = "optSincTempo"
        Me.optSincTempo.Size = New System.Drawing.Size(138, 17)
        Me.optSincTempo.TabIndex = 3
        Me.optSincTempo.TabStop = True
        Me.optSincTempo.Text = "Ogni                     Minuti"
        Me.optSincTempo.UseVisualStyleBackColor = True
        '
        'optSincScarichi
        '
        Me.optSincScarichi.AutoSize = True
        Me.optSincScarichi.Location = New System.Drawing.Point(10, 43)
        Me.optSincScarichi.Name = "optSincScarichi"
        Me.optSincScarichi.Size = New System.Drawing.Size(149, 17)
        Me.optSincScarichi.TabIndex = 1
        Me.optSincScarichi.TabStop = True
        Me.optSincScarichi.Text = "Dopo                    Scarichi"
        Me.optSincScarichi.UseVisualStyleBackColor = True
        '
        'optSincDisabilitato
        '
        Me.optSincDisabilitato.AutoSize = True
        Me.optSincDisabilitato.Location = New System.Drawing.Point(10, 20)
        Me.optSincDisabilitato.Name = "optSincDisabilitato"
        Me.optSincDisabilitato.Size = New System.Drawing.Size(66, 17)
        Me.optSincDisabilitato.TabIndex = 0
        Me.optSincDisabilitato.TabStop = True
        Me.optSincDisabilitato.Text = "Manuale"
        Me.optSincDisabilitato.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblLivelli)
        Me.GroupBox5.Controls.Add(Me.udLivelliBackup)
        Me.GroupBox5.Controls.Add(Me.chkAbilitaBackup)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(204, 78)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Backup"
        '
        'lblLivelli
        '
        Me.lblLivelli.AutoSize = True
        Me.lblLivelli.Location = New System.Drawing.Point(7, 44)
        Me.lblLivelli.Name = "lblLivelli"
        Me.lblLivelli.Size = New System.Drawing.Size(33, 13)
        Me.lblLivelli.TabIndex = 2
        Me.lblLivelli.Text = "Livelli"
        '
        'udLivelliBackup
        '
        Me.udLivelliBackup.Location = New System.Drawing.Point(60, 42)
        Me.udLivelliBackup.Name = "udLivelliBackup"
        Me.udLivelliBackup.Size = New System.Drawing.Size(50, 20)
        Me.udLivelliBackup.TabIndex = 1
        Me.udLivelliBackup.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAbilitaBackup
        '
        Me.chkAbilitaBackup.AutoSize = True
        Me.chkAbilitaBackup.Location = New System.Drawing.Point(7, 20)
        Me.chkAbilitaBackup.Name = "chkAbilitaBackup"
        Me.chkAbilitaBackup.Size = New System.Drawing.Size(94, 17)
        Me.chkAbilitaBackup.TabIndex = 0
        Me.chkAbilitaBackup.Text = "Abilita Backup"
        Me.chkAbilitaBackup.UseVisualStyleBackColor = True
        '
        'FrmPersonalizza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(561, 314)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.CmdOk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPersonalizza"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Personalizza"
        CType(Me.CmdImg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtImg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.pnlImmagini.ResumeLayout(False)
        Me.pnlImmagini.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.pnlFinestra.ResumeLayout(False)
        Me.pnlFinestra.PerformLayout()
        CType(Me.txtFont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpaceMsg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSpace, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.pnlStampe.ResumeLayout(False)
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udStima, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMessaggi.ResumeLayout(False)
        Me.tabMessaggi.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.pnlStazione.ResumeLayout(False)
        Me.pnlStazione.PerformLayout()
        Me.TabNotifiche.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabWebServer.ResumeLayout(False)
        Me.TabWebServer.PerformLayout()
        Me.TabAltro.ResumeLayout(False)
        Me.GroupCSV.ResumeLayout(False)
        Me.GroupCSV.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.udSincMinuti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSincScarichi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.udLivelliBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents pnlImmagini As System.Windows.Forms.GroupBox
    Public WithEvents _CmdImg_2 As System.Windows.Forms.Button
    Public WithEvents _TxtImg_2 As System.Windows.Forms.TextBox
    Public WithEvents _CmdImg_1 As System.Windows.Forms.Button
    Public WithEvents _TxtImg_1 As System.Windows.Forms.TextBox
    Public WithEvents _CmdImg_0 As System.Windows.Forms.Button
    Public WithEvents _TxtImg_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label7_2 As System.Windows.Forms.Label
    Public WithEvents _Label7_1 As System.Windows.Forms.Label
    Public WithEvents _Label7_0 As System.Windows.Forms.Label
    Public WithEvents pnlFinestra As System.Windows.Forms.GroupBox
    Public WithEvents chkMostraReset As System.Windows.Forms.CheckBox
    Public WithEvents chkRowLog As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents pnlStazione As System.Windows.Forms.GroupBox
    Public WithEvents chkSpegniInChiusura As System.Windows.Forms.CheckBox
    Public WithEvents chkMessaggio As System.Windows.Forms.CheckBox
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSpace As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtFont As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSpaceMsg As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabNotifiche As System.Windows.Forms.TabPage
    Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkNotificaNoleggioMsgBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotificaNoleggioPopup As System.Windows.Forms.CheckBox
    Friend WithEvents chkNotificaNoleggioLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoLog As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents chkUsaLogo As System.Windows.Forms.CheckBox
    Friend WithEvents chkStataMini As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents cmdLogo As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSitoQR As System.Windows.Forms.TextBox
    Friend WithEvents chkQR As System.Windows.Forms.CheckBox
    Public WithEvents cmdLogoDefault As System.Windows.Forms.Button
    Public WithEvents pnlStampe As System.Windows.Forms.GroupBox
    Public WithEvents cmdDefault As System.Windows.Forms.Button
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents colErrore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMessaggio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkStampaColori As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPopopCardNonTrovata As System.Windows.Forms.CheckBox
    Friend WithEvents chkApriFinestraCardNonTrovata As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkBeepNonTrovata As System.Windows.Forms.CheckBox
    Friend WithEvents chkBeepNoleggio As System.Windows.Forms.CheckBox
    Friend WithEvents cmdBeep As System.Windows.Forms.Button
    Friend WithEvents txtBeep As System.Windows.Forms.TextBox
    Friend WithEvents cmdSuonoDefault As System.Windows.Forms.Button
    Friend WithEvents chkNonStampareNonTrovata As System.Windows.Forms.CheckBox
    Public WithEvents cmdDefaultEn As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCardTest As System.Windows.Forms.TextBox
    Friend WithEvents TabWebServer As System.Windows.Forms.TabPage
    Friend WithEvents lblEsempio As System.Windows.Forms.Label
    Friend WithEvents txtWebServer As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkAbilitaWebServer As System.Windows.Forms.CheckBox
    Friend WithEvents TabAltro As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents optSincDisabilitato As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblLivelli As System.Windows.Forms.Label
    Friend WithEvents udLivelliBackup As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAbilitaBackup As System.Windows.Forms.CheckBox
    Friend WithEvents optSincTempo As System.Windows.Forms.RadioButton
    Friend WithEvents optSincScarichi As System.Windows.Forms.RadioButton
    Friend WithEvents udSincMinuti As System.Windows.Forms.NumericUpDown
    Friend WithEvents udSincScarichi As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkStimaErrore As System.Windows.Forms.CheckBox
    Friend WithEvents udStima As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkStampaLudico As System.Windows.Forms.CheckBox
    Friend WithEvents chkBloccaInvioServer As System.Windows.Forms.CheckBox
    Friend WithEvents chkCaricaNomiCom As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDefaultBeepPercorso As System.Windows.Forms.Button
    Friend WithEvents chkBeepPercorso As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSceglieFileBeepPercorso As System.Windows.Forms.Button
    Friend WithEvents chkNotificaPercorso As System.Windows.Forms.CheckBox
    Friend WithEvents txtFileBeepPercorso As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmdDefaultBeepNoleggio As System.Windows.Forms.Button
    Friend WithEvents cmdBeepFileNoleggio As System.Windows.Forms.Button
    Friend WithEvents txtFileBeepNoleggio As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tabMessaggi As System.Windows.Forms.TabPage
    Friend WithEvents chkUsaMessaggioCustom As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMessaggioCustom As System.Windows.Forms.TextBox
    Friend WithEvents cmdImpostaCarattere As System.Windows.Forms.Button
    Friend WithEvents chkDeaflympics As System.Windows.Forms.CheckBox
    Friend WithEvents txtFileCSV As System.Windows.Forms.TextBox
    Friend WithEvents chkExportCSV As System.Windows.Forms.CheckBox
    Friend WithEvents lblFileCSV As System.Windows.Forms.Label
    Friend WithEvents GroupCSV As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFileCSV As System.Windows.Forms.Button
#End Region

End Class
