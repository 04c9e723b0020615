<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTempoPartenza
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
	Public WithEvents CmdAzzera As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents OptMeno As System.Windows.Forms.RadioButton

    Public WithEvents OptPiu As System.Windows.Forms.RadioButton
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTempoPartenza))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdAzzera = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.OptMeno = New System.Windows.Forms.RadioButton()
        Me.OptPiu = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtSec = New System.Windows.Forms.NumericUpDown()
        Me.txtMin = New System.Windows.Forms.NumericUpDown()
        Me.txtOra = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.txtSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdAzzera
        '
        Me.CmdAzzera.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAzzera.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAzzera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAzzera.Location = New System.Drawing.Point(26, 158)
        Me.CmdAzzera.Name = "CmdAzzera"
        Me.CmdAzzera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAzzera.Size = New System.Drawing.Size(73, 25)
        Me.CmdAzzera.TabIndex = 9
        Me.CmdAzzera.Text = "A&zzera"
        Me.CmdAzzera.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(105, 158)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(73, 25)
        Me.CmdOk.TabIndex = 10
        Me.CmdOk.Text = "&Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(184, 158)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
        Me.CmdAnnulla.TabIndex = 11
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.OptMeno)
        Me.Frame2.Controls.Add(Me.OptPiu)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 0)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(266, 74)
        Me.Frame2.TabIndex = 15
        Me.Frame2.TabStop = False
        '
        'OptMeno
        '
        Me.OptMeno.BackColor = System.Drawing.SystemColors.Control
        Me.OptMeno.Checked = True
        Me.OptMeno.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptMeno.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptMeno.Location = New System.Drawing.Point(8, 16)
        Me.OptMeno.Name = "OptMeno"
        Me.OptMeno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptMeno.Size = New System.Drawing.Size(255, 25)
        Me.OptMeno.TabIndex = 1
        Me.OptMeno.TabStop = True
        Me.OptMeno.Text = "Negativo  (Partenza Ritardata Es:10:01:30)"
        Me.OptMeno.UseVisualStyleBackColor = False
        '
        'OptPiu
        '
        Me.OptPiu.BackColor = System.Drawing.SystemColors.Control
        Me.OptPiu.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPiu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPiu.Location = New System.Drawing.Point(8, 46)
        Me.OptPiu.Name = "OptPiu"
        Me.OptPiu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPiu.Size = New System.Drawing.Size(255, 25)
        Me.OptPiu.TabIndex = 2
        Me.OptPiu.Text = "Positivo (Partenza Anticipata Es: 09:59:30)"
        Me.OptPiu.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtSec)
        Me.Frame1.Controls.Add(Me.txtMin)
        Me.Frame1.Controls.Add(Me.txtOra)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 80)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(266, 72)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        '
        'txtSec
        '
        Me.txtSec.Location = New System.Drawing.Point(171, 37)
        Me.txtSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtSec.Name = "txtSec"
        Me.txtSec.Size = New System.Drawing.Size(46, 20)
        Me.txtSec.TabIndex = 17
        Me.txtSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtMin
        '
        Me.txtMin.Location = New System.Drawing.Point(99, 37)
        Me.txtMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(46, 20)
        Me.txtMin.TabIndex = 16
        Me.txtMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOra
        '
        Me.txtOra.Location = New System.Drawing.Point(27, 37)
        Me.txtOra.Maximum = New Decimal(New Integer() {11, 0, 0, 0})
        Me.txtOra.Name = "txtOra"
        Me.txtOra.Size = New System.Drawing.Size(46, 20)
        Me.txtOra.TabIndex = 15
        Me.txtOra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(168, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Secondi"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(96, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Minuti"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Ore"
        '
        'FrmTempoPartenza
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(283, 186)
        Me.Controls.Add(Me.CmdAzzera)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTempoPartenza"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sfasamento Tempo Partenza"
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.txtSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents txtSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMin As System.Windows.Forms.NumericUpDown
	Friend WithEvents txtOra As System.Windows.Forms.NumericUpDown
#End Region 
End Class
