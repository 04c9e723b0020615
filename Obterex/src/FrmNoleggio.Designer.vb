<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNoleggio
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
	Public WithEvents chkNoleggio3 As System.Windows.Forms.CheckBox
	Public WithEvents txtNoleggio3 As System.Windows.Forms.TextBox
	Public WithEvents _Label3_2 As System.Windows.Forms.Label
	Public WithEvents CartellaNoleggio3 As System.Windows.Forms.GroupBox
	Public WithEvents chkNoleggio2 As System.Windows.Forms.CheckBox
	Public WithEvents txtNoleggio2 As System.Windows.Forms.TextBox
	Public WithEvents _Label3_1 As System.Windows.Forms.Label
	Public WithEvents CartellaNoleggio2 As System.Windows.Forms.GroupBox
	Public WithEvents chkNoleggio1 As System.Windows.Forms.CheckBox
	Public WithEvents txtNoleggio1 As System.Windows.Forms.TextBox
	Public WithEvents _Label3_0 As System.Windows.Forms.Label
	Public WithEvents CartellaNoleggio1 As System.Windows.Forms.GroupBox
	Public WithEvents lblEuro0 As System.Windows.Forms.Label
	Public WithEvents CartellaNoleggio0 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmNoleggio))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdAnnulla = New System.Windows.Forms.Button()
		Me.CmdOk = New System.Windows.Forms.Button()
		Me.chkNoleggio3 = New System.Windows.Forms.CheckBox()
		Me.CartellaNoleggio3 = New System.Windows.Forms.GroupBox()
		Me.udCent3 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.udEuro3 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.lblEuro3 = New System.Windows.Forms.Label()
		Me.txtNoleggio3 = New System.Windows.Forms.TextBox()
		Me._Label3_2 = New System.Windows.Forms.Label()
		Me.chkNoleggio2 = New System.Windows.Forms.CheckBox()
		Me.CartellaNoleggio2 = New System.Windows.Forms.GroupBox()
		Me.udCent2 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.udEuro2 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.lblEuro2 = New System.Windows.Forms.Label()
		Me.txtNoleggio2 = New System.Windows.Forms.TextBox()
		Me._Label3_1 = New System.Windows.Forms.Label()
		Me.chkNoleggio1 = New System.Windows.Forms.CheckBox()
		Me.CartellaNoleggio1 = New System.Windows.Forms.GroupBox()
		Me.udCent1 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.udEuro1 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.lblEuro1 = New System.Windows.Forms.Label()
		Me.txtNoleggio1 = New System.Windows.Forms.TextBox()
		Me._Label3_0 = New System.Windows.Forms.Label()
		Me.CartellaNoleggio0 = New System.Windows.Forms.GroupBox()
		Me.udCent0 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.udEuro0 = New DevAge.Windows.Forms.DevAgeNumericUpDown()
		Me.lblEuro0 = New System.Windows.Forms.Label()
		Me.optMeno1 = New System.Windows.Forms.RadioButton()
		Me.optPiu1 = New System.Windows.Forms.RadioButton()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.optMeno2 = New System.Windows.Forms.RadioButton()
		Me.optPiu2 = New System.Windows.Forms.RadioButton()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.optMeno3 = New System.Windows.Forms.RadioButton()
		Me.optPiu3 = New System.Windows.Forms.RadioButton()
		Me.CartellaNoleggio3.SuspendLayout()
		CType(Me.udCent3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udEuro3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CartellaNoleggio2.SuspendLayout()
		CType(Me.udCent2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udEuro2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CartellaNoleggio1.SuspendLayout()
		CType(Me.udCent1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udEuro1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CartellaNoleggio0.SuspendLayout()
		CType(Me.udCent0, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.udEuro0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CmdAnnulla
		'
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(120, 344)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(81, 25)
		Me.CmdAnnulla.TabIndex = 40
		Me.CmdAnnulla.Text = "Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		'
		'CmdOk
		'
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(16, 344)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(81, 25)
		Me.CmdOk.TabIndex = 39
		Me.CmdOk.Text = "Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		'
		'chkNoleggio3
		'
		Me.chkNoleggio3.BackColor = System.Drawing.SystemColors.Control
		Me.chkNoleggio3.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoleggio3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNoleggio3.Location = New System.Drawing.Point(8, 255)
		Me.chkNoleggio3.Name = "chkNoleggio3"
		Me.chkNoleggio3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoleggio3.Size = New System.Drawing.Size(137, 18)
		Me.chkNoleggio3.TabIndex = 38
		Me.chkNoleggio3.Text = "Abilita Noleggio 3"
		Me.chkNoleggio3.UseVisualStyleBackColor = False
		'
		'CartellaNoleggio3
		'
		Me.CartellaNoleggio3.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaNoleggio3.Controls.Add(Me.optMeno3)
		Me.CartellaNoleggio3.Controls.Add(Me.optPiu3)
		Me.CartellaNoleggio3.Controls.Add(Me.udCent3)
		Me.CartellaNoleggio3.Controls.Add(Me.udEuro3)
		Me.CartellaNoleggio3.Controls.Add(Me.lblEuro3)
		Me.CartellaNoleggio3.Controls.Add(Me.txtNoleggio3)
		Me.CartellaNoleggio3.Controls.Add(Me._Label3_2)
		Me.CartellaNoleggio3.Controls.Add(Me.Label5)
		Me.CartellaNoleggio3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaNoleggio3.Location = New System.Drawing.Point(8, 272)
		Me.CartellaNoleggio3.Name = "CartellaNoleggio3"
		Me.CartellaNoleggio3.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaNoleggio3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaNoleggio3.Size = New System.Drawing.Size(229, 65)
		Me.CartellaNoleggio3.TabIndex = 29
		Me.CartellaNoleggio3.TabStop = False
		Me.CartellaNoleggio3.Text = "Noleggio 3"
		'
		'udCent3
		'
		Me.udCent3.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		Me.udCent3.Location = New System.Drawing.Point(183, 39)
		Me.udCent3.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
		Me.udCent3.Name = "udCent3"
		Me.udCent3.Size = New System.Drawing.Size(42, 20)
		Me.udCent3.TabIndex = 5
		Me.udCent3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'udEuro3
		'
		Me.udEuro3.Location = New System.Drawing.Point(121, 39)
		Me.udEuro3.Name = "udEuro3"
		Me.udEuro3.Size = New System.Drawing.Size(42, 20)
		Me.udEuro3.TabIndex = 4
		Me.udEuro3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblEuro3
		'
		Me.lblEuro3.AutoSize = True
		Me.lblEuro3.BackColor = System.Drawing.SystemColors.Control
		Me.lblEuro3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEuro3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEuro3.Location = New System.Drawing.Point(104, 42)
		Me.lblEuro3.Name = "lblEuro3"
		Me.lblEuro3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEuro3.Size = New System.Drawing.Size(13, 13)
		Me.lblEuro3.TabIndex = 36
		Me.lblEuro3.Text = "€"
		'
		'txtNoleggio3
		'
		Me.txtNoleggio3.AcceptsReturn = True
		Me.txtNoleggio3.BackColor = System.Drawing.SystemColors.Window
		Me.txtNoleggio3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNoleggio3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNoleggio3.Location = New System.Drawing.Point(72, 13)
		Me.txtNoleggio3.MaxLength = 15
		Me.txtNoleggio3.Name = "txtNoleggio3"
		Me.txtNoleggio3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNoleggio3.Size = New System.Drawing.Size(153, 20)
		Me.txtNoleggio3.TabIndex = 1
		'
		'_Label3_2
		'
		Me._Label3_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_2.Location = New System.Drawing.Point(8, 16)
		Me._Label3_2.Name = "_Label3_2"
		Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_2.Size = New System.Drawing.Size(69, 19)
		Me._Label3_2.TabIndex = 35
		Me._Label3_2.Text = "Descrizione"
		'
		'chkNoleggio2
		'
		Me.chkNoleggio2.BackColor = System.Drawing.SystemColors.Control
		Me.chkNoleggio2.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoleggio2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNoleggio2.Location = New System.Drawing.Point(8, 168)
		Me.chkNoleggio2.Name = "chkNoleggio2"
		Me.chkNoleggio2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoleggio2.Size = New System.Drawing.Size(113, 17)
		Me.chkNoleggio2.TabIndex = 28
		Me.chkNoleggio2.Text = "Abilita Noleggio 2"
		Me.chkNoleggio2.UseVisualStyleBackColor = False
		'
		'CartellaNoleggio2
		'
		Me.CartellaNoleggio2.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaNoleggio2.Controls.Add(Me.optMeno2)
		Me.CartellaNoleggio2.Controls.Add(Me.optPiu2)
		Me.CartellaNoleggio2.Controls.Add(Me.udCent2)
		Me.CartellaNoleggio2.Controls.Add(Me.udEuro2)
		Me.CartellaNoleggio2.Controls.Add(Me.lblEuro2)
		Me.CartellaNoleggio2.Controls.Add(Me.txtNoleggio2)
		Me.CartellaNoleggio2.Controls.Add(Me._Label3_1)
		Me.CartellaNoleggio2.Controls.Add(Me.Label3)
		Me.CartellaNoleggio2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaNoleggio2.Location = New System.Drawing.Point(8, 184)
		Me.CartellaNoleggio2.Name = "CartellaNoleggio2"
		Me.CartellaNoleggio2.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaNoleggio2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaNoleggio2.Size = New System.Drawing.Size(229, 65)
		Me.CartellaNoleggio2.TabIndex = 19
		Me.CartellaNoleggio2.TabStop = False
		Me.CartellaNoleggio2.Text = "Noleggio 2"
		'
		'udCent2
		'
		Me.udCent2.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		Me.udCent2.Location = New System.Drawing.Point(183, 39)
		Me.udCent2.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
		Me.udCent2.Name = "udCent2"
		Me.udCent2.Size = New System.Drawing.Size(42, 20)
		Me.udCent2.TabIndex = 5
		Me.udCent2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'udEuro2
		'
		Me.udEuro2.Location = New System.Drawing.Point(123, 39)
		Me.udEuro2.Name = "udEuro2"
		Me.udEuro2.Size = New System.Drawing.Size(42, 20)
		Me.udEuro2.TabIndex = 4
		Me.udEuro2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblEuro2
		'
		Me.lblEuro2.AutoSize = True
		Me.lblEuro2.BackColor = System.Drawing.SystemColors.Control
		Me.lblEuro2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEuro2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEuro2.Location = New System.Drawing.Point(104, 43)
		Me.lblEuro2.Name = "lblEuro2"
		Me.lblEuro2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEuro2.Size = New System.Drawing.Size(13, 13)
		Me.lblEuro2.TabIndex = 26
		Me.lblEuro2.Text = "€"
		'
		'txtNoleggio2
		'
		Me.txtNoleggio2.AcceptsReturn = True
		Me.txtNoleggio2.BackColor = System.Drawing.SystemColors.Window
		Me.txtNoleggio2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNoleggio2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNoleggio2.Location = New System.Drawing.Point(72, 16)
		Me.txtNoleggio2.MaxLength = 15
		Me.txtNoleggio2.Name = "txtNoleggio2"
		Me.txtNoleggio2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNoleggio2.Size = New System.Drawing.Size(153, 20)
		Me.txtNoleggio2.TabIndex = 1
		'
		'_Label3_1
		'
		Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_1.Location = New System.Drawing.Point(8, 16)
		Me._Label3_1.Name = "_Label3_1"
		Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_1.Size = New System.Drawing.Size(69, 19)
		Me._Label3_1.TabIndex = 25
		Me._Label3_1.Text = "Descrizione"
		'
		'chkNoleggio1
		'
		Me.chkNoleggio1.BackColor = System.Drawing.SystemColors.Control
		Me.chkNoleggio1.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkNoleggio1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkNoleggio1.Location = New System.Drawing.Point(8, 80)
		Me.chkNoleggio1.Name = "chkNoleggio1"
		Me.chkNoleggio1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkNoleggio1.Size = New System.Drawing.Size(113, 17)
		Me.chkNoleggio1.TabIndex = 18
		Me.chkNoleggio1.Text = "Abilita Noleggio 1"
		Me.chkNoleggio1.UseVisualStyleBackColor = False
		'
		'CartellaNoleggio1
		'
		Me.CartellaNoleggio1.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaNoleggio1.Controls.Add(Me.optMeno1)
		Me.CartellaNoleggio1.Controls.Add(Me.optPiu1)
		Me.CartellaNoleggio1.Controls.Add(Me.udCent1)
		Me.CartellaNoleggio1.Controls.Add(Me.udEuro1)
		Me.CartellaNoleggio1.Controls.Add(Me.lblEuro1)
		Me.CartellaNoleggio1.Controls.Add(Me.txtNoleggio1)
		Me.CartellaNoleggio1.Controls.Add(Me._Label3_0)
		Me.CartellaNoleggio1.Controls.Add(Me.Label1)
		Me.CartellaNoleggio1.Controls.Add(Me.Label4)
		Me.CartellaNoleggio1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaNoleggio1.Location = New System.Drawing.Point(8, 96)
		Me.CartellaNoleggio1.Name = "CartellaNoleggio1"
		Me.CartellaNoleggio1.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaNoleggio1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaNoleggio1.Size = New System.Drawing.Size(229, 65)
		Me.CartellaNoleggio1.TabIndex = 8
		Me.CartellaNoleggio1.TabStop = False
		Me.CartellaNoleggio1.Text = "Noleggio 1"
		'
		'udCent1
		'
		Me.udCent1.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		Me.udCent1.Location = New System.Drawing.Point(183, 39)
		Me.udCent1.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
		Me.udCent1.Name = "udCent1"
		Me.udCent1.Size = New System.Drawing.Size(42, 20)
		Me.udCent1.TabIndex = 5
		Me.udCent1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'udEuro1
		'
		Me.udEuro1.Location = New System.Drawing.Point(123, 39)
		Me.udEuro1.Name = "udEuro1"
		Me.udEuro1.Size = New System.Drawing.Size(42, 20)
		Me.udEuro1.TabIndex = 4
		Me.udEuro1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(145, 32)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(18, 25)
		Me.Label1.TabIndex = 19
		Me.Label1.Text = "."
		'
		'lblEuro1
		'
		Me.lblEuro1.AutoSize = True
		Me.lblEuro1.BackColor = System.Drawing.SystemColors.Control
		Me.lblEuro1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEuro1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEuro1.Location = New System.Drawing.Point(104, 42)
		Me.lblEuro1.Name = "lblEuro1"
		Me.lblEuro1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEuro1.Size = New System.Drawing.Size(13, 13)
		Me.lblEuro1.TabIndex = 18
		Me.lblEuro1.Text = "€"
		'
		'txtNoleggio1
		'
		Me.txtNoleggio1.AcceptsReturn = True
		Me.txtNoleggio1.BackColor = System.Drawing.SystemColors.Window
		Me.txtNoleggio1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNoleggio1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNoleggio1.Location = New System.Drawing.Point(71, 13)
		Me.txtNoleggio1.MaxLength = 15
		Me.txtNoleggio1.Name = "txtNoleggio1"
		Me.txtNoleggio1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNoleggio1.Size = New System.Drawing.Size(154, 20)
		Me.txtNoleggio1.TabIndex = 1
		'
		'_Label3_0
		'
		Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label3_0.Location = New System.Drawing.Point(8, 16)
		Me._Label3_0.Name = "_Label3_0"
		Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label3_0.Size = New System.Drawing.Size(81, 17)
		Me._Label3_0.TabIndex = 15
		Me._Label3_0.Text = "Descrizione"
		'
		'CartellaNoleggio0
		'
		Me.CartellaNoleggio0.BackColor = System.Drawing.SystemColors.Control
		Me.CartellaNoleggio0.Controls.Add(Me.udCent0)
		Me.CartellaNoleggio0.Controls.Add(Me.udEuro0)
		Me.CartellaNoleggio0.Controls.Add(Me.lblEuro0)
		Me.CartellaNoleggio0.Controls.Add(Me.Label2)
		Me.CartellaNoleggio0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CartellaNoleggio0.Location = New System.Drawing.Point(8, 8)
		Me.CartellaNoleggio0.Name = "CartellaNoleggio0"
		Me.CartellaNoleggio0.Padding = New System.Windows.Forms.Padding(0)
		Me.CartellaNoleggio0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CartellaNoleggio0.Size = New System.Drawing.Size(229, 65)
		Me.CartellaNoleggio0.TabIndex = 0
		Me.CartellaNoleggio0.TabStop = False
		Me.CartellaNoleggio0.Text = "Noleggio Si-Card"
		'
		'udCent0
		'
		Me.udCent0.Increment = New Decimal(New Integer() {10, 0, 0, 0})
		Me.udCent0.Location = New System.Drawing.Point(95, 27)
		Me.udCent0.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
		Me.udCent0.Name = "udCent0"
		Me.udCent0.Size = New System.Drawing.Size(42, 20)
		Me.udCent0.TabIndex = 6
		Me.udCent0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'udEuro0
		'
		Me.udEuro0.Location = New System.Drawing.Point(35, 27)
		Me.udEuro0.Name = "udEuro0"
		Me.udEuro0.Size = New System.Drawing.Size(42, 20)
		Me.udEuro0.TabIndex = 5
		Me.udEuro0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblEuro0
		'
		Me.lblEuro0.AutoSize = True
		Me.lblEuro0.BackColor = System.Drawing.SystemColors.Control
		Me.lblEuro0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEuro0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEuro0.Location = New System.Drawing.Point(16, 30)
		Me.lblEuro0.Name = "lblEuro0"
		Me.lblEuro0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEuro0.Size = New System.Drawing.Size(13, 13)
		Me.lblEuro0.TabIndex = 1
		Me.lblEuro0.Text = "€"
		'
		'optMeno1
		'
		Me.optMeno1.AutoSize = True
		Me.optMeno1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMeno1.Location = New System.Drawing.Point(45, 38)
		Me.optMeno1.Name = "optMeno1"
		Me.optMeno1.Size = New System.Drawing.Size(30, 19)
		Me.optMeno1.TabIndex = 3
		Me.optMeno1.Text = "-"
		Me.optMeno1.UseVisualStyleBackColor = True
		'
		'optPiu1
		'
		Me.optPiu1.AutoSize = True
		Me.optPiu1.Checked = True
		Me.optPiu1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPiu1.Location = New System.Drawing.Point(8, 38)
		Me.optPiu1.Name = "optPiu1"
		Me.optPiu1.Size = New System.Drawing.Size(33, 19)
		Me.optPiu1.TabIndex = 2
		Me.optPiu1.TabStop = True
		Me.optPiu1.Text = "+"
		Me.optPiu1.UseVisualStyleBackColor = True
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(79, 22)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(18, 25)
		Me.Label2.TabIndex = 20
		Me.Label2.Text = "."
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(166, 33)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(18, 25)
		Me.Label4.TabIndex = 55
		Me.Label4.Text = "."
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(166, 34)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(18, 25)
		Me.Label3.TabIndex = 56
		Me.Label3.Text = "."
		'
		'optMeno2
		'
		Me.optMeno2.AutoSize = True
		Me.optMeno2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMeno2.Location = New System.Drawing.Point(45, 40)
		Me.optMeno2.Name = "optMeno2"
		Me.optMeno2.Size = New System.Drawing.Size(30, 19)
		Me.optMeno2.TabIndex = 3
		Me.optMeno2.Text = "-"
		Me.optMeno2.UseVisualStyleBackColor = True
		'
		'optPiu2
		'
		Me.optPiu2.AutoSize = True
		Me.optPiu2.Checked = True
		Me.optPiu2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPiu2.Location = New System.Drawing.Point(8, 40)
		Me.optPiu2.Name = "optPiu2"
		Me.optPiu2.Size = New System.Drawing.Size(33, 19)
		Me.optPiu2.TabIndex = 2
		Me.optPiu2.TabStop = True
		Me.optPiu2.Text = "+"
		Me.optPiu2.UseVisualStyleBackColor = True
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(166, 33)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(18, 25)
		Me.Label5.TabIndex = 57
		Me.Label5.Text = "."
		'
		'optMeno3
		'
		Me.optMeno3.AutoSize = True
		Me.optMeno3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optMeno3.Location = New System.Drawing.Point(45, 38)
		Me.optMeno3.Name = "optMeno3"
		Me.optMeno3.Size = New System.Drawing.Size(30, 19)
		Me.optMeno3.TabIndex = 3
		Me.optMeno3.Text = "-"
		Me.optMeno3.UseVisualStyleBackColor = True
		'
		'optPiu3
		'
		Me.optPiu3.AutoSize = True
		Me.optPiu3.Checked = True
		Me.optPiu3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPiu3.Location = New System.Drawing.Point(8, 38)
		Me.optPiu3.Name = "optPiu3"
		Me.optPiu3.Size = New System.Drawing.Size(33, 19)
		Me.optPiu3.TabIndex = 2
		Me.optPiu3.TabStop = True
		Me.optPiu3.Text = "+"
		Me.optPiu3.UseVisualStyleBackColor = True
		'
		'FrmNoleggio
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(245, 374)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.chkNoleggio3)
		Me.Controls.Add(Me.CartellaNoleggio3)
		Me.Controls.Add(Me.chkNoleggio2)
		Me.Controls.Add(Me.CartellaNoleggio2)
		Me.Controls.Add(Me.chkNoleggio1)
		Me.Controls.Add(Me.CartellaNoleggio1)
		Me.Controls.Add(Me.CartellaNoleggio0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmNoleggio"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Quote Noleggio"
		Me.CartellaNoleggio3.ResumeLayout(false)
		Me.CartellaNoleggio3.PerformLayout
		CType(Me.udCent3,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.udEuro3,System.ComponentModel.ISupportInitialize).EndInit
		Me.CartellaNoleggio2.ResumeLayout(false)
		Me.CartellaNoleggio2.PerformLayout
		CType(Me.udCent2,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.udEuro2,System.ComponentModel.ISupportInitialize).EndInit
		Me.CartellaNoleggio1.ResumeLayout(false)
		Me.CartellaNoleggio1.PerformLayout
		CType(Me.udCent1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.udEuro1,System.ComponentModel.ISupportInitialize).EndInit
		Me.CartellaNoleggio0.ResumeLayout(false)
		Me.CartellaNoleggio0.PerformLayout
		CType(Me.udCent0,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.udEuro0,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)
	End Sub
	Friend WithEvents udCent1 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents udEuro1 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblEuro1 As System.Windows.Forms.Label
	Friend WithEvents udCent0 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents udEuro0 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents udCent3 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents udEuro3 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Public WithEvents lblEuro3 As System.Windows.Forms.Label
	Friend WithEvents udCent2 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Friend WithEvents udEuro2 As DevAge.Windows.Forms.DevAgeNumericUpDown
	Public WithEvents lblEuro2 As System.Windows.Forms.Label
	Friend WithEvents optMeno1 As System.Windows.Forms.RadioButton
	Friend WithEvents optPiu1 As System.Windows.Forms.RadioButton
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents optMeno3 As System.Windows.Forms.RadioButton
	Friend WithEvents optPiu3 As System.Windows.Forms.RadioButton
	Public WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents optMeno2 As System.Windows.Forms.RadioButton
	Friend WithEvents optPiu2 As System.Windows.Forms.RadioButton
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
#End Region 
End Class
