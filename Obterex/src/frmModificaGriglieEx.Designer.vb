<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaGriglieEx
    Inherits System.Windows.Forms.Form

    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModificaGriglieEx))
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GridCategorie = New SourceGrid.Grid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optPrimoPunto = New System.Windows.Forms.RadioButton()
        Me.optColorePercorso = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optColoreCategoria = New System.Windows.Forms.RadioButton()
        Me.chkFiltroPartenza = New System.Windows.Forms.CheckBox()
        Me.udPartenza = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GridPercorsi = New SourceGrid.Grid()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.colErrore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colIcona = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMessaggio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkFiltroCategoria = New System.Windows.Forms.CheckBox()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udPartenza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(2, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.GridPercorsi)
        Me.SplitContainer2.Size = New System.Drawing.Size(332, 601)
        Me.SplitContainer2.SplitterDistance = 319
        Me.SplitContainer2.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GridCategorie)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox2.Location = New System.Drawing.Point(0, 92)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(332, 227)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'GridCategorie
        '
        Me.GridCategorie.BackColor = System.Drawing.SystemColors.Control
        Me.GridCategorie.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCategorie.EnableSort = True
        Me.GridCategorie.Location = New System.Drawing.Point(3, 16)
        Me.GridCategorie.Name = "GridCategorie"
        Me.GridCategorie.OptimizeMode = SourceGrid.CellOptimizeMode.ForColumns
        Me.GridCategorie.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridCategorie.Size = New System.Drawing.Size(326, 208)
        Me.GridCategorie.TabIndex = 1
        Me.GridCategorie.TabStop = True
        Me.GridCategorie.ToolTipText = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbCategoria)
        Me.GroupBox1.Controls.Add(Me.chkFiltroCategoria)
        Me.GroupBox1.Controls.Add(Me.optPrimoPunto)
        Me.GroupBox1.Controls.Add(Me.optColorePercorso)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optColoreCategoria)
        Me.GroupBox1.Controls.Add(Me.chkFiltroPartenza)
        Me.GroupBox1.Controls.Add(Me.udPartenza)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 92)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'optPrimoPunto
        '
        Me.optPrimoPunto.AutoSize = True
        Me.optPrimoPunto.Location = New System.Drawing.Point(232, 62)
        Me.optPrimoPunto.Name = "optPrimoPunto"
        Me.optPrimoPunto.Size = New System.Drawing.Size(82, 17)
        Me.optPrimoPunto.TabIndex = 22
        Me.optPrimoPunto.Text = "Primo Punto"
        Me.optPrimoPunto.UseVisualStyleBackColor = True
        '
        'optColorePercorso
        '
        Me.optColorePercorso.AutoSize = True
        Me.optColorePercorso.Checked = True
        Me.optColorePercorso.Location = New System.Drawing.Point(146, 62)
        Me.optColorePercorso.Name = "optColorePercorso"
        Me.optColorePercorso.Size = New System.Drawing.Size(67, 17)
        Me.optColorePercorso.TabIndex = 21
        Me.optColorePercorso.TabStop = True
        Me.optColorePercorso.Text = "Percorso"
        Me.optColorePercorso.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Colore"
        '
        'optColoreCategoria
        '
        Me.optColoreCategoria.AutoSize = True
        Me.optColoreCategoria.Location = New System.Drawing.Point(55, 62)
        Me.optColoreCategoria.Name = "optColoreCategoria"
        Me.optColoreCategoria.Size = New System.Drawing.Size(70, 17)
        Me.optColoreCategoria.TabIndex = 20
        Me.optColoreCategoria.Text = "Categoria"
        Me.optColoreCategoria.UseVisualStyleBackColor = True
        '
        'chkFiltroPartenza
        '
        Me.chkFiltroPartenza.AutoSize = True
        Me.chkFiltroPartenza.Location = New System.Drawing.Point(12, 12)
        Me.chkFiltroPartenza.Name = "chkFiltroPartenza"
        Me.chkFiltroPartenza.Size = New System.Drawing.Size(93, 17)
        Me.chkFiltroPartenza.TabIndex = 2
        Me.chkFiltroPartenza.Text = "Filtro Partenza"
        Me.chkFiltroPartenza.UseVisualStyleBackColor = True
        '
        'udPartenza
        '
        Me.udPartenza.Location = New System.Drawing.Point(111, 11)
        Me.udPartenza.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udPartenza.Name = "udPartenza"
        Me.udPartenza.Size = New System.Drawing.Size(46, 20)
        Me.udPartenza.TabIndex = 3
        Me.udPartenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udPartenza.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 212)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(332, 66)
        Me.Panel1.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "CTRL: Seleziona più atleti / Sposta selezionati"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "ALT: Muove categoria"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(213, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Nessuno Tasto: sposta / scambia posizione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "SHIFT: Scala posizione categoria"
        '
        'GridPercorsi
        '
        Me.GridPercorsi.BackColor = System.Drawing.SystemColors.Control
        Me.GridPercorsi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridPercorsi.EnableSort = True
        Me.GridPercorsi.Location = New System.Drawing.Point(0, 0)
        Me.GridPercorsi.Name = "GridPercorsi"
        Me.GridPercorsi.OptimizeMode = SourceGrid.CellOptimizeMode.ForColumns
        Me.GridPercorsi.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridPercorsi.Size = New System.Drawing.Size(332, 278)
        Me.GridPercorsi.TabIndex = 2
        Me.GridPercorsi.TabStop = True
        Me.GridPercorsi.ToolTipText = ""
        '
        'Griglia
        '
        Me.Griglia.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Griglia.AllowDrop = True
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.ColumnHeadersVisible = False
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colErrore, Me.colIcona, Me.colData, Me.colMessaggio})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.Location = New System.Drawing.Point(337, 3)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Griglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Griglia.Size = New System.Drawing.Size(623, 601)
        Me.Griglia.TabIndex = 13
        '
        'colErrore
        '
        Me.colErrore.HeaderText = ""
        Me.colErrore.Name = "colErrore"
        Me.colErrore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colErrore.Visible = False
        Me.colErrore.Width = 50
        '
        'colIcona
        '
        Me.colIcona.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colIcona.HeaderText = ""
        Me.colIcona.Name = "colIcona"
        Me.colIcona.Width = 5
        '
        'colData
        '
        Me.colData.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colData.HeaderText = ""
        Me.colData.Name = "colData"
        Me.colData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colData.Width = 5
        '
        'colMessaggio
        '
        Me.colMessaggio.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.colMessaggio.HeaderText = "Messaggio"
        Me.colMessaggio.Name = "colMessaggio"
        Me.colMessaggio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colMessaggio.Width = 5
        '
        'chkFiltroCategoria
        '
        Me.chkFiltroCategoria.AutoSize = True
        Me.chkFiltroCategoria.Location = New System.Drawing.Point(12, 37)
        Me.chkFiltroCategoria.Name = "chkFiltroCategoria"
        Me.chkFiltroCategoria.Size = New System.Drawing.Size(96, 17)
        Me.chkFiltroCategoria.TabIndex = 3
        Me.chkFiltroCategoria.Text = "Filtro Categoria"
        Me.chkFiltroCategoria.UseVisualStyleBackColor = True
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(111, 35)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(203, 21)
        Me.cmbCategoria.TabIndex = 4
        '
        'frmModificaGriglieEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 607)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(443, 355)
        Me.Name = "frmModificaGriglieEx"
        Me.Text = "Modifica Griglia"
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udPartenza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GridCategorie As SourceGrid.Grid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optPrimoPunto As System.Windows.Forms.RadioButton
    Friend WithEvents optColorePercorso As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents optColoreCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents chkFiltroPartenza As System.Windows.Forms.CheckBox
    Friend WithEvents udPartenza As System.Windows.Forms.NumericUpDown
    Friend WithEvents GridPercorsi As SourceGrid.Grid
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents colErrore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIcona As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMessaggio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkFiltroCategoria As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
End Class
