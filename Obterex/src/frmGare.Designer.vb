<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGare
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGare))
        Me.Griglia = New SourceGrid.DataGrid()
        Me.CmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udScarto = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDefaultClassifica = New System.Windows.Forms.ComboBox()
        CType(Me.udScarto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.Griglia.EnableSort = False
        Me.Griglia.FixedRows = 1
        Me.Griglia.Location = New System.Drawing.Point(12, 12)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Griglia.Size = New System.Drawing.Size(449, 198)
        Me.Griglia.TabIndex = 5
        Me.Griglia.TabStop = True
        Me.Griglia.ToolTipText = ""
        '
        'CmdAggiungi
        '
        Me.CmdAggiungi.Location = New System.Drawing.Point(13, 248)
        Me.CmdAggiungi.Name = "CmdAggiungi"
        Me.CmdAggiungi.Size = New System.Drawing.Size(75, 23)
        Me.CmdAggiungi.TabIndex = 30
        Me.CmdAggiungi.Text = "Aggiungi"
        Me.CmdAggiungi.UseVisualStyleBackColor = True
        '
        'cmdCancella
        '
        Me.cmdCancella.Location = New System.Drawing.Point(94, 248)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancella.TabIndex = 31
        Me.cmdCancella.Text = "Cancella"
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(386, 248)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 32
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 221)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(157, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Gare di scarto classifica a punti:"
        '
        'udScarto
        '
        Me.udScarto.Location = New System.Drawing.Point(179, 219)
        Me.udScarto.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udScarto.Name = "udScarto"
        Me.udScarto.Size = New System.Drawing.Size(40, 20)
        Me.udScarto.TabIndex = 10
        Me.udScarto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(234, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Default"
        '
        'cmbDefaultClassifica
        '
        Me.cmbDefaultClassifica.FormattingEnabled = True
        Me.cmbDefaultClassifica.Location = New System.Drawing.Point(281, 218)
        Me.cmbDefaultClassifica.Name = "cmbDefaultClassifica"
        Me.cmbDefaultClassifica.Size = New System.Drawing.Size(180, 21)
        Me.cmbDefaultClassifica.TabIndex = 12
        '
        'frmGare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 282)
        Me.Controls.Add(Me.cmbDefaultClassifica)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.udScarto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdCancella)
        Me.Controls.Add(Me.CmdAggiungi)
        Me.Controls.Add(Me.Griglia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gare"
        CType(Me.udScarto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Griglia As SourceGrid.DataGrid
    Friend WithEvents CmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdCancella As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udScarto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDefaultClassifica As System.Windows.Forms.ComboBox

End Class
