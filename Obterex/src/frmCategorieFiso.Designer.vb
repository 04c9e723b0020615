<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategorieFiso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCategorieFiso))
        Me.cmdChiudi = New System.Windows.Forms.Button
        Me.cmdImporta = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstGare = New System.Windows.Forms.ListBox
        Me.cmdRecuperaGare = New System.Windows.Forms.Button
        Me.txtAnno = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUtente = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtGara = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(220, 207)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(100, 22)
        Me.cmdChiudi.TabIndex = 21
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(114, 207)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(100, 22)
        Me.cmdImporta.TabIndex = 20
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Gare"
        '
        'lstGare
        '
        Me.lstGare.FormattingEnabled = True
        Me.lstGare.Location = New System.Drawing.Point(40, 80)
        Me.lstGare.Name = "lstGare"
        Me.lstGare.Size = New System.Drawing.Size(280, 121)
        Me.lstGare.TabIndex = 18
        '
        'cmdRecuperaGare
        '
        Me.cmdRecuperaGare.Location = New System.Drawing.Point(205, 49)
        Me.cmdRecuperaGare.Name = "cmdRecuperaGare"
        Me.cmdRecuperaGare.Size = New System.Drawing.Size(115, 22)
        Me.cmdRecuperaGare.TabIndex = 17
        Me.cmdRecuperaGare.Text = "Cerca Gare"
        Me.cmdRecuperaGare.UseVisualStyleBackColor = True
        '
        'txtAnno
        '
        Me.txtAnno.Location = New System.Drawing.Point(61, 6)
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(94, 20)
        Me.txtAnno.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Anno"
        '
        'txtUtente
        '
        Me.txtUtente.Location = New System.Drawing.Point(97, 51)
        Me.txtUtente.Name = "txtUtente"
        Me.txtUtente.Size = New System.Drawing.Size(102, 20)
        Me.txtUtente.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Codice Società"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Gara"
        '
        'txtGara
        '
        Me.txtGara.Location = New System.Drawing.Point(226, 6)
        Me.txtGara.Name = "txtGara"
        Me.txtGara.Size = New System.Drawing.Size(94, 20)
        Me.txtGara.TabIndex = 23
        '
        'frmCategorieFiso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(328, 236)
        Me.Controls.Add(Me.txtGara)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lstGare)
        Me.Controls.Add(Me.cmdRecuperaGare)
        Me.Controls.Add(Me.txtAnno)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUtente)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCategorieFiso"
        Me.Text = "Importa Categorie Fiso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstGare As System.Windows.Forms.ListBox
    Friend WithEvents cmdRecuperaGare As System.Windows.Forms.Button
    Friend WithEvents txtAnno As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUtente As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtGara As System.Windows.Forms.TextBox
End Class
