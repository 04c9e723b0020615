<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEsportaGPS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEsportaGPS))
        Me.GridAtleti = New SourceGrid.DataGrid
        Me.Bar = New System.Windows.Forms.ProgressBar
        Me.cmdEsci = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TempoA = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.TempoDa = New System.Windows.Forms.DateTimePicker
        Me.chkTempo = New System.Windows.Forms.CheckBox
        Me.chkSocieta = New System.Windows.Forms.CheckBox
        Me.chkCategoria = New System.Windows.Forms.CheckBox
        Me.lblNessuno = New System.Windows.Forms.Label
        Me.cmbSocieta = New System.Windows.Forms.ComboBox
        Me.cmbCategoria = New System.Windows.Forms.ComboBox
        Me.GroupMain = New System.Windows.Forms.GroupBox
        Me.cmdEsporta = New System.Windows.Forms.Button
        Me.cmdAssegna = New System.Windows.Forms.Button
        Me.cmdDeselectAll = New System.Windows.Forms.Button
        Me.cmdSelectAll = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.udGpsDa = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNol1 = New System.Windows.Forms.Button
        Me.cmdNol2 = New System.Windows.Forms.Button
        Me.cmdNol3 = New System.Windows.Forms.Button
        Me.cmdCerca = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupMain.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.udGpsDa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridAtleti
        '
        Me.GridAtleti.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.GridAtleti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAtleti.EnableSort = False
        Me.GridAtleti.FixedRows = 1
        Me.GridAtleti.Location = New System.Drawing.Point(0, 208)
        Me.GridAtleti.MinimumSize = New System.Drawing.Size(274, 234)
        Me.GridAtleti.Name = "GridAtleti"
        Me.GridAtleti.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridAtleti.Size = New System.Drawing.Size(684, 354)
        Me.GridAtleti.TabIndex = 36
        Me.GridAtleti.TabStop = True
        Me.GridAtleti.ToolTipText = ""
        '
        'Bar
        '
        Me.Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Bar.Location = New System.Drawing.Point(0, 552)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(684, 10)
        Me.Bar.TabIndex = 4
        Me.Bar.Visible = False
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(592, 170)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(79, 25)
        Me.cmdEsci.TabIndex = 10
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TempoA)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TempoDa)
        Me.GroupBox1.Controls.Add(Me.chkTempo)
        Me.GroupBox1.Controls.Add(Me.chkSocieta)
        Me.GroupBox1.Controls.Add(Me.chkCategoria)
        Me.GroupBox1.Controls.Add(Me.lblNessuno)
        Me.GroupBox1.Controls.Add(Me.cmdCerca)
        Me.GroupBox1.Controls.Add(Me.cmbSocieta)
        Me.GroupBox1.Controls.Add(Me.cmbCategoria)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 152)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtri"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(235, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "A"
        '
        'TempoA
        '
        Me.TempoA.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TempoA.Location = New System.Drawing.Point(255, 69)
        Me.TempoA.Name = "TempoA"
        Me.TempoA.ShowUpDown = True
        Me.TempoA.Size = New System.Drawing.Size(70, 20)
        Me.TempoA.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(123, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Da"
        '
        'TempoDa
        '
        Me.TempoDa.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TempoDa.Location = New System.Drawing.Point(157, 70)
        Me.TempoDa.Name = "TempoDa"
        Me.TempoDa.ShowUpDown = True
        Me.TempoDa.Size = New System.Drawing.Size(70, 20)
        Me.TempoDa.TabIndex = 23
        '
        'chkTempo
        '
        Me.chkTempo.AutoSize = True
        Me.chkTempo.Location = New System.Drawing.Point(18, 72)
        Me.chkTempo.Name = "chkTempo"
        Me.chkTempo.Size = New System.Drawing.Size(104, 17)
        Me.chkTempo.TabIndex = 22
        Me.chkTempo.Text = "Tempo Partenza"
        Me.chkTempo.UseVisualStyleBackColor = True
        '
        'chkSocieta
        '
        Me.chkSocieta.AutoSize = True
        Me.chkSocieta.Location = New System.Drawing.Point(17, 42)
        Me.chkSocieta.Name = "chkSocieta"
        Me.chkSocieta.Size = New System.Drawing.Size(62, 17)
        Me.chkSocieta.TabIndex = 3
        Me.chkSocieta.Text = "Società"
        Me.chkSocieta.UseVisualStyleBackColor = True
        '
        'chkCategoria
        '
        Me.chkCategoria.AutoSize = True
        Me.chkCategoria.Location = New System.Drawing.Point(17, 19)
        Me.chkCategoria.Name = "chkCategoria"
        Me.chkCategoria.Size = New System.Drawing.Size(71, 17)
        Me.chkCategoria.TabIndex = 1
        Me.chkCategoria.Text = "Categoria"
        Me.chkCategoria.UseVisualStyleBackColor = True
        '
        'lblNessuno
        '
        Me.lblNessuno.AutoSize = True
        Me.lblNessuno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNessuno.ForeColor = System.Drawing.Color.Maroon
        Me.lblNessuno.Location = New System.Drawing.Point(14, 125)
        Me.lblNessuno.Name = "lblNessuno"
        Me.lblNessuno.Size = New System.Drawing.Size(129, 13)
        Me.lblNessuno.TabIndex = 51
        Me.lblNessuno.Text = "Nessun atleta trovato"
        Me.lblNessuno.Visible = False
        '
        'cmbSocieta
        '
        Me.cmbSocieta.FormattingEnabled = True
        Me.cmbSocieta.Location = New System.Drawing.Point(131, 42)
        Me.cmbSocieta.Name = "cmbSocieta"
        Me.cmbSocieta.Size = New System.Drawing.Size(194, 21)
        Me.cmbSocieta.TabIndex = 4
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(131, 19)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(194, 21)
        Me.cmbCategoria.TabIndex = 2
        '
        'GroupMain
        '
        Me.GroupMain.Controls.Add(Me.cmdEsporta)
        Me.GroupMain.Controls.Add(Me.cmdDeselectAll)
        Me.GroupMain.Controls.Add(Me.cmdSelectAll)
        Me.GroupMain.Controls.Add(Me.GroupBox2)
        Me.GroupMain.Controls.Add(Me.GroupBox1)
        Me.GroupMain.Controls.Add(Me.cmdEsci)
        Me.GroupMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupMain.Location = New System.Drawing.Point(0, 0)
        Me.GroupMain.Name = "GroupMain"
        Me.GroupMain.Size = New System.Drawing.Size(684, 208)
        Me.GroupMain.TabIndex = 2
        Me.GroupMain.TabStop = False
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(471, 170)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(114, 25)
        Me.cmdEsporta.TabIndex = 9
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'cmdAssegna
        '
        Me.cmdAssegna.Location = New System.Drawing.Point(96, 115)
        Me.cmdAssegna.Name = "cmdAssegna"
        Me.cmdAssegna.Size = New System.Drawing.Size(114, 25)
        Me.cmdAssegna.TabIndex = 8
        Me.cmdAssegna.Text = "Assegna"
        Me.cmdAssegna.UseVisualStyleBackColor = True
        '
        'cmdDeselectAll
        '
        Me.cmdDeselectAll.Location = New System.Drawing.Point(132, 170)
        Me.cmdDeselectAll.Name = "cmdDeselectAll"
        Me.cmdDeselectAll.Size = New System.Drawing.Size(114, 25)
        Me.cmdDeselectAll.TabIndex = 6
        Me.cmdDeselectAll.Text = "Deseleziona Tutto"
        Me.cmdDeselectAll.UseVisualStyleBackColor = True
        '
        'cmdSelectAll
        '
        Me.cmdSelectAll.Location = New System.Drawing.Point(12, 170)
        Me.cmdSelectAll.Name = "cmdSelectAll"
        Me.cmdSelectAll.Size = New System.Drawing.Size(114, 25)
        Me.cmdSelectAll.TabIndex = 5
        Me.cmdSelectAll.Text = "Seleziona Tutto"
        Me.cmdSelectAll.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdNol3)
        Me.GroupBox2.Controls.Add(Me.cmdNol2)
        Me.GroupBox2.Controls.Add(Me.cmdNol1)
        Me.GroupBox2.Controls.Add(Me.cmdAssegna)
        Me.GroupBox2.Controls.Add(Me.udGpsDa)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(351, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(325, 152)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GPS"
        '
        'udGpsDa
        '
        Me.udGpsDa.Location = New System.Drawing.Point(120, 41)
        Me.udGpsDa.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.udGpsDa.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udGpsDa.Name = "udGpsDa"
        Me.udGpsDa.Size = New System.Drawing.Size(51, 20)
        Me.udGpsDa.TabIndex = 2
        Me.udGpsDa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udGpsDa.Value = New Decimal(New Integer() {681, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(93, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Da"
        '
        'cmdNol1
        '
        Me.cmdNol1.Location = New System.Drawing.Point(217, 115)
        Me.cmdNol1.Name = "cmdNol1"
        Me.cmdNol1.Size = New System.Drawing.Size(28, 25)
        Me.cmdNol1.TabIndex = 9
        Me.cmdNol1.Text = "1"
        Me.ToolTip1.SetToolTip(Me.cmdNol1, "Assegna Noleggio 1")
        Me.cmdNol1.UseVisualStyleBackColor = True
        '
        'cmdNol2
        '
        Me.cmdNol2.Location = New System.Drawing.Point(251, 115)
        Me.cmdNol2.Name = "cmdNol2"
        Me.cmdNol2.Size = New System.Drawing.Size(28, 25)
        Me.cmdNol2.TabIndex = 10
        Me.cmdNol2.Text = "2"
        Me.ToolTip1.SetToolTip(Me.cmdNol2, "Assegna Noleggio 2")
        Me.cmdNol2.UseVisualStyleBackColor = True
        '
        'cmdNol3
        '
        Me.cmdNol3.Location = New System.Drawing.Point(285, 115)
        Me.cmdNol3.Name = "cmdNol3"
        Me.cmdNol3.Size = New System.Drawing.Size(28, 25)
        Me.cmdNol3.TabIndex = 11
        Me.cmdNol3.Text = "3"
        Me.ToolTip1.SetToolTip(Me.cmdNol3, "Assegna Noleggio 3")
        Me.cmdNol3.UseVisualStyleBackColor = True
        '
        'cmdCerca
        '
        Me.cmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCerca.Image = CType(resources.GetObject("cmdCerca.Image"), System.Drawing.Image)
        Me.cmdCerca.Location = New System.Drawing.Point(284, 97)
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCerca.Size = New System.Drawing.Size(41, 41)
        Me.cmdCerca.TabIndex = 102
        Me.cmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdCerca, "Filtra")
        Me.cmdCerca.UseVisualStyleBackColor = False
        '
        'FrmEsportaGPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 562)
        Me.Controls.Add(Me.Bar)
        Me.Controls.Add(Me.GridAtleti)
        Me.Controls.Add(Me.GroupMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(700, 460)
        Me.Name = "FrmEsportaGPS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loggator GPS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupMain.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.udGpsDa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridAtleti As SourceGrid.DataGrid
    Friend WithEvents Bar As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TempoDa As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTempo As System.Windows.Forms.CheckBox
    Friend WithEvents chkSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents chkCategoria As System.Windows.Forms.CheckBox
    Friend WithEvents lblNessuno As System.Windows.Forms.Label
    Public WithEvents cmdCerca As System.Windows.Forms.Button
    Friend WithEvents cmbSocieta As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents GroupMain As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDeselectAll As System.Windows.Forms.Button
    Friend WithEvents cmdSelectAll As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TempoA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents cmdAssegna As System.Windows.Forms.Button
    Friend WithEvents udGpsDa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdNol3 As System.Windows.Forms.Button
    Friend WithEvents cmdNol2 As System.Windows.Forms.Button
    Friend WithEvents cmdNol1 As System.Windows.Forms.Button
End Class
