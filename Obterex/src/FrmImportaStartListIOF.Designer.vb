<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaStartListIOF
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
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportaStartListIOF))
      Me.cmdImporta = New System.Windows.Forms.Button()
      Me.GroupBox1 = New System.Windows.Forms.GroupBox()
      Me.optNomi = New System.Windows.Forms.RadioButton()
      Me.optPettorale = New System.Windows.Forms.RadioButton()
      Me.cmdChiudi = New System.Windows.Forms.Button()
      Me.chkCreaCategorie = New System.Windows.Forms.CheckBox()
      Me.chkCreaAtletiMancanti = New System.Windows.Forms.CheckBox()
      Me.chkImportaDaNomeBreve = New System.Windows.Forms.CheckBox()
      Me.GroupBox1.SuspendLayout()
      Me.SuspendLayout()
      '
      'cmdImporta
      '
      Me.cmdImporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.cmdImporta.Location = New System.Drawing.Point(314, 80)
      Me.cmdImporta.Name = "cmdImporta"
      Me.cmdImporta.Size = New System.Drawing.Size(75, 23)
      Me.cmdImporta.TabIndex = 100
      Me.cmdImporta.Text = "Importa"
      Me.cmdImporta.UseVisualStyleBackColor = True
      '
      'GroupBox1
      '
      Me.GroupBox1.Controls.Add(Me.optNomi)
      Me.GroupBox1.Controls.Add(Me.optPettorale)
      Me.GroupBox1.Location = New System.Drawing.Point(4, 12)
      Me.GroupBox1.Name = "GroupBox1"
      Me.GroupBox1.Size = New System.Drawing.Size(385, 54)
      Me.GroupBox1.TabIndex = 10
      Me.GroupBox1.TabStop = False
      Me.GroupBox1.Text = "Importa tempi per"
      '
      'optNomi
      '
      Me.optNomi.AutoSize = True
      Me.optNomi.Location = New System.Drawing.Point(144, 20)
      Me.optNomi.Name = "optNomi"
      Me.optNomi.Size = New System.Drawing.Size(53, 17)
      Me.optNomi.TabIndex = 1
      Me.optNomi.Text = "Nome"
      Me.optNomi.UseVisualStyleBackColor = True
      '
      'optPettorale
      '
      Me.optPettorale.AutoSize = True
      Me.optPettorale.Checked = True
      Me.optPettorale.Location = New System.Drawing.Point(35, 20)
      Me.optPettorale.Name = "optPettorale"
      Me.optPettorale.Size = New System.Drawing.Size(67, 17)
      Me.optPettorale.TabIndex = 0
      Me.optPettorale.TabStop = True
      Me.optPettorale.Text = "Pettorale"
      Me.optPettorale.UseVisualStyleBackColor = True
      '
      'cmdChiudi
      '
      Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.cmdChiudi.Location = New System.Drawing.Point(314, 109)
      Me.cmdChiudi.Name = "cmdChiudi"
      Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
      Me.cmdChiudi.TabIndex = 101
      Me.cmdChiudi.Text = "Chiudi"
      Me.cmdChiudi.UseVisualStyleBackColor = True
      '
      'chkCreaCategorie
      '
      Me.chkCreaCategorie.AutoSize = True
      Me.chkCreaCategorie.Checked = True
      Me.chkCreaCategorie.CheckState = System.Windows.Forms.CheckState.Checked
      Me.chkCreaCategorie.Location = New System.Drawing.Point(12, 72)
      Me.chkCreaCategorie.Name = "chkCreaCategorie"
      Me.chkCreaCategorie.Size = New System.Drawing.Size(156, 17)
      Me.chkCreaCategorie.TabIndex = 20
      Me.chkCreaCategorie.Text = "Crea categorie non presenti"
      Me.chkCreaCategorie.UseVisualStyleBackColor = True
      '
      'chkCreaAtletiMancanti
      '
      Me.chkCreaAtletiMancanti.AutoSize = True
      Me.chkCreaAtletiMancanti.Checked = True
      Me.chkCreaAtletiMancanti.CheckState = System.Windows.Forms.CheckState.Checked
      Me.chkCreaAtletiMancanti.Location = New System.Drawing.Point(12, 95)
      Me.chkCreaAtletiMancanti.Name = "chkCreaAtletiMancanti"
      Me.chkCreaAtletiMancanti.Size = New System.Drawing.Size(134, 17)
      Me.chkCreaAtletiMancanti.TabIndex = 102
      Me.chkCreaAtletiMancanti.Text = "Crea atleti non presenti"
      Me.chkCreaAtletiMancanti.UseVisualStyleBackColor = True
      '
      'chkImportaDaNomeBreve
      '
      Me.chkImportaDaNomeBreve.AutoSize = True
      Me.chkImportaDaNomeBreve.Location = New System.Drawing.Point(12, 118)
      Me.chkImportaDaNomeBreve.Name = "chkImportaDaNomeBreve"
      Me.chkImportaDaNomeBreve.Size = New System.Drawing.Size(197, 17)
      Me.chkImportaDaNomeBreve.TabIndex = 103
      Me.chkImportaDaNomeBreve.Text = "Abbina categoria da id (nome breve)"
      Me.chkImportaDaNomeBreve.UseVisualStyleBackColor = True
      '
      'FrmImportaStartListIOF
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.ClientSize = New System.Drawing.Size(397, 141)
      Me.Controls.Add(Me.chkImportaDaNomeBreve)
      Me.Controls.Add(Me.chkCreaAtletiMancanti)
      Me.Controls.Add(Me.chkCreaCategorie)
      Me.Controls.Add(Me.cmdChiudi)
      Me.Controls.Add(Me.GroupBox1)
      Me.Controls.Add(Me.cmdImporta)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FrmImportaStartListIOF"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "Importa StartList IOF"
      Me.GroupBox1.ResumeLayout(False)
      Me.GroupBox1.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents cmdImporta As System.Windows.Forms.Button
   Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
   Friend WithEvents optNomi As System.Windows.Forms.RadioButton
   Friend WithEvents optPettorale As System.Windows.Forms.RadioButton
   Friend WithEvents cmdChiudi As System.Windows.Forms.Button
   Friend WithEvents chkCreaCategorie As System.Windows.Forms.CheckBox
   Friend WithEvents chkCreaAtletiMancanti As System.Windows.Forms.CheckBox
   Friend WithEvents chkImportaDaNomeBreve As System.Windows.Forms.CheckBox
End Class
