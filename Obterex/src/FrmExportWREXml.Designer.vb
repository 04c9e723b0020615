<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportWREXml
    Inherits System.Windows.Forms.Form

    'Form override dispose per pulire l'elenco dei componenti.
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
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExportWREXml))
        Me.cmbFemminile = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMaschile = New System.Windows.Forms.ComboBox()
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.udRaceNumber = New System.Windows.Forms.NumericUpDown()
        Me.chkExportRaceNumber = New System.Windows.Forms.CheckBox()
        CType(Me.udRaceNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbFemminile
        '
        Me.cmbFemminile.FormattingEnabled = True
        Me.cmbFemminile.Location = New System.Drawing.Point(25, 43)
        Me.cmbFemminile.Name = "cmbFemminile"
        Me.cmbFemminile.Size = New System.Drawing.Size(164, 21)
        Me.cmbFemminile.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Categoria Femminile"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Categoria Maschile"
        '
        'cmbMaschile
        '
        Me.cmbMaschile.FormattingEnabled = True
        Me.cmbMaschile.Location = New System.Drawing.Point(25, 94)
        Me.cmbMaschile.Name = "cmbMaschile"
        Me.cmbMaschile.Size = New System.Drawing.Size(164, 21)
        Me.cmbMaschile.TabIndex = 3
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(239, 127)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsporta.TabIndex = 4
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(239, 158)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Esci"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'udRaceNumber
        '
        Me.udRaceNumber.Location = New System.Drawing.Point(44, 154)
        Me.udRaceNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udRaceNumber.Name = "udRaceNumber"
        Me.udRaceNumber.Size = New System.Drawing.Size(61, 20)
        Me.udRaceNumber.TabIndex = 9
        Me.udRaceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udRaceNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkExportRaceNumber
        '
        Me.chkExportRaceNumber.AutoSize = True
        Me.chkExportRaceNumber.Location = New System.Drawing.Point(25, 131)
        Me.chkExportRaceNumber.Name = "chkExportRaceNumber"
        Me.chkExportRaceNumber.Size = New System.Drawing.Size(131, 17)
        Me.chkExportRaceNumber.TabIndex = 8
        Me.chkExportRaceNumber.Text = "Esporta Race Number"
        Me.chkExportRaceNumber.UseVisualStyleBackColor = True
        '
        'FrmExportWREXml
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 190)
        Me.Controls.Add(Me.udRaceNumber)
        Me.Controls.Add(Me.chkExportRaceNumber)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.cmbMaschile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbFemminile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmExportWREXml"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Esporta WRE Xml"
        CType(Me.udRaceNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbFemminile As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbMaschile As System.Windows.Forms.ComboBox
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents udRaceNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkExportRaceNumber As System.Windows.Forms.CheckBox
End Class
