<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaMicrogate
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

  'NOTA: la procedura che segue č richiesta da Progettazione Windows Form
  'Puł essere modificata in Progettazione Windows Form.  
  'Non modificarla mediante l'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportaMicrogate))
    Me.txtFile = New System.Windows.Forms.TextBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.cmdFile = New System.Windows.Forms.Button
    Me.cmdImporta = New System.Windows.Forms.Button
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.optRelativo = New System.Windows.Forms.RadioButton
    Me.optAssoluto = New System.Windows.Forms.RadioButton
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.optArrivo = New System.Windows.Forms.RadioButton
    Me.optPartenza = New System.Windows.Forms.RadioButton
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.optSharp = New System.Windows.Forms.RadioButton
    Me.optPuntoVirgola = New System.Windows.Forms.RadioButton
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtFile
    '
    Me.txtFile.Location = New System.Drawing.Point(13, 28)
    Me.txtFile.Name = "txtFile"
    Me.txtFile.Size = New System.Drawing.Size(353, 20)
    Me.txtFile.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(13, 9)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(23, 13)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "File"
    '
    'cmdFile
    '
    Me.cmdFile.Location = New System.Drawing.Point(373, 28)
    Me.cmdFile.Name = "cmdFile"
    Me.cmdFile.Size = New System.Drawing.Size(29, 20)
    Me.cmdFile.TabIndex = 2
    Me.cmdFile.Text = "..."
    Me.cmdFile.UseVisualStyleBackColor = True
    '
    'cmdImporta
    '
    Me.cmdImporta.Location = New System.Drawing.Point(316, 193)
    Me.cmdImporta.Name = "cmdImporta"
    Me.cmdImporta.Size = New System.Drawing.Size(86, 30)
    Me.cmdImporta.TabIndex = 8
    Me.cmdImporta.Text = "Importa"
    Me.cmdImporta.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.optRelativo)
    Me.GroupBox2.Controls.Add(Me.optAssoluto)
    Me.GroupBox2.Location = New System.Drawing.Point(13, 54)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(389, 53)
    Me.GroupBox2.TabIndex = 9
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Tempo"
    '
    'optRelativo
    '
    Me.optRelativo.AutoSize = True
    Me.optRelativo.Location = New System.Drawing.Point(203, 19)
    Me.optRelativo.Name = "optRelativo"
    Me.optRelativo.Size = New System.Drawing.Size(108, 17)
    Me.optRelativo.TabIndex = 8
    Me.optRelativo.Text = "Relativo partenza"
    Me.optRelativo.UseVisualStyleBackColor = True
    '
    'optAssoluto
    '
    Me.optAssoluto.AutoSize = True
    Me.optAssoluto.Checked = True
    Me.optAssoluto.Location = New System.Drawing.Point(20, 19)
    Me.optAssoluto.Name = "optAssoluto"
    Me.optAssoluto.Size = New System.Drawing.Size(65, 17)
    Me.optAssoluto.TabIndex = 6
    Me.optAssoluto.TabStop = True
    Me.optAssoluto.Text = "Assoluto"
    Me.optAssoluto.UseVisualStyleBackColor = True
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.optArrivo)
    Me.GroupBox3.Controls.Add(Me.optPartenza)
    Me.GroupBox3.Location = New System.Drawing.Point(13, 113)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(389, 55)
    Me.GroupBox3.TabIndex = 10
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Modalità"
    '
    'optArrivo
    '
    Me.optArrivo.AutoSize = True
    Me.optArrivo.Location = New System.Drawing.Point(203, 19)
    Me.optArrivo.Name = "optArrivo"
    Me.optArrivo.Size = New System.Drawing.Size(52, 17)
    Me.optArrivo.TabIndex = 8
    Me.optArrivo.Text = "Arrivo"
    Me.optArrivo.UseVisualStyleBackColor = True
    '
    'optPartenza
    '
    Me.optPartenza.AutoSize = True
    Me.optPartenza.Checked = True
    Me.optPartenza.Location = New System.Drawing.Point(20, 19)
    Me.optPartenza.Name = "optPartenza"
    Me.optPartenza.Size = New System.Drawing.Size(67, 17)
    Me.optPartenza.TabIndex = 6
    Me.optPartenza.TabStop = True
    Me.optPartenza.Text = "Partenza"
    Me.optPartenza.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.optSharp)
    Me.GroupBox1.Controls.Add(Me.optPuntoVirgola)
    Me.GroupBox1.Location = New System.Drawing.Point(16, 174)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(275, 49)
    Me.GroupBox1.TabIndex = 11
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Separatore"
    '
    'optSharp
    '
    Me.optSharp.AutoSize = True
    Me.optSharp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optSharp.Location = New System.Drawing.Point(204, 19)
    Me.optSharp.Name = "optSharp"
    Me.optSharp.Size = New System.Drawing.Size(37, 24)
    Me.optSharp.TabIndex = 8
    Me.optSharp.Text = "#"
    Me.optSharp.UseVisualStyleBackColor = True
    '
    'optPuntoVirgola
    '
    Me.optPuntoVirgola.AutoSize = True
    Me.optPuntoVirgola.Checked = True
    Me.optPuntoVirgola.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.optPuntoVirgola.Location = New System.Drawing.Point(17, 19)
    Me.optPuntoVirgola.Name = "optPuntoVirgola"
    Me.optPuntoVirgola.Size = New System.Drawing.Size(32, 24)
    Me.optPuntoVirgola.TabIndex = 6
    Me.optPuntoVirgola.TabStop = True
    Me.optPuntoVirgola.Text = ";"
    Me.optPuntoVirgola.UseVisualStyleBackColor = True
    '
    'FrmImportaMicrogate
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(409, 231)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.cmdImporta)
    Me.Controls.Add(Me.cmdFile)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.txtFile)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmImportaMicrogate"
    Me.Text = "Importa Microgate"
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtFile As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cmdFile As System.Windows.Forms.Button
  Friend WithEvents cmdImporta As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents optRelativo As System.Windows.Forms.RadioButton
  Friend WithEvents optAssoluto As System.Windows.Forms.RadioButton
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents optArrivo As System.Windows.Forms.RadioButton
  Friend WithEvents optPartenza As System.Windows.Forms.RadioButton
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents optSharp As System.Windows.Forms.RadioButton
  Friend WithEvents optPuntoVirgola As System.Windows.Forms.RadioButton
End Class
