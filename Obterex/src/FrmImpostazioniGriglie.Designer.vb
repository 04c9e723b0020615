<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpostazioniGriglie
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpostazioniGriglie))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdAuto = New System.Windows.Forms.Button
        Me.cmdImpostazioniRapide = New System.Windows.Forms.Button
        Me.cmdCategoriaGiu = New System.Windows.Forms.Button
        Me.cmdCategoriaSu = New System.Windows.Forms.Button
        Me.Tabs = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.Tabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAuto
        '
        Me.cmdAuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAuto.Image = My.Resources.Resources.Alarm_clock
        Me.cmdAuto.Location = New System.Drawing.Point(119, 345)
        Me.cmdAuto.Name = "cmdAuto"
        Me.cmdAuto.Size = New System.Drawing.Size(31, 27)
        Me.cmdAuto.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdAuto, "Ricalcola Tempi")
        Me.cmdAuto.UseVisualStyleBackColor = True
        '
        'cmdImpostazioniRapide
        '
        Me.cmdImpostazioniRapide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImpostazioniRapide.Image = My.Resources.Resources.Application
        Me.cmdImpostazioniRapide.Location = New System.Drawing.Point(82, 345)
        Me.cmdImpostazioniRapide.Name = "cmdImpostazioniRapide"
        Me.cmdImpostazioniRapide.Size = New System.Drawing.Size(31, 27)
        Me.cmdImpostazioniRapide.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdImpostazioniRapide, "Impostazioni Rapide")
        Me.cmdImpostazioniRapide.UseVisualStyleBackColor = True
        '
        'cmdCategoriaGiu
        '
        Me.cmdCategoriaGiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCategoriaGiu.Image = My.Resources.Resources.FrecciaGiu20x20
        Me.cmdCategoriaGiu.Location = New System.Drawing.Point(45, 345)
        Me.cmdCategoriaGiu.Name = "cmdCategoriaGiu"
        Me.cmdCategoriaGiu.Size = New System.Drawing.Size(31, 27)
        Me.cmdCategoriaGiu.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdCategoriaGiu, "Categoria Giù")
        Me.cmdCategoriaGiu.UseVisualStyleBackColor = True
        '
        'cmdCategoriaSu
        '
        Me.cmdCategoriaSu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCategoriaSu.Image = My.Resources.Resources.FrecciaUp20x20
        Me.cmdCategoriaSu.Location = New System.Drawing.Point(8, 345)
        Me.cmdCategoriaSu.Name = "cmdCategoriaSu"
        Me.cmdCategoriaSu.Size = New System.Drawing.Size(31, 27)
        Me.cmdCategoriaSu.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdCategoriaSu, "Categoria Su")
        Me.cmdCategoriaSu.UseVisualStyleBackColor = True
        '
        'Tabs
        '
        Me.Tabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tabs.Controls.Add(Me.TabPage1)
        Me.Tabs.Controls.Add(Me.TabPage2)
        Me.Tabs.Location = New System.Drawing.Point(8, 8)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(369, 335)
        Me.Tabs.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(361, 309)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(361, 309)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(299, 347)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(218, 347)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'FrmImpostazioniGriglie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(384, 376)
        Me.Controls.Add(Me.cmdAuto)
        Me.Controls.Add(Me.cmdImpostazioniRapide)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCategoriaGiu)
        Me.Controls.Add(Me.cmdCategoriaSu)
        Me.Controls.Add(Me.Tabs)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 414)
        Me.Name = "FrmImpostazioniGriglie"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazione Griglie"
        Me.Tabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCategoriaSu As System.Windows.Forms.Button
    Friend WithEvents cmdCategoriaGiu As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdImpostazioniRapide As System.Windows.Forms.Button
    Friend WithEvents cmdAuto As System.Windows.Forms.Button
#End Region
End Class
