<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportFPG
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExportFPG))
        Me.cmbNero1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbNero2 = New System.Windows.Forms.ComboBox()
        Me.cmbRosso2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbRosso1 = New System.Windows.Forms.ComboBox()
        Me.cmbGiallo2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbGiallo1 = New System.Windows.Forms.ComboBox()
        Me.cmbBianco2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbBianco1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.udAnno = New System.Windows.Forms.NumericUpDown()
        CType(Me.udAnno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbNero1
        '
        Me.cmbNero1.FormattingEnabled = True
        Me.cmbNero1.Location = New System.Drawing.Point(11, 25)
        Me.cmbNero1.Name = "cmbNero1"
        Me.cmbNero1.Size = New System.Drawing.Size(97, 21)
        Me.cmbNero1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Categorie Nero"
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(239, 157)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsporta.TabIndex = 4
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(239, 188)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Esci"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbNero2
        '
        Me.cmbNero2.FormattingEnabled = True
        Me.cmbNero2.Location = New System.Drawing.Point(114, 25)
        Me.cmbNero2.Name = "cmbNero2"
        Me.cmbNero2.Size = New System.Drawing.Size(97, 21)
        Me.cmbNero2.TabIndex = 6
        '
        'cmbRosso2
        '
        Me.cmbRosso2.FormattingEnabled = True
        Me.cmbRosso2.Location = New System.Drawing.Point(114, 65)
        Me.cmbRosso2.Name = "cmbRosso2"
        Me.cmbRosso2.Size = New System.Drawing.Size(97, 21)
        Me.cmbRosso2.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Categorie Rosso"
        '
        'cmbRosso1
        '
        Me.cmbRosso1.FormattingEnabled = True
        Me.cmbRosso1.Location = New System.Drawing.Point(11, 65)
        Me.cmbRosso1.Name = "cmbRosso1"
        Me.cmbRosso1.Size = New System.Drawing.Size(97, 21)
        Me.cmbRosso1.TabIndex = 7
        '
        'cmbGiallo2
        '
        Me.cmbGiallo2.FormattingEnabled = True
        Me.cmbGiallo2.Location = New System.Drawing.Point(114, 105)
        Me.cmbGiallo2.Name = "cmbGiallo2"
        Me.cmbGiallo2.Size = New System.Drawing.Size(97, 21)
        Me.cmbGiallo2.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Categorie Giallo"
        '
        'cmbGiallo1
        '
        Me.cmbGiallo1.FormattingEnabled = True
        Me.cmbGiallo1.Location = New System.Drawing.Point(11, 105)
        Me.cmbGiallo1.Name = "cmbGiallo1"
        Me.cmbGiallo1.Size = New System.Drawing.Size(97, 21)
        Me.cmbGiallo1.TabIndex = 10
        '
        'cmbBianco2
        '
        Me.cmbBianco2.FormattingEnabled = True
        Me.cmbBianco2.Location = New System.Drawing.Point(114, 145)
        Me.cmbBianco2.Name = "cmbBianco2"
        Me.cmbBianco2.Size = New System.Drawing.Size(97, 21)
        Me.cmbBianco2.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Categorie Bianco"
        '
        'cmbBianco1
        '
        Me.cmbBianco1.FormattingEnabled = True
        Me.cmbBianco1.Location = New System.Drawing.Point(11, 145)
        Me.cmbBianco1.Name = "cmbBianco1"
        Me.cmbBianco1.Size = New System.Drawing.Size(97, 21)
        Me.cmbBianco1.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Includi fino all'anno"
        '
        'udAnno
        '
        Me.udAnno.Location = New System.Drawing.Point(158, 186)
        Me.udAnno.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.udAnno.Minimum = New Decimal(New Integer() {1990, 0, 0, 0})
        Me.udAnno.Name = "udAnno"
        Me.udAnno.Size = New System.Drawing.Size(53, 20)
        Me.udAnno.TabIndex = 17
        Me.udAnno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udAnno.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'FrmExportFPG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 220)
        Me.Controls.Add(Me.udAnno)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbBianco2)
        Me.Controls.Add(Me.cmbBianco1)
        Me.Controls.Add(Me.cmbGiallo2)
        Me.Controls.Add(Me.cmbGiallo1)
        Me.Controls.Add(Me.cmbRosso2)
        Me.Controls.Add(Me.cmbRosso1)
        Me.Controls.Add(Me.cmbNero2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.cmbNero1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmExportFPG"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esporta Excel - Trofeo Piemonte Giovani"
        CType(Me.udAnno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbNero1 As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdEsporta As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents cmbNero2 As ComboBox
    Friend WithEvents cmbRosso2 As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbRosso1 As ComboBox
    Friend WithEvents cmbGiallo2 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbGiallo1 As ComboBox
    Friend WithEvents cmbBianco2 As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cmbBianco1 As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents udAnno As NumericUpDown
End Class
