<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaSymbols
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampaSymbols))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.optStampaSocieta = New System.Windows.Forms.RadioButton()
        Me.txtSocieta = New System.Windows.Forms.TextBox()
        Me.cmdSocieta = New System.Windows.Forms.Button()
        Me.optStampaTutte = New System.Windows.Forms.RadioButton()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.chkUnaPerPagina = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udBoxSize = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.udDecimali = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optCategorie = New System.Windows.Forms.RadioButton()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.udCopie = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.udAggiuntive = New System.Windows.Forms.NumericUpDown()
        CType(Me.udBoxSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udDecimali, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udCopie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udAggiuntive, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Obterex Symbols"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(27, 30)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(380, 20)
        Me.txtFile.TabIndex = 1
        '
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(414, 30)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(36, 20)
        Me.cmdFile.TabIndex = 2
        Me.cmdFile.Text = "..."
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'optStampaSocieta
        '
        Me.optStampaSocieta.AutoSize = True
        Me.optStampaSocieta.Checked = True
        Me.optStampaSocieta.Location = New System.Drawing.Point(6, 19)
        Me.optStampaSocieta.Name = "optStampaSocieta"
        Me.optStampaSocieta.Size = New System.Drawing.Size(98, 17)
        Me.optStampaSocieta.TabIndex = 3
        Me.optStampaSocieta.TabStop = True
        Me.optStampaSocieta.Text = "Stampa società"
        Me.optStampaSocieta.UseVisualStyleBackColor = True
        '
        'txtSocieta
        '
        Me.txtSocieta.Enabled = False
        Me.txtSocieta.Location = New System.Drawing.Point(173, 19)
        Me.txtSocieta.Name = "txtSocieta"
        Me.txtSocieta.Size = New System.Drawing.Size(213, 20)
        Me.txtSocieta.TabIndex = 4
        '
        'cmdSocieta
        '
        Me.cmdSocieta.Location = New System.Drawing.Point(392, 19)
        Me.cmdSocieta.Name = "cmdSocieta"
        Me.cmdSocieta.Size = New System.Drawing.Size(36, 20)
        Me.cmdSocieta.TabIndex = 5
        Me.cmdSocieta.Text = "..."
        Me.cmdSocieta.UseVisualStyleBackColor = True
        '
        'optStampaTutte
        '
        Me.optStampaTutte.AutoSize = True
        Me.optStampaTutte.Location = New System.Drawing.Point(6, 57)
        Me.optStampaTutte.Name = "optStampaTutte"
        Me.optStampaTutte.Size = New System.Drawing.Size(133, 17)
        Me.optStampaTutte.TabIndex = 6
        Me.optStampaTutte.Text = "Stampa tutte le società"
        Me.optStampaTutte.UseVisualStyleBackColor = True
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(282, 261)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(75, 23)
        Me.cmdStampa.TabIndex = 50
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(363, 261)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsci.TabIndex = 51
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'chkUnaPerPagina
        '
        Me.chkUnaPerPagina.AutoSize = True
        Me.chkUnaPerPagina.Checked = True
        Me.chkUnaPerPagina.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUnaPerPagina.Location = New System.Drawing.Point(12, 235)
        Me.chkUnaPerPagina.Name = "chkUnaPerPagina"
        Me.chkUnaPerPagina.Size = New System.Drawing.Size(169, 17)
        Me.chkUnaPerPagina.TabIndex = 20
        Me.chkUnaPerPagina.Text = "Raggruppa in pagine separate"
        Me.chkUnaPerPagina.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Dimensione Rettangolo (mm)"
        '
        'udBoxSize
        '
        Me.udBoxSize.Location = New System.Drawing.Point(168, 262)
        Me.udBoxSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udBoxSize.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udBoxSize.Name = "udBoxSize"
        Me.udBoxSize.Size = New System.Drawing.Size(49, 20)
        Me.udBoxSize.TabIndex = 21
        Me.udBoxSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udBoxSize.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.udAggiuntive)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.udCopie)
        Me.GroupBox1.Controls.Add(Me.cmbCategoria)
        Me.GroupBox1.Controls.Add(Me.optCategoria)
        Me.GroupBox1.Controls.Add(Me.optCategorie)
        Me.GroupBox1.Controls.Add(Me.optStampaSocieta)
        Me.GroupBox1.Controls.Add(Me.txtSocieta)
        Me.GroupBox1.Controls.Add(Me.cmdSocieta)
        Me.GroupBox1.Controls.Add(Me.optStampaTutte)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 161)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stampa"
        '
        'udDecimali
        '
        Me.udDecimali.Location = New System.Drawing.Point(225, 262)
        Me.udDecimali.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.udDecimali.Name = "udDecimali"
        Me.udDecimali.Size = New System.Drawing.Size(31, 20)
        Me.udDecimali.TabIndex = 52
        Me.udDecimali.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(214, 258)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 24)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "."
        '
        'optCategorie
        '
        Me.optCategorie.AutoSize = True
        Me.optCategorie.Location = New System.Drawing.Point(6, 129)
        Me.optCategorie.Name = "optCategorie"
        Me.optCategorie.Size = New System.Drawing.Size(236, 17)
        Me.optCategorie.TabIndex = 10
        Me.optCategorie.Text = "Stampa tutte categorie (per numero iscrizioni)"
        Me.optCategorie.UseVisualStyleBackColor = True
        '
        'optCategoria
        '
        Me.optCategoria.AutoSize = True
        Me.optCategoria.Location = New System.Drawing.Point(6, 93)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.Size = New System.Drawing.Size(108, 17)
        Me.optCategoria.TabIndex = 8
        Me.optCategoria.Text = "Stampa categoria"
        Me.optCategoria.UseVisualStyleBackColor = True
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(156, 89)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(148, 21)
        Me.cmbCategoria.TabIndex = 9
        '
        'udCopie
        '
        Me.udCopie.Location = New System.Drawing.Point(373, 90)
        Me.udCopie.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udCopie.Name = "udCopie"
        Me.udCopie.Size = New System.Drawing.Size(53, 20)
        Me.udCopie.TabIndex = 10
        Me.udCopie.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udCopie.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(324, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Copie"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(267, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Stampe Aggiuntive"
        '
        'udAggiuntive
        '
        Me.udAggiuntive.Location = New System.Drawing.Point(373, 129)
        Me.udAggiuntive.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udAggiuntive.Name = "udAggiuntive"
        Me.udAggiuntive.Size = New System.Drawing.Size(53, 20)
        Me.udAggiuntive.TabIndex = 12
        Me.udAggiuntive.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udAggiuntive.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmStampaSymbols
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 296)
        Me.Controls.Add(Me.udDecimali)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.udBoxSize)
        Me.Controls.Add(Me.chkUnaPerPagina)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmdFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStampaSymbols"
        Me.Text = "Stampa Descrizione Punti"
        CType(Me.udBoxSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udDecimali, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udCopie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udAggiuntive, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents optStampaSocieta As System.Windows.Forms.RadioButton
    Friend WithEvents txtSocieta As System.Windows.Forms.TextBox
    Friend WithEvents cmdSocieta As System.Windows.Forms.Button
    Friend WithEvents optStampaTutte As System.Windows.Forms.RadioButton
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents chkUnaPerPagina As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udBoxSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents udDecimali As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optCategorie As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents udAggiuntive As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udCopie As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents optCategoria As System.Windows.Forms.RadioButton
End Class
