Imports VB = Microsoft.VisualBasic
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrivacy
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
	Public WithEvents CmdNonAccetto As System.Windows.Forms.Button
	Public WithEvents cmdAccetto As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrivacy))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmdNonAccetto = New System.Windows.Forms.Button
		Me.cmdAccetto = New System.Windows.Forms.Button
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		Me.CmdNonAccetto.BackColor = System.Drawing.SystemColors.Control
		Me.CmdNonAccetto.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdNonAccetto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdNonAccetto.Location = New System.Drawing.Point(327, 150)
		Me.CmdNonAccetto.Name = "CmdNonAccetto"
		Me.CmdNonAccetto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdNonAccetto.Size = New System.Drawing.Size(97, 25)
		Me.CmdNonAccetto.TabIndex = 2
		Me.CmdNonAccetto.Text = "Non Accetto"
		Me.CmdNonAccetto.UseVisualStyleBackColor = False
		Me.cmdAccetto.BackColor = System.Drawing.SystemColors.Control
		Me.cmdAccetto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdAccetto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdAccetto.Location = New System.Drawing.Point(2, 150)
		Me.cmdAccetto.Name = "cmdAccetto"
		Me.cmdAccetto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdAccetto.Size = New System.Drawing.Size(97, 25)
		Me.cmdAccetto.TabIndex = 1
		Me.cmdAccetto.Text = "Accetto"
		Me.cmdAccetto.UseVisualStyleBackColor = False
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Enabled = False
		Me.Text1.ForeColor = System.Drawing.Color.Black
		Me.Text1.Location = New System.Drawing.Point(2, 3)
		Me.Text1.MaxLength = 0
		Me.Text1.Multiline = True
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(422, 141)
		Me.Text1.TabIndex = 0
		Me.Text1.Text = resources.GetString("Text1.Text")
		Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(429, 180)
		Me.Controls.Add(CmdNonAccetto)
		Me.Controls.Add(cmdAccetto)
		Me.Controls.Add(Text1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPrivacy"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Privacy Policy"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
