<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDuplicaAtletiStaffetta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDuplicaAtletiStaffetta))
        Me.optStaffettaSelezionata = New System.Windows.Forms.RadioButton()
        Me.optTutte = New System.Windows.Forms.RadioButton()
        Me.udNumeroFrazioni = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdDuplica = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.udNumeroFrazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optStaffettaSelezionata
        '
        Me.optStaffettaSelezionata.AutoSize = True
        Me.optStaffettaSelezionata.Checked = True
        Me.optStaffettaSelezionata.Location = New System.Drawing.Point(7, 70)
        Me.optStaffettaSelezionata.Name = "optStaffettaSelezionata"
        Me.optStaffettaSelezionata.Size = New System.Drawing.Size(121, 17)
        Me.optStaffettaSelezionata.TabIndex = 2
        Me.optStaffettaSelezionata.TabStop = True
        Me.optStaffettaSelezionata.Text = "Staffetta selezionata"
        Me.optStaffettaSelezionata.UseVisualStyleBackColor = True
        '
        'optTutte
        '
        Me.optTutte.AutoSize = True
        Me.optTutte.Location = New System.Drawing.Point(145, 70)
        Me.optTutte.Name = "optTutte"
        Me.optTutte.Size = New System.Drawing.Size(102, 17)
        Me.optTutte.TabIndex = 3
        Me.optTutte.Text = "Tutte le staffette"
        Me.optTutte.UseVisualStyleBackColor = True
        '
        'udNumeroFrazioni
        '
        Me.udNumeroFrazioni.Location = New System.Drawing.Point(157, 16)
        Me.udNumeroFrazioni.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udNumeroFrazioni.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udNumeroFrazioni.Name = "udNumeroFrazioni"
        Me.udNumeroFrazioni.Size = New System.Drawing.Size(41, 20)
        Me.udNumeroFrazioni.TabIndex = 1
        Me.udNumeroFrazioni.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udNumeroFrazioni.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Numero frazioni per atleta"
        '
        'cmdDuplica
        '
        Me.cmdDuplica.Location = New System.Drawing.Point(29, 144)
        Me.cmdDuplica.Name = "cmdDuplica"
        Me.cmdDuplica.Size = New System.Drawing.Size(75, 23)
        Me.cmdDuplica.TabIndex = 4
        Me.cmdDuplica.Text = "Duplica"
        Me.cmdDuplica.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(149, 144)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 5
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(243, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "* le staffette già complete non vengono modificate"
        '
        'frmDuplicaAtletiStaffetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 179)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdDuplica)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.udNumeroFrazioni)
        Me.Controls.Add(Me.optTutte)
        Me.Controls.Add(Me.optStaffettaSelezionata)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDuplicaAtletiStaffetta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Duplica Atleti Staffetta"
        CType(Me.udNumeroFrazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optStaffettaSelezionata As System.Windows.Forms.RadioButton
    Friend WithEvents optTutte As System.Windows.Forms.RadioButton
    Friend WithEvents udNumeroFrazioni As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdDuplica As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
