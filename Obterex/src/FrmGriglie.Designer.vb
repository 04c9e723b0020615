<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGriglie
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGriglie))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdCategoriaGiu = New System.Windows.Forms.Button()
		Me.cmdCategoriaSu = New System.Windows.Forms.Button()
		Me.Tabs = New System.Windows.Forms.TabControl()
		Me.TabPage1 = New System.Windows.Forms.TabPage()
		Me.TabPage2 = New System.Windows.Forms.TabPage()
		Me.cmdAutomatico = New System.Windows.Forms.Button()
		Me.cmdAnnulla = New System.Windows.Forms.Button()
		Me.Button2 = New System.Windows.Forms.Button()
		Me.cmdTabella = New System.Windows.Forms.Button()
		Me.cmdOrdinePercorsi = New System.Windows.Forms.Button()
		Me.chkListaBaseOrdineInverso = New System.Windows.Forms.CheckBox()
		Me.cmdImpostazioniRapide = New System.Windows.Forms.Button()
		Me.chkIntervallo30sec = New System.Windows.Forms.CheckBox()
		Me.lblNonSeparare = New System.Windows.Forms.Label()
		Me.UDNonSeparare = New System.Windows.Forms.NumericUpDown()
		Me.ChkSeparaAtleti = New System.Windows.Forms.CheckBox()
		Me.chkAggiungiSpaziLiberi = New System.Windows.Forms.CheckBox()
		Me.cmdSplit = New System.Windows.Forms.Button()
		Me.cmdRicalcola = New DevAge.Windows.Forms.ButtonMultiSelection()
		Me.cmdTools = New DevAge.Windows.Forms.ButtonMultiSelection()
		Me.Tabs.SuspendLayout()
		CType(Me.UDNonSeparare, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'cmdCategoriaGiu
		'
		Me.cmdCategoriaGiu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdCategoriaGiu.Image = My.Resources.Resources.FrecciaGiu20x20
		Me.cmdCategoriaGiu.Location = New System.Drawing.Point(45, 345)
		Me.cmdCategoriaGiu.Name = "cmdCategoriaGiu"
		Me.cmdCategoriaGiu.Size = New System.Drawing.Size(31, 27)
		Me.cmdCategoriaGiu.TabIndex = 102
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
		Me.cmdCategoriaSu.TabIndex = 100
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
		Me.Tabs.Location = New System.Drawing.Point(8, 143)
		Me.Tabs.Name = "Tabs"
		Me.Tabs.SelectedIndex = 0
		Me.Tabs.Size = New System.Drawing.Size(569, 200)
		Me.Tabs.TabIndex = 6
		'
		'TabPage1
		'
		Me.TabPage1.Location = New System.Drawing.Point(4, 22)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(561, 174)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "TabPage1"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'TabPage2
		'
		Me.TabPage2.Location = New System.Drawing.Point(4, 22)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(561, 174)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "TabPage2"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'cmdAutomatico
		'
		Me.cmdAutomatico.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAutomatico.Location = New System.Drawing.Point(341, 345)
		Me.cmdAutomatico.Name = "cmdAutomatico"
		Me.cmdAutomatico.Size = New System.Drawing.Size(119, 27)
		Me.cmdAutomatico.TabIndex = 106
		Me.cmdAutomatico.Text = "Ricalcola tempi"
		Me.cmdAutomatico.UseVisualStyleBackColor = True
		Me.cmdAutomatico.Visible = False
		'
		'cmdAnnulla
		'
		Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdAnnulla.Location = New System.Drawing.Point(483, 95)
		Me.cmdAnnulla.Name = "cmdAnnulla"
		Me.cmdAnnulla.Size = New System.Drawing.Size(94, 36)
		Me.cmdAnnulla.TabIndex = 15
		Me.cmdAnnulla.Text = "Annulla"
		Me.cmdAnnulla.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Button2.Location = New System.Drawing.Point(483, 12)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(94, 36)
		Me.Button2.TabIndex = 12
		Me.Button2.Text = "Crea Griglie"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'cmdTabella
		'
		Me.cmdTabella.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdTabella.Location = New System.Drawing.Point(483, 54)
		Me.cmdTabella.Name = "cmdTabella"
		Me.cmdTabella.Size = New System.Drawing.Size(94, 36)
		Me.cmdTabella.TabIndex = 14
		Me.cmdTabella.Text = "Visualizza Schema"
		Me.cmdTabella.UseVisualStyleBackColor = True
		'
		'cmdOrdinePercorsi
		'
		Me.cmdOrdinePercorsi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdOrdinePercorsi.Location = New System.Drawing.Point(210, 345)
		Me.cmdOrdinePercorsi.Name = "cmdOrdinePercorsi"
		Me.cmdOrdinePercorsi.Size = New System.Drawing.Size(125, 27)
		Me.cmdOrdinePercorsi.TabIndex = 105
		Me.cmdOrdinePercorsi.Text = "Ordine Percorsi"
		Me.cmdOrdinePercorsi.UseVisualStyleBackColor = True
		'
		'chkListaBaseOrdineInverso
		'
		Me.chkListaBaseOrdineInverso.Location = New System.Drawing.Point(12, 12)
		Me.chkListaBaseOrdineInverso.Name = "chkListaBaseOrdineInverso"
		Me.chkListaBaseOrdineInverso.Size = New System.Drawing.Size(410, 19)
		Me.chkListaBaseOrdineInverso.TabIndex = 1
		Me.chkListaBaseOrdineInverso.Text = "Usa ordine partenza invertito rispetto a lista base"
		Me.chkListaBaseOrdineInverso.UseVisualStyleBackColor = True
		'
		'cmdImpostazioniRapide
		'
		Me.cmdImpostazioniRapide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdImpostazioniRapide.Location = New System.Drawing.Point(82, 345)
		Me.cmdImpostazioniRapide.Name = "cmdImpostazioniRapide"
		Me.cmdImpostazioniRapide.Size = New System.Drawing.Size(122, 27)
		Me.cmdImpostazioniRapide.TabIndex = 104
		Me.cmdImpostazioniRapide.Text = "Impostazioni Rapide"
		Me.cmdImpostazioniRapide.UseVisualStyleBackColor = True
		'
		'chkIntervallo30sec
		'
		Me.chkIntervallo30sec.Location = New System.Drawing.Point(12, 37)
		Me.chkIntervallo30sec.Name = "chkIntervallo30sec"
		Me.chkIntervallo30sec.Size = New System.Drawing.Size(410, 19)
		Me.chkIntervallo30sec.TabIndex = 2
		Me.chkIntervallo30sec.Text = "Usa intervallo 30 secondi"
		Me.chkIntervallo30sec.UseVisualStyleBackColor = True
		'
		'lblNonSeparare
		'
		Me.lblNonSeparare.AutoSize = True
		Me.lblNonSeparare.Location = New System.Drawing.Point(46, 82)
		Me.lblNonSeparare.Name = "lblNonSeparare"
		Me.lblNonSeparare.Size = New System.Drawing.Size(238, 13)
		Me.lblNonSeparare.TabIndex = 79
		Me.lblNonSeparare.Text = "Non separare se il numero degli atleti è inferiore a"
		'
		'UDNonSeparare
		'
		Me.UDNonSeparare.Location = New System.Drawing.Point(312, 80)
		Me.UDNonSeparare.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
		Me.UDNonSeparare.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.UDNonSeparare.Name = "UDNonSeparare"
		Me.UDNonSeparare.Size = New System.Drawing.Size(41, 20)
		Me.UDNonSeparare.TabIndex = 4
		Me.UDNonSeparare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.UDNonSeparare.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'ChkSeparaAtleti
		'
		Me.ChkSeparaAtleti.AutoSize = True
		Me.ChkSeparaAtleti.Location = New System.Drawing.Point(12, 62)
		Me.ChkSeparaAtleti.Name = "ChkSeparaAtleti"
		Me.ChkSeparaAtleti.Size = New System.Drawing.Size(180, 17)
		Me.ChkSeparaAtleti.TabIndex = 3
		Me.ChkSeparaAtleti.Text = "Separa atleti della stessa società"
		Me.ChkSeparaAtleti.UseVisualStyleBackColor = True
		'
		'chkAggiungiSpaziLiberi
		'
		Me.chkAggiungiSpaziLiberi.AutoSize = True
		Me.chkAggiungiSpaziLiberi.Location = New System.Drawing.Point(12, 106)
		Me.chkAggiungiSpaziLiberi.Name = "chkAggiungiSpaziLiberi"
		Me.chkAggiungiSpaziLiberi.Size = New System.Drawing.Size(366, 17)
		Me.chkAggiungiSpaziLiberi.TabIndex = 5
		Me.chkAggiungiSpaziLiberi.Text = "Aggiungi spazi liberi in automatico per separare atleti della stessa società"
		Me.chkAggiungiSpaziLiberi.UseVisualStyleBackColor = True
		'
		'cmdSplit
		'
		Me.cmdSplit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdSplit.Image = My.Resources.Resources.Split1
		Me.cmdSplit.Location = New System.Drawing.Point(440, 54)
		Me.cmdSplit.Name = "cmdSplit"
		Me.cmdSplit.Size = New System.Drawing.Size(37, 36)
		Me.cmdSplit.TabIndex = 13
		Me.cmdSplit.UseVisualStyleBackColor = True
		Me.cmdSplit.Visible = False
		'
		'cmdRicalcola
		'
		Me.cmdRicalcola.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdRicalcola.BackColor = System.Drawing.Color.Transparent
		Me.cmdRicalcola.CausesValidation = False
		Me.cmdRicalcola.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdRicalcola.Image = Nothing
		Me.cmdRicalcola.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdRicalcola.Location = New System.Drawing.Point(440, 345)
		Me.cmdRicalcola.Name = "cmdRicalcola"
		Me.cmdRicalcola.Size = New System.Drawing.Size(133, 27)
		Me.cmdRicalcola.TabIndex = 110
		Me.cmdRicalcola.Text = "Ricalcola Tempi"
		Me.cmdRicalcola.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cmdTools
		'
		Me.cmdTools.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdTools.BackColor = System.Drawing.Color.Transparent
		Me.cmdTools.CausesValidation = False
		Me.cmdTools.DialogResult = System.Windows.Forms.DialogResult.None
		Me.cmdTools.Image = CType(resources.GetObject("cmdTools.Image"), System.Drawing.Image)
		Me.cmdTools.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdTools.Location = New System.Drawing.Point(393, 345)
		Me.cmdTools.Mode = DevAge.Windows.Forms.ButtonMultiSelectionMode.Menu
		Me.cmdTools.Name = "cmdTools"
		Me.cmdTools.Size = New System.Drawing.Size(41, 27)
		Me.cmdTools.TabIndex = 108
		Me.cmdTools.Text = "                         "
		Me.cmdTools.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'FrmGriglie
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(584, 376)
		Me.Controls.Add(Me.cmdTools)
		Me.Controls.Add(Me.cmdRicalcola)
		Me.Controls.Add(Me.cmdSplit)
		Me.Controls.Add(Me.chkAggiungiSpaziLiberi)
		Me.Controls.Add(Me.lblNonSeparare)
		Me.Controls.Add(Me.UDNonSeparare)
		Me.Controls.Add(Me.ChkSeparaAtleti)
		Me.Controls.Add(Me.chkIntervallo30sec)
		Me.Controls.Add(Me.cmdImpostazioniRapide)
		Me.Controls.Add(Me.chkListaBaseOrdineInverso)
		Me.Controls.Add(Me.cmdOrdinePercorsi)
		Me.Controls.Add(Me.cmdCategoriaGiu)
		Me.Controls.Add(Me.cmdCategoriaSu)
		Me.Controls.Add(Me.cmdTabella)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.cmdAnnulla)
		Me.Controls.Add(Me.cmdAutomatico)
		Me.Controls.Add(Me.Tabs)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(600, 414)
		Me.Name = "FrmGriglie"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Preparazione Griglie"
		Me.Tabs.ResumeLayout(False)
		CType(Me.UDNonSeparare, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdAutomatico As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmdTabella As System.Windows.Forms.Button
    Friend WithEvents cmdCategoriaSu As System.Windows.Forms.Button
    Friend WithEvents cmdCategoriaGiu As System.Windows.Forms.Button
    Friend WithEvents cmdOrdinePercorsi As System.Windows.Forms.Button
    Friend WithEvents chkListaBaseOrdineInverso As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImpostazioniRapide As System.Windows.Forms.Button
    Friend WithEvents chkIntervallo30sec As System.Windows.Forms.CheckBox
    Friend WithEvents lblNonSeparare As System.Windows.Forms.Label
    Friend WithEvents UDNonSeparare As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChkSeparaAtleti As System.Windows.Forms.CheckBox
    Friend WithEvents chkAggiungiSpaziLiberi As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSplit As System.Windows.Forms.Button
    Private WithEvents cmdRicalcola As DevAge.Windows.Forms.ButtonMultiSelection
    Private WithEvents cmdTools As DevAge.Windows.Forms.ButtonMultiSelection
#End Region
End Class
