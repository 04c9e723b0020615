<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOOLImport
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblGara = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbGiorno = New System.Windows.Forms.ComboBox()
        Me.chkCancella = New System.Windows.Forms.CheckBox()
        Me.chkCreaCategorie = New System.Windows.Forms.CheckBox()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblGara
        '
        Me.lblGara.AutoSize = True
        Me.lblGara.Location = New System.Drawing.Point(12, 12)
        Me.lblGara.Name = "lblGara"
        Me.lblGara.TabIndex = 0
        Me.lblGara.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Giornata"
        '
        'cmbGiorno
        '
        Me.cmbGiorno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGiorno.Location = New System.Drawing.Point(80, 37)
        Me.cmbGiorno.Name = "cmbGiorno"
        Me.cmbGiorno.Size = New System.Drawing.Size(120, 21)
        Me.cmbGiorno.TabIndex = 2
        '
        'chkCancella
        '
        Me.chkCancella.AutoSize = True
        Me.chkCancella.Location = New System.Drawing.Point(12, 68)
        Me.chkCancella.Name = "chkCancella"
        Me.chkCancella.TabIndex = 3
        Me.chkCancella.Text = "Cancella le iscrizioni OOL importate in precedenza"
        Me.chkCancella.UseVisualStyleBackColor = True
        '
        'chkCreaCategorie
        '
        Me.chkCreaCategorie.AutoSize = True
        Me.chkCreaCategorie.Checked = True
        Me.chkCreaCategorie.Location = New System.Drawing.Point(12, 91)
        Me.chkCreaCategorie.Name = "chkCreaCategorie"
        Me.chkCreaCategorie.TabIndex = 4
        Me.chkCreaCategorie.Text = "Crea categorie non presenti"
        Me.chkCreaCategorie.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(210, 130)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(86, 28)
        Me.cmdImporta.TabIndex = 5
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(302, 130)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(86, 28)
        Me.cmdChiudi.TabIndex = 6
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'FrmOOLImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 170)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.chkCreaCategorie)
        Me.Controls.Add(Me.chkCancella)
        Me.Controls.Add(Me.cmbGiorno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblGara)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOOLImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa Orienteering OnLine"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGara As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbGiorno As System.Windows.Forms.ComboBox
    Friend WithEvents chkCancella As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreaCategorie As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
