<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPercorsi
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPercorsi))
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.colPunto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colButton = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TxtDislivello = New System.Windows.Forms.TextBox()
        Me.TxtLunghezza = New System.Windows.Forms.TextBox()
        Me.TxtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdNuova = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        Me.cmdAnteprimaPercorso = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPunto, Me.colButton})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Griglia.Location = New System.Drawing.Point(42, 84)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(318, 256)
        Me.Griglia.TabIndex = 20
        '
        'colPunto
        '
        Me.colPunto.HeaderText = "Punto"
        Me.colPunto.Name = "colPunto"
        Me.colPunto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colButton
        '
        Me.colButton.HeaderText = ""
        Me.colButton.Name = "colButton"
        Me.colButton.Text = "..."
        Me.colButton.Width = 30
        '
        'TxtDislivello
        '
        Me.TxtDislivello.AcceptsReturn = True
        Me.TxtDislivello.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDislivello.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDislivello.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDislivello.Location = New System.Drawing.Point(134, 55)
        Me.TxtDislivello.MaxLength = 4
        Me.TxtDislivello.Name = "TxtDislivello"
        Me.TxtDislivello.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDislivello.Size = New System.Drawing.Size(57, 20)
        Me.TxtDislivello.TabIndex = 3
        '
        'TxtLunghezza
        '
        Me.TxtLunghezza.AcceptsReturn = True
        Me.TxtLunghezza.BackColor = System.Drawing.SystemColors.Window
        Me.TxtLunghezza.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtLunghezza.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtLunghezza.Location = New System.Drawing.Point(134, 31)
        Me.TxtLunghezza.MaxLength = 5
        Me.TxtLunghezza.Name = "TxtLunghezza"
        Me.TxtLunghezza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtLunghezza.Size = New System.Drawing.Size(57, 20)
        Me.TxtLunghezza.TabIndex = 2
        '
        'TxtDescrizione
        '
        Me.TxtDescrizione.AcceptsReturn = True
        Me.TxtDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDescrizione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDescrizione.Location = New System.Drawing.Point(134, 6)
        Me.TxtDescrizione.MaxLength = 0
        Me.TxtDescrizione.Name = "TxtDescrizione"
        Me.TxtDescrizione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDescrizione.Size = New System.Drawing.Size(136, 20)
        Me.TxtDescrizione.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(28, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Dislivello"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(28, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "Lunghezza"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(115, 19)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Nome Percorso"
        '
        'cmdCancella
        '
        Me.cmdCancella.Image = CType(resources.GetObject("cmdCancella.Image"), System.Drawing.Image)
        Me.cmdCancella.Location = New System.Drawing.Point(8, 118)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(28, 28)
        Me.cmdCancella.TabIndex = 11
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'cmdNuova
        '
        Me.cmdNuova.Image = CType(resources.GetObject("cmdNuova.Image"), System.Drawing.Image)
        Me.cmdNuova.Location = New System.Drawing.Point(8, 84)
        Me.cmdNuova.Name = "cmdNuova"
        Me.cmdNuova.Size = New System.Drawing.Size(28, 28)
        Me.cmdNuova.TabIndex = 10
        Me.cmdNuova.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(285, 9)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 50
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(285, 38)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 51
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.Image = CType(resources.GetObject("cmdUp.Image"), System.Drawing.Image)
        Me.cmdUp.Location = New System.Drawing.Point(8, 152)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(28, 28)
        Me.cmdUp.TabIndex = 12
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'cmdDown
        '
        Me.cmdDown.Image = CType(resources.GetObject("cmdDown.Image"), System.Drawing.Image)
        Me.cmdDown.Location = New System.Drawing.Point(8, 186)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(28, 28)
        Me.cmdDown.TabIndex = 13
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdAnteprimaPercorso
        '
        Me.cmdAnteprimaPercorso.Image = CType(resources.GetObject("cmdAnteprimaPercorso.Image"), System.Drawing.Image)
        Me.cmdAnteprimaPercorso.Location = New System.Drawing.Point(8, 220)
        Me.cmdAnteprimaPercorso.Name = "cmdAnteprimaPercorso"
        Me.cmdAnteprimaPercorso.Size = New System.Drawing.Size(28, 28)
        Me.cmdAnteprimaPercorso.TabIndex = 14
        Me.cmdAnteprimaPercorso.UseVisualStyleBackColor = True
        '
        'FrmPercorsi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 352)
        Me.Controls.Add(Me.cmdAnteprimaPercorso)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancella)
        Me.Controls.Add(Me.cmdNuova)
        Me.Controls.Add(Me.TxtDislivello)
        Me.Controls.Add(Me.TxtLunghezza)
        Me.Controls.Add(Me.TxtDescrizione)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Griglia)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(388, 391)
        Me.Name = "FrmPercorsi"
        Me.Text = "FrmPercorsi"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Public WithEvents TxtDislivello As System.Windows.Forms.TextBox
    Public WithEvents TxtLunghezza As System.Windows.Forms.TextBox
    Public WithEvents TxtDescrizione As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCancella As System.Windows.Forms.Button
    Friend WithEvents cmdNuova As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents colPunto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colButton As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cmdAnteprimaPercorso As System.Windows.Forms.Button
End Class
