<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessaggioLock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessaggioLock))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdChiudi = New System.Windows.Forms.Button
        Me.cmdApri = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(468, 50)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Il file risulta aperto da un'altra applicazione in modalità lettura/scrittura. Non" & _
            " è possibile modificare il file contemporaneamente da due postazioni."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(338, 50)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Se non ci sono aperte altre applicazione Obterex (incluse applicazione in rete) o " & _
            "se l'applicazione non è stata chiusa correttamente potete aprire il file tramite " & _
            "questo bottone:"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdChiudi.Location = New System.Drawing.Point(199, 128)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(102, 29)
        Me.cmdChiudi.TabIndex = 2
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'cmdApri
        '
        Me.cmdApri.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApri.Location = New System.Drawing.Point(367, 75)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(114, 23)
        Me.cmdApri.TabIndex = 3
        Me.cmdApri.Text = "Apri lo stesso"
        Me.cmdApri.UseVisualStyleBackColor = True
        '
        'frmMessaggioLock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(493, 165)
        Me.Controls.Add(Me.cmdApri)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMessaggioLock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lock"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents cmdApri As System.Windows.Forms.Button
End Class
