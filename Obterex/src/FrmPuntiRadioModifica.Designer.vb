<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPuntiRadioModifica
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPuntiRadioModifica))
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.colErrore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdRefresh = New System.Windows.Forms.Button()
        Me.CmdCerca = New System.Windows.Forms.Button()
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Griglia.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Griglia.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Griglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colErrore})
        Me.Griglia.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Griglia.Location = New System.Drawing.Point(3, 4)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.Size = New System.Drawing.Size(822, 410)
        Me.Griglia.TabIndex = 14
        '
        'colErrore
        '
        Me.colErrore.HeaderText = ""
        Me.colErrore.Name = "colErrore"
        Me.colErrore.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colErrore.Visible = False
        Me.colErrore.Width = 50
        '
        'cmdCancella
        '
        Me.cmdCancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancella.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella.Image = My.Resources.Resources.Delete2
        Me.cmdCancella.Location = New System.Drawing.Point(3, 420)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella.Size = New System.Drawing.Size(41, 37)
        Me.cmdCancella.TabIndex = 17
        Me.cmdCancella.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella.UseVisualStyleBackColor = False
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.Location = New System.Drawing.Point(737, 420)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefresh.Size = New System.Drawing.Size(41, 37)
        Me.cmdRefresh.TabIndex = 20
        Me.cmdRefresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdRefresh.UseVisualStyleBackColor = False
        '
        'CmdCerca
        '
        Me.CmdCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCerca.Image = CType(resources.GetObject("CmdCerca.Image"), System.Drawing.Image)
        Me.CmdCerca.Location = New System.Drawing.Point(784, 420)
        Me.CmdCerca.Name = "CmdCerca"
        Me.CmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCerca.Size = New System.Drawing.Size(41, 37)
        Me.CmdCerca.TabIndex = 21
        Me.CmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdCerca.UseVisualStyleBackColor = False
        '
        'FrmPuntiRadioModifica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 460)
        Me.Controls.Add(Me.cmdCancella)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.CmdCerca)
        Me.Controls.Add(Me.Griglia)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmPuntiRadioModifica"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Modifica Punti Radio"
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Public WithEvents CmdCerca As System.Windows.Forms.Button
    Public WithEvents cmdRefresh As System.Windows.Forms.Button
    Friend WithEvents colErrore As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents cmdCancella As System.Windows.Forms.Button
End Class
