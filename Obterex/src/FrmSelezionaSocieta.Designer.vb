<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelezionaSocieta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelezionaSocieta))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbElenco = New System.Windows.Forms.ComboBox()
        Me.lblFiltro = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.listSocieta = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.lblSelezionata = New System.Windows.Forms.Label()
        Me.lblSelezionataLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Elenco"
        '
        'cmbElenco
        '
        Me.cmbElenco.FormattingEnabled = True
        Me.cmbElenco.Location = New System.Drawing.Point(85, 13)
        Me.cmbElenco.Name = "cmbElenco"
        Me.cmbElenco.Size = New System.Drawing.Size(287, 21)
        Me.cmbElenco.TabIndex = 1
        '
        'lblFiltro
        '
        Me.lblFiltro.AutoSize = True
        Me.lblFiltro.Location = New System.Drawing.Point(9, 43)
        Me.lblFiltro.Name = "lblFiltro"
        Me.lblFiltro.Size = New System.Drawing.Size(29, 13)
        Me.lblFiltro.TabIndex = 2
        Me.lblFiltro.Text = "Filtro"
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(85, 40)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(287, 20)
        Me.txtFiltro.TabIndex = 3
        '
        'listSocieta
        '
        Me.listSocieta.FormattingEnabled = True
        Me.listSocieta.Location = New System.Drawing.Point(85, 66)
        Me.listSocieta.Name = "listSocieta"
        Me.listSocieta.Size = New System.Drawing.Size(287, 238)
        Me.listSocieta.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Società"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(216, 332)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(297, 332)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'lblSelezionata
        '
        Me.lblSelezionata.AutoSize = True
        Me.lblSelezionata.Location = New System.Drawing.Point(82, 307)
        Me.lblSelezionata.Name = "lblSelezionata"
        Me.lblSelezionata.Size = New System.Drawing.Size(76, 13)
        Me.lblSelezionata.TabIndex = 8
        Me.lblSelezionata.Text = "LblSelezionata"
        '
        'lblSelezionataLabel
        '
        Me.lblSelezionataLabel.AutoSize = True
        Me.lblSelezionataLabel.Location = New System.Drawing.Point(9, 307)
        Me.lblSelezionataLabel.Name = "lblSelezionataLabel"
        Me.lblSelezionataLabel.Size = New System.Drawing.Size(62, 13)
        Me.lblSelezionataLabel.TabIndex = 9
        Me.lblSelezionataLabel.Text = "Selezionata"
        '
        'FrmSelezionaSocieta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 363)
        Me.Controls.Add(Me.lblSelezionataLabel)
        Me.Controls.Add(Me.lblSelezionata)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.listSocieta)
        Me.Controls.Add(Me.txtFiltro)
        Me.Controls.Add(Me.lblFiltro)
        Me.Controls.Add(Me.cmbElenco)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelezionaSocieta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona Società"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbElenco As System.Windows.Forms.ComboBox
    Friend WithEvents lblFiltro As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents listSocieta As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents lblSelezionata As System.Windows.Forms.Label
    Friend WithEvents lblSelezionataLabel As System.Windows.Forms.Label
End Class
