<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaSymbolsMD
  Inherits System.Windows.Forms.Form

  'Form sovrascrive il metodo Dispose per pulire l'elenco dei componenti.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Richiesto da Progettazione Windows Form
  Private components As System.ComponentModel.IContainer

  'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
  'Può essere modificata in Progettazione Windows Form.  
  'Non modificarla mediante l'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampaSymbolsMD))
    Me.Label1 = New System.Windows.Forms.Label()
    Me.optStampaSocieta = New System.Windows.Forms.RadioButton()
    Me.txtSocieta = New System.Windows.Forms.TextBox()
    Me.cmdSocieta = New System.Windows.Forms.Button()
    Me.optStampaTutte = New System.Windows.Forms.RadioButton()
    Me.cmdStampa = New System.Windows.Forms.Button()
    Me.cmdEsci = New System.Windows.Forms.Button()
    Me.chkUnaPerPagina = New System.Windows.Forms.CheckBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.udBoxSize = New System.Windows.Forms.NumericUpDown()
    Me.Griglia = New System.Windows.Forms.DataGridView()
    Me.colGara = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.colFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.colButton = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.chkUnAtletaPerPagina = New System.Windows.Forms.CheckBox()
    CType(Me.udBoxSize, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(24, 13)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(98, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "File Obterex Symbols"
    '
    'optStampaSocieta
    '
    Me.optStampaSocieta.AutoSize = True
    Me.optStampaSocieta.Checked = True
    Me.optStampaSocieta.Location = New System.Drawing.Point(12, 19)
    Me.optStampaSocieta.Name = "optStampaSocieta"
    Me.optStampaSocieta.Size = New System.Drawing.Size(98, 17)
    Me.optStampaSocieta.TabIndex = 3
    Me.optStampaSocieta.TabStop = True
    Me.optStampaSocieta.Text = "Stampa società"
    Me.optStampaSocieta.UseVisualStyleBackColor = True
    '
    'txtSocieta
    '
    Me.txtSocieta.Enabled = False
    Me.txtSocieta.Location = New System.Drawing.Point(166, 19)
    Me.txtSocieta.Name = "txtSocieta"
    Me.txtSocieta.Size = New System.Drawing.Size(213, 20)
    Me.txtSocieta.TabIndex = 4
    '
    'cmdSocieta
    '
    Me.cmdSocieta.Location = New System.Drawing.Point(385, 19)
    Me.cmdSocieta.Name = "cmdSocieta"
    Me.cmdSocieta.Size = New System.Drawing.Size(36, 20)
    Me.cmdSocieta.TabIndex = 5
    Me.cmdSocieta.Text = "..."
    Me.cmdSocieta.UseVisualStyleBackColor = True
    '
    'optStampaTutte
    '
    Me.optStampaTutte.AutoSize = True
    Me.optStampaTutte.Location = New System.Drawing.Point(12, 42)
    Me.optStampaTutte.Name = "optStampaTutte"
    Me.optStampaTutte.Size = New System.Drawing.Size(133, 17)
    Me.optStampaTutte.TabIndex = 6
    Me.optStampaTutte.Text = "Stampa tutte le società"
    Me.optStampaTutte.UseVisualStyleBackColor = True
    '
    'cmdStampa
    '
    Me.cmdStampa.Location = New System.Drawing.Point(294, 308)
    Me.cmdStampa.Name = "cmdStampa"
    Me.cmdStampa.Size = New System.Drawing.Size(75, 23)
    Me.cmdStampa.TabIndex = 50
    Me.cmdStampa.Text = "Stampa"
    Me.cmdStampa.UseVisualStyleBackColor = True
    '
    'cmdEsci
    '
    Me.cmdEsci.Location = New System.Drawing.Point(375, 308)
    Me.cmdEsci.Name = "cmdEsci"
    Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
    Me.cmdEsci.TabIndex = 51
    Me.cmdEsci.Text = "Esci"
    Me.cmdEsci.UseVisualStyleBackColor = True
    '
    'chkUnaPerPagina
    '
    Me.chkUnaPerPagina.AutoSize = True
    Me.chkUnaPerPagina.Checked = True
    Me.chkUnaPerPagina.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkUnaPerPagina.Location = New System.Drawing.Point(24, 285)
    Me.chkUnaPerPagina.Name = "chkUnaPerPagina"
    Me.chkUnaPerPagina.Size = New System.Drawing.Size(136, 17)
    Me.chkUnaPerPagina.TabIndex = 20
    Me.chkUnaPerPagina.Text = "Una società per pagina"
    Me.chkUnaPerPagina.UseVisualStyleBackColor = True
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(21, 314)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(142, 13)
    Me.Label3.TabIndex = 41
    Me.Label3.Text = "Dimensione Rettangolo (mm)"
    '
    'udBoxSize
    '
    Me.udBoxSize.Location = New System.Drawing.Point(180, 312)
    Me.udBoxSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.udBoxSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
    Me.udBoxSize.Name = "udBoxSize"
    Me.udBoxSize.Size = New System.Drawing.Size(49, 20)
    Me.udBoxSize.TabIndex = 25
    Me.udBoxSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.udBoxSize.Value = New Decimal(New Integer() {6, 0, 0, 0})
    '
    'Griglia
    '
    Me.Griglia.AllowUserToAddRows = False
    Me.Griglia.AllowUserToDeleteRows = False
    Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
    Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
    Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colGara, Me.colFile, Me.colButton})
    Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.Griglia.Location = New System.Drawing.Point(12, 29)
    Me.Griglia.Name = "Griglia"
    Me.Griglia.RowHeadersVisible = False
    Me.Griglia.Size = New System.Drawing.Size(438, 166)
    Me.Griglia.TabIndex = 10
    '
    'colGara
    '
    Me.colGara.HeaderText = "Gara"
    Me.colGara.Name = "colGara"
    Me.colGara.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.colGara.Width = 50
    '
    'colFile
    '
    Me.colFile.HeaderText = "File"
    Me.colFile.Name = "colFile"
    Me.colFile.ReadOnly = True
    Me.colFile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    Me.colFile.Width = 350
    '
    'colButton
    '
    Me.colButton.HeaderText = ""
    Me.colButton.Name = "colButton"
    Me.colButton.Text = "..."
    Me.colButton.Width = 30
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.optStampaSocieta)
    Me.GroupBox1.Controls.Add(Me.txtSocieta)
    Me.GroupBox1.Controls.Add(Me.cmdSocieta)
    Me.GroupBox1.Controls.Add(Me.optStampaTutte)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 201)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(438, 69)
    Me.GroupBox1.TabIndex = 11
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Stampa"
    '
    'chkUnAtletaPerPagina
    '
    Me.chkUnAtletaPerPagina.AutoSize = True
    Me.chkUnAtletaPerPagina.Checked = True
    Me.chkUnAtletaPerPagina.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkUnAtletaPerPagina.Location = New System.Drawing.Point(203, 285)
    Me.chkUnAtletaPerPagina.Name = "chkUnAtletaPerPagina"
    Me.chkUnAtletaPerPagina.Size = New System.Drawing.Size(122, 17)
    Me.chkUnAtletaPerPagina.TabIndex = 22
    Me.chkUnAtletaPerPagina.Text = "Un atleta per pagina"
    Me.chkUnAtletaPerPagina.UseVisualStyleBackColor = True
    '
    'FrmStampaSymbolsMD
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(462, 344)
    Me.Controls.Add(Me.chkUnAtletaPerPagina)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.Griglia)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.udBoxSize)
    Me.Controls.Add(Me.chkUnaPerPagina)
    Me.Controls.Add(Me.cmdEsci)
    Me.Controls.Add(Me.cmdStampa)
    Me.Controls.Add(Me.Label1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmStampaSymbolsMD"
    Me.Text = "Stampa Descrizione Punti"
    CType(Me.udBoxSize, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents optStampaSocieta As System.Windows.Forms.RadioButton
  Friend WithEvents txtSocieta As System.Windows.Forms.TextBox
  Friend WithEvents cmdSocieta As System.Windows.Forms.Button
  Friend WithEvents optStampaTutte As System.Windows.Forms.RadioButton
  Friend WithEvents cmdStampa As System.Windows.Forms.Button
  Friend WithEvents cmdEsci As System.Windows.Forms.Button
  Friend WithEvents chkUnaPerPagina As System.Windows.Forms.CheckBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents udBoxSize As System.Windows.Forms.NumericUpDown
  Friend WithEvents Griglia As System.Windows.Forms.DataGridView
  Friend WithEvents colGara As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents colFile As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents colButton As System.Windows.Forms.DataGridViewButtonColumn
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents chkUnAtletaPerPagina As System.Windows.Forms.CheckBox
End Class
