<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCaricaBarcode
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCaricaBarcode))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.cmdCarica = New System.Windows.Forms.Button()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 34)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(218, 134)
        Me.ListBox1.TabIndex = 0
        '
        'cmdCarica
        '
        Me.cmdCarica.Location = New System.Drawing.Point(12, 172)
        Me.cmdCarica.Name = "cmdCarica"
        Me.cmdCarica.Size = New System.Drawing.Size(99, 23)
        Me.cmdCarica.TabIndex = 1
        Me.cmdCarica.Text = "Carica"
        Me.cmdCarica.UseVisualStyleBackColor = True
        '
        'cmdCancella
        '
        Me.cmdCancella.Location = New System.Drawing.Point(131, 172)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(99, 23)
        Me.cmdCancella.TabIndex = 2
        Me.cmdCancella.Text = "Cancella Lista"
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(12, 8)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(219, 20)
        Me.txtBarcode.TabIndex = 3
        '
        'FrmCaricaBarcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(243, 199)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.cmdCancella)
        Me.Controls.Add(Me.cmdCarica)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCaricaBarcode"
        Me.Text = "Barcode"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents cmdCarica As System.Windows.Forms.Button
    Friend WithEvents cmdCancella As System.Windows.Forms.Button
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
End Class
