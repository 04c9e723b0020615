<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampa
	Inherits System.Windows.Forms.Form
#Region "Codice generato da Progettazione Windows Form "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'Chiamata richiesta da Progettazione Windows Form.
		InitializeComponent()
	End Sub
	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Richiesto da Progettazione Windows Form
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	Public WithEvents cmdStampa As System.Windows.Forms.Button
	Public WithEvents optStampaTutte As System.Windows.Forms.RadioButton
	Public WithEvents CmbCategorie As System.Windows.Forms.ComboBox
	Public WithEvents CmbPercorsi As System.Windows.Forms.ComboBox
	Public WithEvents optStampaCategoria As System.Windows.Forms.RadioButton
	Public WithEvents optStampaPercorso As System.Windows.Forms.RadioButton
	Public WithEvents OptStampa As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
	'Può essere modificata in Progettazione Windows Form.
	'Non modificarla nell'editor del codice.
	<System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampa))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.optStampaTutte = New System.Windows.Forms.RadioButton()
        Me.CmbCategorie = New System.Windows.Forms.ComboBox()
        Me.CmbPercorsi = New System.Windows.Forms.ComboBox()
        Me.optStampaCategoria = New System.Windows.Forms.RadioButton()
        Me.optStampaPercorso = New System.Windows.Forms.RadioButton()
        Me.OptStampa = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.udCopiePercorsi = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udCopieCategoria = New System.Windows.Forms.NumericUpDown()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.colPunto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colButton = New System.Windows.Forms.DataGridViewNumericUpDownColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udBoxSize = New System.Windows.Forms.NumericUpDown()
        Me.chkUnaPerPagina = New System.Windows.Forms.CheckBox()
        Me.udDecimali = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.OptStampa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udCopiePercorsi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udCopieCategoria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udBoxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udDecimali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(386, 305)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(81, 25)
        Me.CmdAnnulla.TabIndex = 51
        Me.CmdAnnulla.Text = "Chiudi"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'cmdStampa
        '
        Me.cmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStampa.Location = New System.Drawing.Point(299, 305)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStampa.Size = New System.Drawing.Size(81, 25)
        Me.cmdStampa.TabIndex = 50
        Me.cmdStampa.Text = "&Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = False
        '
        'optStampaTutte
        '
        Me.optStampaTutte.BackColor = System.Drawing.SystemColors.Control
        Me.optStampaTutte.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStampaTutte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptStampa.SetIndex(Me.optStampaTutte, CType(2, Short))
        Me.optStampaTutte.Location = New System.Drawing.Point(16, 63)
        Me.optStampaTutte.Name = "optStampaTutte"
        Me.optStampaTutte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStampaTutte.Size = New System.Drawing.Size(243, 17)
        Me.optStampaTutte.TabIndex = 30
        Me.optStampaTutte.TabStop = True
        Me.optStampaTutte.Text = "Stampa tutte le Categorie"
        Me.optStampaTutte.UseVisualStyleBackColor = False
        '
        'CmbCategorie
        '
        Me.CmbCategorie.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCategorie.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCategorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCategorie.Location = New System.Drawing.Point(178, 32)
        Me.CmbCategorie.Name = "CmbCategorie"
        Me.CmbCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCategorie.Size = New System.Drawing.Size(177, 21)
        Me.CmbCategorie.TabIndex = 21
        '
        'CmbPercorsi
        '
        Me.CmbPercorsi.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPercorsi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbPercorsi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPercorsi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPercorsi.Location = New System.Drawing.Point(178, 8)
        Me.CmbPercorsi.Name = "CmbPercorsi"
        Me.CmbPercorsi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbPercorsi.Size = New System.Drawing.Size(177, 21)
        Me.CmbPercorsi.TabIndex = 11
        '
        'optStampaCategoria
        '
        Me.optStampaCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.optStampaCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStampaCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptStampa.SetIndex(Me.optStampaCategoria, CType(1, Short))
        Me.optStampaCategoria.Location = New System.Drawing.Point(16, 32)
        Me.optStampaCategoria.Name = "optStampaCategoria"
        Me.optStampaCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStampaCategoria.Size = New System.Drawing.Size(156, 25)
        Me.optStampaCategoria.TabIndex = 20
        Me.optStampaCategoria.TabStop = True
        Me.optStampaCategoria.Text = "Stampa Categoria"
        Me.optStampaCategoria.UseVisualStyleBackColor = False
        '
        'optStampaPercorso
        '
        Me.optStampaPercorso.BackColor = System.Drawing.SystemColors.Control
        Me.optStampaPercorso.Cursor = System.Windows.Forms.Cursors.Default
        Me.optStampaPercorso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptStampa.SetIndex(Me.optStampaPercorso, CType(0, Short))
        Me.optStampaPercorso.Location = New System.Drawing.Point(16, 8)
        Me.optStampaPercorso.Name = "optStampaPercorso"
        Me.optStampaPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optStampaPercorso.Size = New System.Drawing.Size(113, 25)
        Me.optStampaPercorso.TabIndex = 10
        Me.optStampaPercorso.TabStop = True
        Me.optStampaPercorso.Text = "Stampa Percorso"
        Me.optStampaPercorso.UseVisualStyleBackColor = False
        '
        'udCopiePercorsi
        '
        Me.udCopiePercorsi.Location = New System.Drawing.Point(420, 8)
        Me.udCopiePercorsi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udCopiePercorsi.Name = "udCopiePercorsi"
        Me.udCopiePercorsi.Size = New System.Drawing.Size(49, 20)
        Me.udCopiePercorsi.TabIndex = 12
        Me.udCopiePercorsi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udCopiePercorsi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(380, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Copie"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(380, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Copie"
        '
        'udCopieCategoria
        '
        Me.udCopieCategoria.Location = New System.Drawing.Point(420, 34)
        Me.udCopieCategoria.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udCopieCategoria.Name = "udCopieCategoria"
        Me.udCopieCategoria.Size = New System.Drawing.Size(49, 20)
        Me.udCopieCategoria.TabIndex = 22
        Me.udCopieCategoria.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udCopieCategoria.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPunto, Me.colButton})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Griglia.Location = New System.Drawing.Point(16, 86)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(452, 193)
        Me.Griglia.TabIndex = 31
        '
        'colPunto
        '
        Me.colPunto.HeaderText = "Categoria"
        Me.colPunto.Name = "colPunto"
        Me.colPunto.ReadOnly = True
        Me.colPunto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colPunto.Width = 200
        '
        'colButton
        '
        Me.colButton.HeaderText = "Copie"
        Me.colButton.Name = "colButton"
        Me.colButton.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colButton.Width = 50
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 289)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Dimensione Rettangolo (mm)"
        '
        'udBoxSize
        '
        Me.udBoxSize.Location = New System.Drawing.Point(178, 287)
        Me.udBoxSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udBoxSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udBoxSize.Name = "udBoxSize"
        Me.udBoxSize.Size = New System.Drawing.Size(49, 20)
        Me.udBoxSize.TabIndex = 40
        Me.udBoxSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udBoxSize.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'chkUnaPerPagina
        '
        Me.chkUnaPerPagina.AutoSize = True
        Me.chkUnaPerPagina.Location = New System.Drawing.Point(16, 310)
        Me.chkUnaPerPagina.Name = "chkUnaPerPagina"
        Me.chkUnaPerPagina.Size = New System.Drawing.Size(183, 17)
        Me.chkUnaPerPagina.TabIndex = 42
        Me.chkUnaPerPagina.Text = "Stampa una categoria per pagina"
        Me.chkUnaPerPagina.UseVisualStyleBackColor = True
        '
        'udDecimali
        '
        Me.udDecimali.Location = New System.Drawing.Point(236, 287)
        Me.udDecimali.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udDecimali.Name = "udDecimali"
        Me.udDecimali.Size = New System.Drawing.Size(33, 20)
        Me.udDecimali.TabIndex = 41
        Me.udDecimali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(224, 283)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 24)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "."
        '
        'FrmStampa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(480, 339)
        Me.Controls.Add(Me.udDecimali)
        Me.Controls.Add(Me.chkUnaPerPagina)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.udBoxSize)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.udCopieCategoria)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.udCopiePercorsi)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.optStampaTutte)
        Me.Controls.Add(Me.CmbCategorie)
        Me.Controls.Add(Me.CmbPercorsi)
        Me.Controls.Add(Me.optStampaCategoria)
        Me.Controls.Add(Me.optStampaPercorso)
        Me.Controls.Add(Me.Label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStampa"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa"
        CType(Me.OptStampa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udCopiePercorsi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udCopieCategoria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udBoxSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udDecimali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub
	Friend WithEvents udCopiePercorsi As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents udCopieCategoria As System.Windows.Forms.NumericUpDown
	Friend WithEvents Griglia As System.Windows.Forms.DataGridView
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents udBoxSize As System.Windows.Forms.NumericUpDown
	Friend WithEvents colPunto As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents colButton As System.Windows.Forms.DataGridViewNumericUpDownColumn
	Friend WithEvents chkUnaPerPagina As System.Windows.Forms.CheckBox
	Friend WithEvents udDecimali As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
