<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpostazioniRapide
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpostazioniRapide))
        Me.UDSpaziFine = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdImpostaSpaziFine = New System.Windows.Forms.Button
        Me.UDIntervalli = New System.Windows.Forms.NumericUpDown
        Me.UDSpazi = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdImpostaIntervalli = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdImpostaSpazi = New System.Windows.Forms.Button
        Me.cmdChiudi = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.UDSpaziFine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDIntervalli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UDSpazi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UDSpaziFine
        '
        Me.UDSpaziFine.Location = New System.Drawing.Point(127, 69)
        Me.UDSpaziFine.Name = "UDSpaziFine"
        Me.UDSpaziFine.Size = New System.Drawing.Size(45, 20)
        Me.UDSpaziFine.TabIndex = 2
        Me.UDSpaziFine.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 76
        Me.Label4.Text = "Spazi liberi (fine)"
        '
        'cmdImpostaSpaziFine
        '
        Me.cmdImpostaSpaziFine.Location = New System.Drawing.Point(178, 69)
        Me.cmdImpostaSpaziFine.Name = "cmdImpostaSpaziFine"
        Me.cmdImpostaSpaziFine.Size = New System.Drawing.Size(62, 22)
        Me.cmdImpostaSpaziFine.TabIndex = 3
        Me.cmdImpostaSpaziFine.Text = "Imposta"
        Me.cmdImpostaSpaziFine.UseVisualStyleBackColor = True
        '
        'UDIntervalli
        '
        Me.UDIntervalli.Location = New System.Drawing.Point(127, 97)
        Me.UDIntervalli.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UDIntervalli.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UDIntervalli.Name = "UDIntervalli"
        Me.UDIntervalli.Size = New System.Drawing.Size(45, 20)
        Me.UDIntervalli.TabIndex = 4
        Me.UDIntervalli.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UDIntervalli.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'UDSpazi
        '
        Me.UDSpazi.Location = New System.Drawing.Point(127, 41)
        Me.UDSpazi.Name = "UDSpazi"
        Me.UDSpazi.Size = New System.Drawing.Size(45, 20)
        Me.UDSpazi.TabIndex = 0
        Me.UDSpazi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 75
        Me.Label3.Text = "Intervalli atleti (min)"
        '
        'cmdImpostaIntervalli
        '
        Me.cmdImpostaIntervalli.Location = New System.Drawing.Point(178, 97)
        Me.cmdImpostaIntervalli.Name = "cmdImpostaIntervalli"
        Me.cmdImpostaIntervalli.Size = New System.Drawing.Size(62, 22)
        Me.cmdImpostaIntervalli.TabIndex = 5
        Me.cmdImpostaIntervalli.Text = "Imposta"
        Me.cmdImpostaIntervalli.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "Spazi liberi"
        '
        'cmdImpostaSpazi
        '
        Me.cmdImpostaSpazi.Location = New System.Drawing.Point(178, 41)
        Me.cmdImpostaSpazi.Name = "cmdImpostaSpazi"
        Me.cmdImpostaSpazi.Size = New System.Drawing.Size(62, 22)
        Me.cmdImpostaSpazi.TabIndex = 1
        Me.cmdImpostaSpazi.Text = "Imposta"
        Me.cmdImpostaSpazi.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(178, 125)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(62, 23)
        Me.cmdChiudi.TabIndex = 6
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 13)
        Me.Label1.TabIndex = 77
        Me.Label1.Text = "Impostazioni per tutte le categorie:"
        '
        'FrmImpostazioniRapide
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(249, 154)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.UDSpaziFine)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdImpostaSpaziFine)
        Me.Controls.Add(Me.UDIntervalli)
        Me.Controls.Add(Me.UDSpazi)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdImpostaIntervalli)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdImpostaSpazi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmImpostazioniRapide"
        Me.Text = "Impostazioni Rapide"
        CType(Me.UDSpaziFine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDIntervalli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UDSpazi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UDSpaziFine As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdImpostaSpaziFine As System.Windows.Forms.Button
    Friend WithEvents UDIntervalli As System.Windows.Forms.NumericUpDown
    Friend WithEvents UDSpazi As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdImpostaIntervalli As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdImpostaSpazi As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region

End Class
