<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIscrizioniIOF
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
        Me.chkCancella = New System.Windows.Forms.CheckBox()
        Me.chkRimuoviManuali = New System.Windows.Forms.CheckBox()
        Me.chkCaricaDati = New System.Windows.Forms.CheckBox()
        Me.chkCreaCategorie = New System.Windows.Forms.CheckBox()
        Me.chkImportaDaNomeBreve = New System.Windows.Forms.CheckBox()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkCancella
        '
        Me.chkCancella.AutoSize = True
        Me.chkCancella.Location = New System.Drawing.Point(12, 12)
        Me.chkCancella.Name = "chkCancella"
        Me.chkCancella.TabIndex = 0
        Me.chkCancella.Text = "Cancella le iscrizioni importate in precedenza"
        Me.chkCancella.UseVisualStyleBackColor = True
        '
        'chkRimuoviManuali
        '
        Me.chkRimuoviManuali.AutoSize = True
        Me.chkRimuoviManuali.Location = New System.Drawing.Point(30, 35)
        Me.chkRimuoviManuali.Name = "chkRimuoviManuali"
        Me.chkRimuoviManuali.TabIndex = 1
        Me.chkRimuoviManuali.Text = "Cancella anche le iscrizioni inserite a mano"
        Me.chkRimuoviManuali.UseVisualStyleBackColor = True
        '
        'chkCaricaDati
        '
        Me.chkCaricaDati.AutoSize = True
        Me.chkCaricaDati.Location = New System.Drawing.Point(12, 58)
        Me.chkCaricaDati.Name = "chkCaricaDati"
        Me.chkCaricaDati.TabIndex = 2
        Me.chkCaricaDati.Text = "Completa i dati dall'elenco atleti"
        Me.chkCaricaDati.UseVisualStyleBackColor = True
        '
        'chkCreaCategorie
        '
        Me.chkCreaCategorie.AutoSize = True
        Me.chkCreaCategorie.Checked = True
        Me.chkCreaCategorie.Location = New System.Drawing.Point(12, 81)
        Me.chkCreaCategorie.Name = "chkCreaCategorie"
        Me.chkCreaCategorie.TabIndex = 3
        Me.chkCreaCategorie.Text = "Crea categorie non presenti"
        Me.chkCreaCategorie.UseVisualStyleBackColor = True
        '
        'chkImportaDaNomeBreve
        '
        Me.chkImportaDaNomeBreve.AutoSize = True
        Me.chkImportaDaNomeBreve.Location = New System.Drawing.Point(12, 104)
        Me.chkImportaDaNomeBreve.Name = "chkImportaDaNomeBreve"
        Me.chkImportaDaNomeBreve.TabIndex = 4
        Me.chkImportaDaNomeBreve.Text = "Abbina categoria da id (nome breve)"
        Me.chkImportaDaNomeBreve.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(302, 118)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(86, 30)
        Me.cmdImporta.TabIndex = 5
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(302, 152)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(86, 30)
        Me.cmdChiudi.TabIndex = 6
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'FrmIscrizioniIOF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 192)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.chkImportaDaNomeBreve)
        Me.Controls.Add(Me.chkCreaCategorie)
        Me.Controls.Add(Me.chkCaricaDati)
        Me.Controls.Add(Me.chkRimuoviManuali)
        Me.Controls.Add(Me.chkCancella)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmIscrizioniIOF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa Iscrizioni IOF"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkCancella As System.Windows.Forms.CheckBox
    Friend WithEvents chkRimuoviManuali As System.Windows.Forms.CheckBox
    Friend WithEvents chkCaricaDati As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreaCategorie As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportaDaNomeBreve As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
