<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCambiaTempoPunto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCambiaTempoPunto))
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.txtPunto = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.optMeno = New System.Windows.Forms.RadioButton()
        Me.optPiu = New System.Windows.Forms.RadioButton()
        Me.dtSfasaPartenza = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(65, 122)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(75, 23)
        Me.cmdModifica.TabIndex = 0
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'txtPunto
        '
        Me.txtPunto.Location = New System.Drawing.Point(166, 47)
        Me.txtPunto.Name = "txtPunto"
        Me.txtPunto.Size = New System.Drawing.Size(84, 20)
        Me.txtPunto.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(69, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Codice Punto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "La funzione modifica il tempo dello split time del punto specificato"
        '
        'cmdEsci
        '
        Me.cmdEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdEsci.Location = New System.Drawing.Point(213, 122)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsci.TabIndex = 4
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'optMeno
        '
        Me.optMeno.AutoSize = True
        Me.optMeno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMeno.Location = New System.Drawing.Point(130, 80)
        Me.optMeno.Name = "optMeno"
        Me.optMeno.Size = New System.Drawing.Size(30, 19)
        Me.optMeno.TabIndex = 35
        Me.optMeno.Text = "-"
        Me.optMeno.UseVisualStyleBackColor = True
        '
        'optPiu
        '
        Me.optPiu.AutoSize = True
        Me.optPiu.Checked = True
        Me.optPiu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPiu.Location = New System.Drawing.Point(93, 80)
        Me.optPiu.Name = "optPiu"
        Me.optPiu.Size = New System.Drawing.Size(33, 19)
        Me.optPiu.TabIndex = 34
        Me.optPiu.TabStop = True
        Me.optPiu.Text = "+"
        Me.optPiu.UseVisualStyleBackColor = True
        '
        'dtSfasaPartenza
        '
        Me.dtSfasaPartenza.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSfasaPartenza.Location = New System.Drawing.Point(166, 80)
        Me.dtSfasaPartenza.Name = "dtSfasaPartenza"
        Me.dtSfasaPartenza.ShowUpDown = True
        Me.dtSfasaPartenza.Size = New System.Drawing.Size(72, 20)
        Me.dtSfasaPartenza.TabIndex = 36
        '
        'FrmCambiaTempoPunto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 155)
        Me.Controls.Add(Me.optMeno)
        Me.Controls.Add(Me.optPiu)
        Me.Controls.Add(Me.dtSfasaPartenza)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPunto)
        Me.Controls.Add(Me.cmdModifica)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCambiaTempoPunto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambia Tempo Punto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdModifica As Button
    Friend WithEvents txtPunto As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdEsci As Button
    Friend WithEvents optMeno As RadioButton
    Friend WithEvents optPiu As RadioButton
    Friend WithEvents dtSfasaPartenza As DateTimePicker
End Class
