<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIscrizioniKnockOut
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIscrizioniKnockOut))
        Me.cmdAvanti = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optQuestaGara = New System.Windows.Forms.RadioButton()
        Me.chkAzzeraNumeroCard = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkModificaPrefissoPettorale = New System.Windows.Forms.CheckBox()
        Me.groupSingle = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udPettorale = New System.Windows.Forms.NumericUpDown()
        Me.optMD = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.udGara = New System.Windows.Forms.NumericUpDown()
        Me.optGaraSingola = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtGara = New System.Windows.Forms.TextBox()
        Me.udFileNumeroGara = New System.Windows.Forms.NumericUpDown()
        Me.cmdApri = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkCancella = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkPettorali = New System.Windows.Forms.CheckBox()
        Me.cmbFase = New System.Windows.Forms.ComboBox()
        Me.grpQuarti = New System.Windows.Forms.GroupBox()
        Me.chkPartenzaQF = New System.Windows.Forms.CheckBox()
        Me.dtQFConsolazione = New System.Windows.Forms.DateTimePicker()
        Me.dtQF6 = New System.Windows.Forms.DateTimePicker()
        Me.dtQF5 = New System.Windows.Forms.DateTimePicker()
        Me.dtQF4 = New System.Windows.Forms.DateTimePicker()
        Me.dtQF3 = New System.Windows.Forms.DateTimePicker()
        Me.dtQF2 = New System.Windows.Forms.DateTimePicker()
        Me.dtQF1 = New System.Windows.Forms.DateTimePicker()
        Me.cmbQFConsolazione = New System.Windows.Forms.ComboBox()
        Me.chkQFIscriviRimanenti = New System.Windows.Forms.CheckBox()
        Me.chkQualificazione3Batterie = New System.Windows.Forms.CheckBox()
        Me.lblSelQ3 = New System.Windows.Forms.Label()
        Me.cmbSelQ3 = New System.Windows.Forms.ComboBox()
        Me.lblSelQ2 = New System.Windows.Forms.Label()
        Me.cmbSelQ2 = New System.Windows.Forms.ComboBox()
        Me.chkCreaCategorieQF = New System.Windows.Forms.CheckBox()
        Me.cmbCatQF6 = New System.Windows.Forms.ComboBox()
        Me.cmbCatQF5 = New System.Windows.Forms.ComboBox()
        Me.cmbCatQF4 = New System.Windows.Forms.ComboBox()
        Me.cmbCatQF3 = New System.Windows.Forms.ComboBox()
        Me.cmbCatQF2 = New System.Windows.Forms.ComboBox()
        Me.cmbCatQF1 = New System.Windows.Forms.ComboBox()
        Me.lblCatQF6 = New System.Windows.Forms.Label()
        Me.lblCatQF5 = New System.Windows.Forms.Label()
        Me.lblCatQF4 = New System.Windows.Forms.Label()
        Me.lblCatQF3 = New System.Windows.Forms.Label()
        Me.lblCatQF2 = New System.Windows.Forms.Label()
        Me.lblCatQF1 = New System.Windows.Forms.Label()
        Me.lblSelQ1 = New System.Windows.Forms.Label()
        Me.cmbSelQ1 = New System.Windows.Forms.ComboBox()
        Me.cmdFine = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpSemifinali = New System.Windows.Forms.GroupBox()
        Me.dtSFConsolazione = New System.Windows.Forms.DateTimePicker()
        Me.chkPartenzaSF = New System.Windows.Forms.CheckBox()
        Me.dtSF3 = New System.Windows.Forms.DateTimePicker()
        Me.dtSF2 = New System.Windows.Forms.DateTimePicker()
        Me.dtSF1 = New System.Windows.Forms.DateTimePicker()
        Me.cmbSFConsolazione = New System.Windows.Forms.ComboBox()
        Me.chkSFIscriviRimanenti = New System.Windows.Forms.CheckBox()
        Me.chkQualificazioniSFUnaGara = New System.Windows.Forms.CheckBox()
        Me.cmbCatSF3 = New System.Windows.Forms.ComboBox()
        Me.cmbCatSF2 = New System.Windows.Forms.ComboBox()
        Me.cmbCatSF1 = New System.Windows.Forms.ComboBox()
        Me.lblCatSF3 = New System.Windows.Forms.Label()
        Me.lblCatSF2 = New System.Windows.Forms.Label()
        Me.lblCatSF1 = New System.Windows.Forms.Label()
        Me.chkCreaCategorieSF = New System.Windows.Forms.CheckBox()
        Me.cmbSelQF6 = New System.Windows.Forms.ComboBox()
        Me.cmbSelQF5 = New System.Windows.Forms.ComboBox()
        Me.cmbSelQF4 = New System.Windows.Forms.ComboBox()
        Me.cmbSelQF3 = New System.Windows.Forms.ComboBox()
        Me.cmbSelQF2 = New System.Windows.Forms.ComboBox()
        Me.cmbSelQF1 = New System.Windows.Forms.ComboBox()
        Me.lblQF6 = New System.Windows.Forms.Label()
        Me.lblQF5 = New System.Windows.Forms.Label()
        Me.lblQF4 = New System.Windows.Forms.Label()
        Me.lblQF3 = New System.Windows.Forms.Label()
        Me.lblQF2 = New System.Windows.Forms.Label()
        Me.lblQF1 = New System.Windows.Forms.Label()
        Me.grpFinale = New System.Windows.Forms.GroupBox()
        Me.chkFinalePartenza = New System.Windows.Forms.CheckBox()
        Me.dtFinaleConsolazione = New System.Windows.Forms.DateTimePicker()
        Me.dtFinale = New System.Windows.Forms.DateTimePicker()
        Me.cmbFConsolazione = New System.Windows.Forms.ComboBox()
        Me.chkFIscriviRimanenti = New System.Windows.Forms.CheckBox()
        Me.cmbSelSF3 = New System.Windows.Forms.ComboBox()
        Me.cmbSelSF2 = New System.Windows.Forms.ComboBox()
        Me.cmbSelSF1 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkCreaCategorieF = New System.Windows.Forms.CheckBox()
        Me.cmbCatFinale = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkModificaPettorale = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udPettorale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.udFileNumeroGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpQuarti.SuspendLayout()
        Me.grpSemifinali.SuspendLayout()
        Me.grpFinale.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAvanti
        '
        Me.cmdAvanti.Location = New System.Drawing.Point(284, 347)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.Size = New System.Drawing.Size(75, 23)
        Me.cmdAvanti.TabIndex = 5
        Me.cmdAvanti.Text = "Avanti -->"
        Me.cmdAvanti.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(12, 347)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chkModificaPettorale)
        Me.GroupBox1.Controls.Add(Me.optQuestaGara)
        Me.GroupBox1.Controls.Add(Me.chkAzzeraNumeroCard)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkModificaPrefissoPettorale)
        Me.GroupBox1.Controls.Add(Me.groupSingle)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.udPettorale)
        Me.GroupBox1.Controls.Add(Me.optMD)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.optGaraSingola)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.chkCancella)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkPettorali)
        Me.GroupBox1.Controls.Add(Me.cmbFase)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(428, 329)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleziona Gara"
        '
        'optQuestaGara
        '
        Me.optQuestaGara.AutoSize = True
        Me.optQuestaGara.Location = New System.Drawing.Point(9, 160)
        Me.optQuestaGara.Name = "optQuestaGara"
        Me.optQuestaGara.Size = New System.Drawing.Size(83, 17)
        Me.optQuestaGara.TabIndex = 26
        Me.optQuestaGara.Text = "Questa gara"
        Me.optQuestaGara.UseVisualStyleBackColor = True
        '
        'chkAzzeraNumeroCard
        '
        Me.chkAzzeraNumeroCard.AutoSize = True
        Me.chkAzzeraNumeroCard.Location = New System.Drawing.Point(203, 305)
        Me.chkAzzeraNumeroCard.Name = "chkAzzeraNumeroCard"
        Me.chkAzzeraNumeroCard.Size = New System.Drawing.Size(162, 17)
        Me.chkAzzeraNumeroCard.TabIndex = 27
        Me.chkAzzeraNumeroCard.Text = "Azzera card fase precedente"
        Me.chkAzzeraNumeroCard.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(220, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "3xxx Quarti, 2xxx Semifinali, 1xxx Finali"
        '
        'chkModificaPrefissoPettorale
        '
        Me.chkModificaPrefissoPettorale.AutoSize = True
        Me.chkModificaPrefissoPettorale.Checked = True
        Me.chkModificaPrefissoPettorale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkModificaPrefissoPettorale.Location = New System.Drawing.Point(203, 231)
        Me.chkModificaPrefissoPettorale.Name = "chkModificaPrefissoPettorale"
        Me.chkModificaPrefissoPettorale.Size = New System.Drawing.Size(149, 17)
        Me.chkModificaPrefissoPettorale.TabIndex = 22
        Me.chkModificaPrefissoPettorale.Text = "Modifica prefisso pettorale"
        Me.chkModificaPrefissoPettorale.UseVisualStyleBackColor = True
        '
        'groupSingle
        '
        Me.groupSingle.Location = New System.Drawing.Point(6, 164)
        Me.groupSingle.Name = "groupSingle"
        Me.groupSingle.Size = New System.Drawing.Size(416, 26)
        Me.groupSingle.TabIndex = 14
        Me.groupSingle.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 304)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Pettorale Base"
        '
        'udPettorale
        '
        Me.udPettorale.Location = New System.Drawing.Point(122, 302)
        Me.udPettorale.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.udPettorale.Name = "udPettorale"
        Me.udPettorale.Size = New System.Drawing.Size(52, 20)
        Me.udPettorale.TabIndex = 24
        Me.udPettorale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optMD
        '
        Me.optMD.AutoSize = True
        Me.optMD.Location = New System.Drawing.Point(10, 110)
        Me.optMD.Name = "optMD"
        Me.optMD.Size = New System.Drawing.Size(69, 17)
        Me.optMD.TabIndex = 5
        Me.optMD.Text = "Multidays"
        Me.optMD.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.udGara)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 110)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(416, 47)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(30, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Gara"
        '
        'udGara
        '
        Me.udGara.Location = New System.Drawing.Point(201, 19)
        Me.udGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udGara.Name = "udGara"
        Me.udGara.Size = New System.Drawing.Size(59, 20)
        Me.udGara.TabIndex = 6
        Me.udGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'optGaraSingola
        '
        Me.optGaraSingola.AutoSize = True
        Me.optGaraSingola.Checked = True
        Me.optGaraSingola.Location = New System.Drawing.Point(10, 23)
        Me.optGaraSingola.Name = "optGaraSingola"
        Me.optGaraSingola.Size = New System.Drawing.Size(65, 17)
        Me.optGaraSingola.TabIndex = 7
        Me.optGaraSingola.TabStop = True
        Me.optGaraSingola.Text = "File gara"
        Me.optGaraSingola.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtGara)
        Me.GroupBox2.Controls.Add(Me.udFileNumeroGara)
        Me.GroupBox2.Controls.Add(Me.cmdApri)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 23)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(415, 80)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        '
        'txtGara
        '
        Me.txtGara.Location = New System.Drawing.Point(15, 21)
        Me.txtGara.Name = "txtGara"
        Me.txtGara.Size = New System.Drawing.Size(353, 20)
        Me.txtGara.TabIndex = 0
        '
        'udFileNumeroGara
        '
        Me.udFileNumeroGara.Location = New System.Drawing.Point(200, 52)
        Me.udFileNumeroGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udFileNumeroGara.Name = "udFileNumeroGara"
        Me.udFileNumeroGara.Size = New System.Drawing.Size(59, 20)
        Me.udFileNumeroGara.TabIndex = 9
        Me.udFileNumeroGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udFileNumeroGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmdApri
        '
        Me.cmdApri.Location = New System.Drawing.Point(374, 19)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(27, 23)
        Me.cmdApri.TabIndex = 1
        Me.cmdApri.Text = "..."
        Me.cmdApri.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Numero gara da importare"
        '
        'chkCancella
        '
        Me.chkCancella.AutoSize = True
        Me.chkCancella.Location = New System.Drawing.Point(22, 265)
        Me.chkCancella.Name = "chkCancella"
        Me.chkCancella.Size = New System.Drawing.Size(154, 17)
        Me.chkCancella.TabIndex = 23
        Me.chkCancella.Text = "Cancella gli atleti già inseriti"
        Me.chkCancella.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 201)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Fase"
        '
        'chkPettorali
        '
        Me.chkPettorali.AutoSize = True
        Me.chkPettorali.Checked = True
        Me.chkPettorali.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPettorali.Location = New System.Drawing.Point(22, 230)
        Me.chkPettorali.Name = "chkPettorali"
        Me.chkPettorali.Size = New System.Drawing.Size(143, 17)
        Me.chkPettorali.TabIndex = 21
        Me.chkPettorali.Text = "Mantieni Numeri Pettorali"
        Me.chkPettorali.UseVisualStyleBackColor = True
        '
        'cmbFase
        '
        Me.cmbFase.FormattingEnabled = True
        Me.cmbFase.Location = New System.Drawing.Point(91, 199)
        Me.cmbFase.Name = "cmbFase"
        Me.cmbFase.Size = New System.Drawing.Size(222, 21)
        Me.cmbFase.TabIndex = 20
        '
        'grpQuarti
        '
        Me.grpQuarti.Controls.Add(Me.chkPartenzaQF)
        Me.grpQuarti.Controls.Add(Me.dtQFConsolazione)
        Me.grpQuarti.Controls.Add(Me.dtQF6)
        Me.grpQuarti.Controls.Add(Me.dtQF5)
        Me.grpQuarti.Controls.Add(Me.dtQF4)
        Me.grpQuarti.Controls.Add(Me.dtQF3)
        Me.grpQuarti.Controls.Add(Me.dtQF2)
        Me.grpQuarti.Controls.Add(Me.dtQF1)
        Me.grpQuarti.Controls.Add(Me.cmbQFConsolazione)
        Me.grpQuarti.Controls.Add(Me.chkQFIscriviRimanenti)
        Me.grpQuarti.Controls.Add(Me.chkQualificazione3Batterie)
        Me.grpQuarti.Controls.Add(Me.lblSelQ3)
        Me.grpQuarti.Controls.Add(Me.cmbSelQ3)
        Me.grpQuarti.Controls.Add(Me.lblSelQ2)
        Me.grpQuarti.Controls.Add(Me.cmbSelQ2)
        Me.grpQuarti.Controls.Add(Me.chkCreaCategorieQF)
        Me.grpQuarti.Controls.Add(Me.cmbCatQF6)
        Me.grpQuarti.Controls.Add(Me.cmbCatQF5)
        Me.grpQuarti.Controls.Add(Me.cmbCatQF4)
        Me.grpQuarti.Controls.Add(Me.cmbCatQF3)
        Me.grpQuarti.Controls.Add(Me.cmbCatQF2)
        Me.grpQuarti.Controls.Add(Me.cmbCatQF1)
        Me.grpQuarti.Controls.Add(Me.lblCatQF6)
        Me.grpQuarti.Controls.Add(Me.lblCatQF5)
        Me.grpQuarti.Controls.Add(Me.lblCatQF4)
        Me.grpQuarti.Controls.Add(Me.lblCatQF3)
        Me.grpQuarti.Controls.Add(Me.lblCatQF2)
        Me.grpQuarti.Controls.Add(Me.lblCatQF1)
        Me.grpQuarti.Controls.Add(Me.lblSelQ1)
        Me.grpQuarti.Controls.Add(Me.cmbSelQ1)
        Me.grpQuarti.Location = New System.Drawing.Point(446, 12)
        Me.grpQuarti.Name = "grpQuarti"
        Me.grpQuarti.Size = New System.Drawing.Size(428, 329)
        Me.grpQuarti.TabIndex = 5
        Me.grpQuarti.TabStop = False
        Me.grpQuarti.Text = "Quarti di finale"
        '
        'chkPartenzaQF
        '
        Me.chkPartenzaQF.AutoSize = True
        Me.chkPartenzaQF.Location = New System.Drawing.Point(343, 121)
        Me.chkPartenzaQF.Name = "chkPartenzaQF"
        Me.chkPartenzaQF.Size = New System.Drawing.Size(68, 17)
        Me.chkPartenzaQF.TabIndex = 15
        Me.chkPartenzaQF.Text = "Partenza"
        Me.chkPartenzaQF.UseVisualStyleBackColor = True
        '
        'dtQFConsolazione
        '
        Me.dtQFConsolazione.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQFConsolazione.Location = New System.Drawing.Point(348, 294)
        Me.dtQFConsolazione.Name = "dtQFConsolazione"
        Me.dtQFConsolazione.ShowUpDown = True
        Me.dtQFConsolazione.Size = New System.Drawing.Size(66, 20)
        Me.dtQFConsolazione.TabIndex = 38
        '
        'dtQF6
        '
        Me.dtQF6.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQF6.Location = New System.Drawing.Point(348, 268)
        Me.dtQF6.Name = "dtQF6"
        Me.dtQF6.ShowUpDown = True
        Me.dtQF6.Size = New System.Drawing.Size(66, 20)
        Me.dtQF6.TabIndex = 36
        '
        'dtQF5
        '
        Me.dtQF5.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQF5.Location = New System.Drawing.Point(348, 242)
        Me.dtQF5.Name = "dtQF5"
        Me.dtQF5.ShowUpDown = True
        Me.dtQF5.Size = New System.Drawing.Size(66, 20)
        Me.dtQF5.TabIndex = 34
        '
        'dtQF4
        '
        Me.dtQF4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQF4.Location = New System.Drawing.Point(348, 216)
        Me.dtQF4.Name = "dtQF4"
        Me.dtQF4.ShowUpDown = True
        Me.dtQF4.Size = New System.Drawing.Size(66, 20)
        Me.dtQF4.TabIndex = 32
        '
        'dtQF3
        '
        Me.dtQF3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQF3.Location = New System.Drawing.Point(348, 190)
        Me.dtQF3.Name = "dtQF3"
        Me.dtQF3.ShowUpDown = True
        Me.dtQF3.Size = New System.Drawing.Size(66, 20)
        Me.dtQF3.TabIndex = 30
        '
        'dtQF2
        '
        Me.dtQF2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQF2.Location = New System.Drawing.Point(348, 165)
        Me.dtQF2.Name = "dtQF2"
        Me.dtQF2.ShowUpDown = True
        Me.dtQF2.Size = New System.Drawing.Size(66, 20)
        Me.dtQF2.TabIndex = 28
        '
        'dtQF1
        '
        Me.dtQF1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtQF1.Location = New System.Drawing.Point(348, 140)
        Me.dtQF1.Name = "dtQF1"
        Me.dtQF1.ShowUpDown = True
        Me.dtQF1.Size = New System.Drawing.Size(66, 20)
        Me.dtQF1.TabIndex = 26
        '
        'cmbQFConsolazione
        '
        Me.cmbQFConsolazione.FormattingEnabled = True
        Me.cmbQFConsolazione.Location = New System.Drawing.Point(152, 294)
        Me.cmbQFConsolazione.Name = "cmbQFConsolazione"
        Me.cmbQFConsolazione.Size = New System.Drawing.Size(190, 21)
        Me.cmbQFConsolazione.TabIndex = 37
        '
        'chkQFIscriviRimanenti
        '
        Me.chkQFIscriviRimanenti.AutoSize = True
        Me.chkQFIscriviRimanenti.Location = New System.Drawing.Point(26, 296)
        Me.chkQFIscriviRimanenti.Name = "chkQFIscriviRimanenti"
        Me.chkQFIscriviRimanenti.Size = New System.Drawing.Size(109, 17)
        Me.chkQFIscriviRimanenti.TabIndex = 31
        Me.chkQFIscriviRimanenti.Text = "Iscrivi rimanenti in"
        Me.chkQFIscriviRimanenti.UseVisualStyleBackColor = True
        '
        'chkQualificazione3Batterie
        '
        Me.chkQualificazione3Batterie.AutoSize = True
        Me.chkQualificazione3Batterie.Location = New System.Drawing.Point(27, 19)
        Me.chkQualificazione3Batterie.Name = "chkQualificazione3Batterie"
        Me.chkQualificazione3Batterie.Size = New System.Drawing.Size(153, 17)
        Me.chkQualificazione3Batterie.TabIndex = 21
        Me.chkQualificazione3Batterie.Text = "Qualificazione su 3 batterie"
        Me.chkQualificazione3Batterie.UseVisualStyleBackColor = True
        '
        'lblSelQ3
        '
        Me.lblSelQ3.AutoSize = True
        Me.lblSelQ3.Enabled = False
        Me.lblSelQ3.Location = New System.Drawing.Point(24, 95)
        Me.lblSelQ3.Name = "lblSelQ3"
        Me.lblSelQ3.Size = New System.Drawing.Size(130, 13)
        Me.lblSelQ3.TabIndex = 20
        Me.lblSelQ3.Text = "Categoria Qualificazione 3"
        '
        'cmbSelQ3
        '
        Me.cmbSelQ3.Enabled = False
        Me.cmbSelQ3.FormattingEnabled = True
        Me.cmbSelQ3.Location = New System.Drawing.Point(176, 93)
        Me.cmbSelQ3.Name = "cmbSelQ3"
        Me.cmbSelQ3.Size = New System.Drawing.Size(191, 21)
        Me.cmbSelQ3.TabIndex = 24
        '
        'lblSelQ2
        '
        Me.lblSelQ2.AutoSize = True
        Me.lblSelQ2.Enabled = False
        Me.lblSelQ2.Location = New System.Drawing.Point(24, 69)
        Me.lblSelQ2.Name = "lblSelQ2"
        Me.lblSelQ2.Size = New System.Drawing.Size(130, 13)
        Me.lblSelQ2.TabIndex = 18
        Me.lblSelQ2.Text = "Categoria Qualificazione 2"
        '
        'cmbSelQ2
        '
        Me.cmbSelQ2.Enabled = False
        Me.cmbSelQ2.FormattingEnabled = True
        Me.cmbSelQ2.Location = New System.Drawing.Point(176, 66)
        Me.cmbSelQ2.Name = "cmbSelQ2"
        Me.cmbSelQ2.Size = New System.Drawing.Size(191, 21)
        Me.cmbSelQ2.TabIndex = 23
        '
        'chkCreaCategorieQF
        '
        Me.chkCreaCategorieQF.AutoSize = True
        Me.chkCreaCategorieQF.Location = New System.Drawing.Point(27, 123)
        Me.chkCreaCategorieQF.Name = "chkCreaCategorieQF"
        Me.chkCreaCategorieQF.Size = New System.Drawing.Size(96, 17)
        Me.chkCreaCategorieQF.TabIndex = 14
        Me.chkCreaCategorieQF.Text = "Crea Categorie"
        Me.chkCreaCategorieQF.UseVisualStyleBackColor = True
        '
        'cmbCatQF6
        '
        Me.cmbCatQF6.FormattingEnabled = True
        Me.cmbCatQF6.Location = New System.Drawing.Point(152, 268)
        Me.cmbCatQF6.Name = "cmbCatQF6"
        Me.cmbCatQF6.Size = New System.Drawing.Size(190, 21)
        Me.cmbCatQF6.TabIndex = 35
        '
        'cmbCatQF5
        '
        Me.cmbCatQF5.FormattingEnabled = True
        Me.cmbCatQF5.Location = New System.Drawing.Point(152, 242)
        Me.cmbCatQF5.Name = "cmbCatQF5"
        Me.cmbCatQF5.Size = New System.Drawing.Size(190, 21)
        Me.cmbCatQF5.TabIndex = 33
        '
        'cmbCatQF4
        '
        Me.cmbCatQF4.FormattingEnabled = True
        Me.cmbCatQF4.Location = New System.Drawing.Point(152, 216)
        Me.cmbCatQF4.Name = "cmbCatQF4"
        Me.cmbCatQF4.Size = New System.Drawing.Size(190, 21)
        Me.cmbCatQF4.TabIndex = 31
        '
        'cmbCatQF3
        '
        Me.cmbCatQF3.FormattingEnabled = True
        Me.cmbCatQF3.Location = New System.Drawing.Point(152, 190)
        Me.cmbCatQF3.Name = "cmbCatQF3"
        Me.cmbCatQF3.Size = New System.Drawing.Size(190, 21)
        Me.cmbCatQF3.TabIndex = 29
        '
        'cmbCatQF2
        '
        Me.cmbCatQF2.FormattingEnabled = True
        Me.cmbCatQF2.Location = New System.Drawing.Point(152, 165)
        Me.cmbCatQF2.Name = "cmbCatQF2"
        Me.cmbCatQF2.Size = New System.Drawing.Size(190, 21)
        Me.cmbCatQF2.TabIndex = 27
        '
        'cmbCatQF1
        '
        Me.cmbCatQF1.FormattingEnabled = True
        Me.cmbCatQF1.Location = New System.Drawing.Point(152, 140)
        Me.cmbCatQF1.Name = "cmbCatQF1"
        Me.cmbCatQF1.Size = New System.Drawing.Size(190, 21)
        Me.cmbCatQF1.TabIndex = 25
        '
        'lblCatQF6
        '
        Me.lblCatQF6.AutoSize = True
        Me.lblCatQF6.Location = New System.Drawing.Point(24, 271)
        Me.lblCatQF6.Name = "lblCatQF6"
        Me.lblCatQF6.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF6.TabIndex = 7
        Me.lblCatQF6.Text = "QF6"
        '
        'lblCatQF5
        '
        Me.lblCatQF5.AutoSize = True
        Me.lblCatQF5.Location = New System.Drawing.Point(24, 245)
        Me.lblCatQF5.Name = "lblCatQF5"
        Me.lblCatQF5.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF5.TabIndex = 6
        Me.lblCatQF5.Text = "QF5"
        '
        'lblCatQF4
        '
        Me.lblCatQF4.AutoSize = True
        Me.lblCatQF4.Location = New System.Drawing.Point(24, 219)
        Me.lblCatQF4.Name = "lblCatQF4"
        Me.lblCatQF4.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF4.TabIndex = 5
        Me.lblCatQF4.Text = "QF4"
        '
        'lblCatQF3
        '
        Me.lblCatQF3.AutoSize = True
        Me.lblCatQF3.Location = New System.Drawing.Point(24, 193)
        Me.lblCatQF3.Name = "lblCatQF3"
        Me.lblCatQF3.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF3.TabIndex = 4
        Me.lblCatQF3.Text = "QF3"
        '
        'lblCatQF2
        '
        Me.lblCatQF2.AutoSize = True
        Me.lblCatQF2.Location = New System.Drawing.Point(23, 168)
        Me.lblCatQF2.Name = "lblCatQF2"
        Me.lblCatQF2.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF2.TabIndex = 3
        Me.lblCatQF2.Text = "QF2"
        '
        'lblCatQF1
        '
        Me.lblCatQF1.AutoSize = True
        Me.lblCatQF1.Location = New System.Drawing.Point(23, 143)
        Me.lblCatQF1.Name = "lblCatQF1"
        Me.lblCatQF1.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF1.TabIndex = 2
        Me.lblCatQF1.Text = "QF1"
        '
        'lblSelQ1
        '
        Me.lblSelQ1.AutoSize = True
        Me.lblSelQ1.Location = New System.Drawing.Point(24, 43)
        Me.lblSelQ1.Name = "lblSelQ1"
        Me.lblSelQ1.Size = New System.Drawing.Size(130, 13)
        Me.lblSelQ1.TabIndex = 1
        Me.lblSelQ1.Text = "Categoria Qualificazione 1"
        '
        'cmbSelQ1
        '
        Me.cmbSelQ1.FormattingEnabled = True
        Me.cmbSelQ1.Location = New System.Drawing.Point(176, 40)
        Me.cmbSelQ1.Name = "cmbSelQ1"
        Me.cmbSelQ1.Size = New System.Drawing.Size(191, 21)
        Me.cmbSelQ1.TabIndex = 22
        '
        'cmdFine
        '
        Me.cmdFine.Enabled = False
        Me.cmdFine.Location = New System.Drawing.Point(365, 347)
        Me.cmdFine.Name = "cmdFine"
        Me.cmdFine.Size = New System.Drawing.Size(75, 23)
        Me.cmdFine.TabIndex = 6
        Me.cmdFine.Text = "Fine"
        Me.cmdFine.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Enabled = False
        Me.cmdBack.Location = New System.Drawing.Point(203, 347)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(75, 23)
        Me.cmdBack.TabIndex = 4
        Me.cmdBack.Text = "<-- Indietro"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'grpSemifinali
        '
        Me.grpSemifinali.Controls.Add(Me.dtSFConsolazione)
        Me.grpSemifinali.Controls.Add(Me.chkPartenzaSF)
        Me.grpSemifinali.Controls.Add(Me.dtSF3)
        Me.grpSemifinali.Controls.Add(Me.dtSF2)
        Me.grpSemifinali.Controls.Add(Me.dtSF1)
        Me.grpSemifinali.Controls.Add(Me.cmbSFConsolazione)
        Me.grpSemifinali.Controls.Add(Me.chkSFIscriviRimanenti)
        Me.grpSemifinali.Controls.Add(Me.chkQualificazioniSFUnaGara)
        Me.grpSemifinali.Controls.Add(Me.cmbCatSF3)
        Me.grpSemifinali.Controls.Add(Me.cmbCatSF2)
        Me.grpSemifinali.Controls.Add(Me.cmbCatSF1)
        Me.grpSemifinali.Controls.Add(Me.lblCatSF3)
        Me.grpSemifinali.Controls.Add(Me.lblCatSF2)
        Me.grpSemifinali.Controls.Add(Me.lblCatSF1)
        Me.grpSemifinali.Controls.Add(Me.chkCreaCategorieSF)
        Me.grpSemifinali.Controls.Add(Me.cmbSelQF6)
        Me.grpSemifinali.Controls.Add(Me.cmbSelQF5)
        Me.grpSemifinali.Controls.Add(Me.cmbSelQF4)
        Me.grpSemifinali.Controls.Add(Me.cmbSelQF3)
        Me.grpSemifinali.Controls.Add(Me.cmbSelQF2)
        Me.grpSemifinali.Controls.Add(Me.cmbSelQF1)
        Me.grpSemifinali.Controls.Add(Me.lblQF6)
        Me.grpSemifinali.Controls.Add(Me.lblQF5)
        Me.grpSemifinali.Controls.Add(Me.lblQF4)
        Me.grpSemifinali.Controls.Add(Me.lblQF3)
        Me.grpSemifinali.Controls.Add(Me.lblQF2)
        Me.grpSemifinali.Controls.Add(Me.lblQF1)
        Me.grpSemifinali.Location = New System.Drawing.Point(892, 12)
        Me.grpSemifinali.Name = "grpSemifinali"
        Me.grpSemifinali.Size = New System.Drawing.Size(428, 329)
        Me.grpSemifinali.TabIndex = 7
        Me.grpSemifinali.TabStop = False
        Me.grpSemifinali.Text = "Semifinali"
        '
        'dtSFConsolazione
        '
        Me.dtSFConsolazione.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSFConsolazione.Location = New System.Drawing.Point(356, 293)
        Me.dtSFConsolazione.Name = "dtSFConsolazione"
        Me.dtSFConsolazione.ShowUpDown = True
        Me.dtSFConsolazione.Size = New System.Drawing.Size(66, 20)
        Me.dtSFConsolazione.TabIndex = 39
        '
        'chkPartenzaSF
        '
        Me.chkPartenzaSF.AutoSize = True
        Me.chkPartenzaSF.Location = New System.Drawing.Point(349, 196)
        Me.chkPartenzaSF.Name = "chkPartenzaSF"
        Me.chkPartenzaSF.Size = New System.Drawing.Size(68, 17)
        Me.chkPartenzaSF.TabIndex = 35
        Me.chkPartenzaSF.Text = "Partenza"
        Me.chkPartenzaSF.UseVisualStyleBackColor = True
        '
        'dtSF3
        '
        Me.dtSF3.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSF3.Location = New System.Drawing.Point(356, 264)
        Me.dtSF3.Name = "dtSF3"
        Me.dtSF3.ShowUpDown = True
        Me.dtSF3.Size = New System.Drawing.Size(66, 20)
        Me.dtSF3.TabIndex = 38
        '
        'dtSF2
        '
        Me.dtSF2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSF2.Location = New System.Drawing.Point(356, 239)
        Me.dtSF2.Name = "dtSF2"
        Me.dtSF2.ShowUpDown = True
        Me.dtSF2.Size = New System.Drawing.Size(66, 20)
        Me.dtSF2.TabIndex = 37
        '
        'dtSF1
        '
        Me.dtSF1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtSF1.Location = New System.Drawing.Point(356, 215)
        Me.dtSF1.Name = "dtSF1"
        Me.dtSF1.ShowUpDown = True
        Me.dtSF1.Size = New System.Drawing.Size(66, 20)
        Me.dtSF1.TabIndex = 36
        '
        'cmbSFConsolazione
        '
        Me.cmbSFConsolazione.FormattingEnabled = True
        Me.cmbSFConsolazione.Location = New System.Drawing.Point(163, 293)
        Me.cmbSFConsolazione.Name = "cmbSFConsolazione"
        Me.cmbSFConsolazione.Size = New System.Drawing.Size(185, 21)
        Me.cmbSFConsolazione.TabIndex = 34
        '
        'chkSFIscriviRimanenti
        '
        Me.chkSFIscriviRimanenti.AutoSize = True
        Me.chkSFIscriviRimanenti.Location = New System.Drawing.Point(43, 295)
        Me.chkSFIscriviRimanenti.Name = "chkSFIscriviRimanenti"
        Me.chkSFIscriviRimanenti.Size = New System.Drawing.Size(109, 17)
        Me.chkSFIscriviRimanenti.TabIndex = 33
        Me.chkSFIscriviRimanenti.Text = "Iscrivi rimanenti in"
        Me.chkSFIscriviRimanenti.UseVisualStyleBackColor = True
        '
        'chkQualificazioniSFUnaGara
        '
        Me.chkQualificazioniSFUnaGara.AutoSize = True
        Me.chkQualificazioniSFUnaGara.Location = New System.Drawing.Point(44, 19)
        Me.chkQualificazioniSFUnaGara.Name = "chkQualificazioniSFUnaGara"
        Me.chkQualificazioniSFUnaGara.Size = New System.Drawing.Size(151, 17)
        Me.chkQualificazioniSFUnaGara.TabIndex = 1
        Me.chkQualificazioniSFUnaGara.Text = "Qualificazione su una gara"
        Me.chkQualificazioniSFUnaGara.UseVisualStyleBackColor = True
        '
        'cmbCatSF3
        '
        Me.cmbCatSF3.FormattingEnabled = True
        Me.cmbCatSF3.Location = New System.Drawing.Point(163, 263)
        Me.cmbCatSF3.Name = "cmbCatSF3"
        Me.cmbCatSF3.Size = New System.Drawing.Size(185, 21)
        Me.cmbCatSF3.TabIndex = 20
        '
        'cmbCatSF2
        '
        Me.cmbCatSF2.FormattingEnabled = True
        Me.cmbCatSF2.Location = New System.Drawing.Point(163, 239)
        Me.cmbCatSF2.Name = "cmbCatSF2"
        Me.cmbCatSF2.Size = New System.Drawing.Size(185, 21)
        Me.cmbCatSF2.TabIndex = 19
        '
        'cmbCatSF1
        '
        Me.cmbCatSF1.FormattingEnabled = True
        Me.cmbCatSF1.Location = New System.Drawing.Point(163, 215)
        Me.cmbCatSF1.Name = "cmbCatSF1"
        Me.cmbCatSF1.Size = New System.Drawing.Size(185, 21)
        Me.cmbCatSF1.TabIndex = 18
        '
        'lblCatSF3
        '
        Me.lblCatSF3.AutoSize = True
        Me.lblCatSF3.Location = New System.Drawing.Point(42, 266)
        Me.lblCatSF3.Name = "lblCatSF3"
        Me.lblCatSF3.Size = New System.Drawing.Size(26, 13)
        Me.lblCatSF3.TabIndex = 17
        Me.lblCatSF3.Text = "SF3"
        '
        'lblCatSF2
        '
        Me.lblCatSF2.AutoSize = True
        Me.lblCatSF2.Location = New System.Drawing.Point(41, 242)
        Me.lblCatSF2.Name = "lblCatSF2"
        Me.lblCatSF2.Size = New System.Drawing.Size(26, 13)
        Me.lblCatSF2.TabIndex = 16
        Me.lblCatSF2.Text = "SF2"
        '
        'lblCatSF1
        '
        Me.lblCatSF1.AutoSize = True
        Me.lblCatSF1.Location = New System.Drawing.Point(41, 218)
        Me.lblCatSF1.Name = "lblCatSF1"
        Me.lblCatSF1.Size = New System.Drawing.Size(26, 13)
        Me.lblCatSF1.TabIndex = 15
        Me.lblCatSF1.Text = "SF1"
        '
        'chkCreaCategorieSF
        '
        Me.chkCreaCategorieSF.AutoSize = True
        Me.chkCreaCategorieSF.Location = New System.Drawing.Point(44, 199)
        Me.chkCreaCategorieSF.Name = "chkCreaCategorieSF"
        Me.chkCreaCategorieSF.Size = New System.Drawing.Size(96, 17)
        Me.chkCreaCategorieSF.TabIndex = 14
        Me.chkCreaCategorieSF.Text = "Crea Categorie"
        Me.chkCreaCategorieSF.UseVisualStyleBackColor = True
        '
        'cmbSelQF6
        '
        Me.cmbSelQF6.FormattingEnabled = True
        Me.cmbSelQF6.Location = New System.Drawing.Point(163, 169)
        Me.cmbSelQF6.Name = "cmbSelQF6"
        Me.cmbSelQF6.Size = New System.Drawing.Size(185, 21)
        Me.cmbSelQF6.TabIndex = 13
        '
        'cmbSelQF5
        '
        Me.cmbSelQF5.FormattingEnabled = True
        Me.cmbSelQF5.Location = New System.Drawing.Point(163, 144)
        Me.cmbSelQF5.Name = "cmbSelQF5"
        Me.cmbSelQF5.Size = New System.Drawing.Size(185, 21)
        Me.cmbSelQF5.TabIndex = 12
        '
        'cmbSelQF4
        '
        Me.cmbSelQF4.FormattingEnabled = True
        Me.cmbSelQF4.Location = New System.Drawing.Point(163, 119)
        Me.cmbSelQF4.Name = "cmbSelQF4"
        Me.cmbSelQF4.Size = New System.Drawing.Size(185, 21)
        Me.cmbSelQF4.TabIndex = 11
        '
        'cmbSelQF3
        '
        Me.cmbSelQF3.FormattingEnabled = True
        Me.cmbSelQF3.Location = New System.Drawing.Point(163, 94)
        Me.cmbSelQF3.Name = "cmbSelQF3"
        Me.cmbSelQF3.Size = New System.Drawing.Size(185, 21)
        Me.cmbSelQF3.TabIndex = 10
        '
        'cmbSelQF2
        '
        Me.cmbSelQF2.FormattingEnabled = True
        Me.cmbSelQF2.Location = New System.Drawing.Point(163, 69)
        Me.cmbSelQF2.Name = "cmbSelQF2"
        Me.cmbSelQF2.Size = New System.Drawing.Size(185, 21)
        Me.cmbSelQF2.TabIndex = 9
        '
        'cmbSelQF1
        '
        Me.cmbSelQF1.FormattingEnabled = True
        Me.cmbSelQF1.Location = New System.Drawing.Point(163, 44)
        Me.cmbSelQF1.Name = "cmbSelQF1"
        Me.cmbSelQF1.Size = New System.Drawing.Size(185, 21)
        Me.cmbSelQF1.TabIndex = 8
        '
        'lblQF6
        '
        Me.lblQF6.AutoSize = True
        Me.lblQF6.Location = New System.Drawing.Point(41, 172)
        Me.lblQF6.Name = "lblQF6"
        Me.lblQF6.Size = New System.Drawing.Size(27, 13)
        Me.lblQF6.TabIndex = 7
        Me.lblQF6.Text = "QF6"
        '
        'lblQF5
        '
        Me.lblQF5.AutoSize = True
        Me.lblQF5.Location = New System.Drawing.Point(41, 147)
        Me.lblQF5.Name = "lblQF5"
        Me.lblQF5.Size = New System.Drawing.Size(27, 13)
        Me.lblQF5.TabIndex = 6
        Me.lblQF5.Text = "QF5"
        '
        'lblQF4
        '
        Me.lblQF4.AutoSize = True
        Me.lblQF4.Location = New System.Drawing.Point(41, 122)
        Me.lblQF4.Name = "lblQF4"
        Me.lblQF4.Size = New System.Drawing.Size(27, 13)
        Me.lblQF4.TabIndex = 5
        Me.lblQF4.Text = "QF4"
        '
        'lblQF3
        '
        Me.lblQF3.AutoSize = True
        Me.lblQF3.Location = New System.Drawing.Point(41, 96)
        Me.lblQF3.Name = "lblQF3"
        Me.lblQF3.Size = New System.Drawing.Size(27, 13)
        Me.lblQF3.TabIndex = 4
        Me.lblQF3.Text = "QF3"
        '
        'lblQF2
        '
        Me.lblQF2.AutoSize = True
        Me.lblQF2.Location = New System.Drawing.Point(41, 72)
        Me.lblQF2.Name = "lblQF2"
        Me.lblQF2.Size = New System.Drawing.Size(27, 13)
        Me.lblQF2.TabIndex = 3
        Me.lblQF2.Text = "QF2"
        '
        'lblQF1
        '
        Me.lblQF1.AutoSize = True
        Me.lblQF1.Location = New System.Drawing.Point(41, 46)
        Me.lblQF1.Name = "lblQF1"
        Me.lblQF1.Size = New System.Drawing.Size(27, 13)
        Me.lblQF1.TabIndex = 2
        Me.lblQF1.Text = "QF1"
        '
        'grpFinale
        '
        Me.grpFinale.Controls.Add(Me.chkFinalePartenza)
        Me.grpFinale.Controls.Add(Me.dtFinaleConsolazione)
        Me.grpFinale.Controls.Add(Me.dtFinale)
        Me.grpFinale.Controls.Add(Me.cmbFConsolazione)
        Me.grpFinale.Controls.Add(Me.chkFIscriviRimanenti)
        Me.grpFinale.Controls.Add(Me.cmbSelSF3)
        Me.grpFinale.Controls.Add(Me.cmbSelSF2)
        Me.grpFinale.Controls.Add(Me.cmbSelSF1)
        Me.grpFinale.Controls.Add(Me.Label19)
        Me.grpFinale.Controls.Add(Me.Label20)
        Me.grpFinale.Controls.Add(Me.Label21)
        Me.grpFinale.Controls.Add(Me.chkCreaCategorieF)
        Me.grpFinale.Controls.Add(Me.cmbCatFinale)
        Me.grpFinale.Controls.Add(Me.Label27)
        Me.grpFinale.Location = New System.Drawing.Point(446, 363)
        Me.grpFinale.Name = "grpFinale"
        Me.grpFinale.Size = New System.Drawing.Size(428, 329)
        Me.grpFinale.TabIndex = 8
        Me.grpFinale.TabStop = False
        Me.grpFinale.Text = "Finale"
        '
        'chkFinalePartenza
        '
        Me.chkFinalePartenza.AutoSize = True
        Me.chkFinalePartenza.Location = New System.Drawing.Point(343, 157)
        Me.chkFinalePartenza.Name = "chkFinalePartenza"
        Me.chkFinalePartenza.Size = New System.Drawing.Size(68, 17)
        Me.chkFinalePartenza.TabIndex = 37
        Me.chkFinalePartenza.Text = "Partenza"
        Me.chkFinalePartenza.UseVisualStyleBackColor = True
        '
        'dtFinaleConsolazione
        '
        Me.dtFinaleConsolazione.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtFinaleConsolazione.Location = New System.Drawing.Point(352, 238)
        Me.dtFinaleConsolazione.Name = "dtFinaleConsolazione"
        Me.dtFinaleConsolazione.ShowUpDown = True
        Me.dtFinaleConsolazione.Size = New System.Drawing.Size(66, 20)
        Me.dtFinaleConsolazione.TabIndex = 39
        '
        'dtFinale
        '
        Me.dtFinale.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtFinale.Location = New System.Drawing.Point(351, 180)
        Me.dtFinale.Name = "dtFinale"
        Me.dtFinale.ShowUpDown = True
        Me.dtFinale.Size = New System.Drawing.Size(66, 20)
        Me.dtFinale.TabIndex = 38
        '
        'cmbFConsolazione
        '
        Me.cmbFConsolazione.FormattingEnabled = True
        Me.cmbFConsolazione.Location = New System.Drawing.Point(154, 237)
        Me.cmbFConsolazione.Name = "cmbFConsolazione"
        Me.cmbFConsolazione.Size = New System.Drawing.Size(191, 21)
        Me.cmbFConsolazione.TabIndex = 36
        '
        'chkFIscriviRimanenti
        '
        Me.chkFIscriviRimanenti.AutoSize = True
        Me.chkFIscriviRimanenti.Location = New System.Drawing.Point(26, 239)
        Me.chkFIscriviRimanenti.Name = "chkFIscriviRimanenti"
        Me.chkFIscriviRimanenti.Size = New System.Drawing.Size(109, 17)
        Me.chkFIscriviRimanenti.TabIndex = 35
        Me.chkFIscriviRimanenti.Text = "Iscrivi rimanenti in"
        Me.chkFIscriviRimanenti.UseVisualStyleBackColor = True
        '
        'cmbSelSF3
        '
        Me.cmbSelSF3.FormattingEnabled = True
        Me.cmbSelSF3.Location = New System.Drawing.Point(154, 92)
        Me.cmbSelSF3.Name = "cmbSelSF3"
        Me.cmbSelSF3.Size = New System.Drawing.Size(191, 21)
        Me.cmbSelSF3.TabIndex = 20
        '
        'cmbSelSF2
        '
        Me.cmbSelSF2.FormattingEnabled = True
        Me.cmbSelSF2.Location = New System.Drawing.Point(154, 65)
        Me.cmbSelSF2.Name = "cmbSelSF2"
        Me.cmbSelSF2.Size = New System.Drawing.Size(191, 21)
        Me.cmbSelSF2.TabIndex = 19
        '
        'cmbSelSF1
        '
        Me.cmbSelSF1.FormattingEnabled = True
        Me.cmbSelSF1.Location = New System.Drawing.Point(154, 38)
        Me.cmbSelSF1.Name = "cmbSelSF1"
        Me.cmbSelSF1.Size = New System.Drawing.Size(191, 21)
        Me.cmbSelSF1.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(24, 95)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "SF3"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(24, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(26, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "SF2"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(24, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(26, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "SF1"
        '
        'chkCreaCategorieF
        '
        Me.chkCreaCategorieF.AutoSize = True
        Me.chkCreaCategorieF.Location = New System.Drawing.Point(27, 139)
        Me.chkCreaCategorieF.Name = "chkCreaCategorieF"
        Me.chkCreaCategorieF.Size = New System.Drawing.Size(96, 17)
        Me.chkCreaCategorieF.TabIndex = 14
        Me.chkCreaCategorieF.Text = "Crea Categorie"
        Me.chkCreaCategorieF.UseVisualStyleBackColor = True
        '
        'cmbCatFinale
        '
        Me.cmbCatFinale.FormattingEnabled = True
        Me.cmbCatFinale.Location = New System.Drawing.Point(154, 180)
        Me.cmbCatFinale.Name = "cmbCatFinale"
        Me.cmbCatFinale.Size = New System.Drawing.Size(191, 21)
        Me.cmbCatFinale.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(24, 183)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(52, 13)
        Me.Label27.TabIndex = 2
        Me.Label27.Text = "Categoria"
        '
        'chkModificaPettorale
        '
        Me.chkModificaPettorale.AutoSize = True
        Me.chkModificaPettorale.Checked = True
        Me.chkModificaPettorale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkModificaPettorale.Location = New System.Drawing.Point(203, 269)
        Me.chkModificaPettorale.Name = "chkModificaPettorale"
        Me.chkModificaPettorale.Size = New System.Drawing.Size(190, 17)
        Me.chkModificaPettorale.TabIndex = 25
        Me.chkModificaPettorale.Text = "Modifica pettorale fase precedente"
        Me.chkModificaPettorale.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(221, 287)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 12)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "10xxx"
        '
        'FrmIscrizioniKnockOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 376)
        Me.Controls.Add(Me.grpFinale)
        Me.Controls.Add(Me.grpSemifinali)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdFine)
        Me.Controls.Add(Me.grpQuarti)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdAvanti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmIscrizioniKnockOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iscrizioni Knock Out"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udPettorale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.udFileNumeroGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpQuarti.ResumeLayout(False)
        Me.grpQuarti.PerformLayout()
        Me.grpSemifinali.ResumeLayout(False)
        Me.grpSemifinali.PerformLayout()
        Me.grpFinale.ResumeLayout(False)
        Me.grpFinale.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAvanti As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grpQuarti As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFine As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents txtGara As System.Windows.Forms.TextBox
    Friend WithEvents cmdApri As System.Windows.Forms.Button
    Friend WithEvents chkPettorali As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkCancella As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbFase As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelQ1 As System.Windows.Forms.Label
    Friend WithEvents cmbSelQ1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatQF6 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF5 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF4 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF3 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF2 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF1 As System.Windows.Forms.Label
    Friend WithEvents cmbCatQF6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkCreaCategorieQF As System.Windows.Forms.CheckBox
    Friend WithEvents grpSemifinali As System.Windows.Forms.GroupBox
    Friend WithEvents chkCreaCategorieSF As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSelQF6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelQF5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelQF4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelQF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelQF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelQF1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblQF6 As System.Windows.Forms.Label
    Friend WithEvents lblQF5 As System.Windows.Forms.Label
    Friend WithEvents lblQF4 As System.Windows.Forms.Label
    Friend WithEvents lblQF3 As System.Windows.Forms.Label
    Friend WithEvents lblQF2 As System.Windows.Forms.Label
    Friend WithEvents lblQF1 As System.Windows.Forms.Label
    Friend WithEvents cmbCatSF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatSF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatSF1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatSF3 As System.Windows.Forms.Label
    Friend WithEvents lblCatSF2 As System.Windows.Forms.Label
    Friend WithEvents lblCatSF1 As System.Windows.Forms.Label
    Friend WithEvents grpFinale As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSelSF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelSF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSelSF1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkCreaCategorieF As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCatFinale As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblSelQ3 As System.Windows.Forms.Label
    Friend WithEvents cmbSelQ3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelQ2 As System.Windows.Forms.Label
    Friend WithEvents cmbSelQ2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkQualificazione3Batterie As System.Windows.Forms.CheckBox
    Friend WithEvents chkQualificazioniSFUnaGara As System.Windows.Forms.CheckBox
    Friend WithEvents optGaraSingola As System.Windows.Forms.RadioButton
    Friend WithEvents udGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents optMD As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents udFileNumeroGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udPettorale As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbQFConsolazione As System.Windows.Forms.ComboBox
    Friend WithEvents chkQFIscriviRimanenti As System.Windows.Forms.CheckBox
    Friend WithEvents cmbSFConsolazione As System.Windows.Forms.ComboBox
    Friend WithEvents chkSFIscriviRimanenti As System.Windows.Forms.CheckBox
    Friend WithEvents cmbFConsolazione As System.Windows.Forms.ComboBox
    Friend WithEvents chkFIscriviRimanenti As System.Windows.Forms.CheckBox
    Friend WithEvents groupSingle As System.Windows.Forms.GroupBox
    Friend WithEvents chkModificaPrefissoPettorale As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkAzzeraNumeroCard As System.Windows.Forms.CheckBox
    Friend WithEvents optQuestaGara As System.Windows.Forms.RadioButton
    Friend WithEvents chkPartenzaQF As System.Windows.Forms.CheckBox
    Friend WithEvents dtQFConsolazione As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtQF6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtQF5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtQF4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtQF3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtQF2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtQF1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkPartenzaSF As System.Windows.Forms.CheckBox
    Friend WithEvents dtSF3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtSF2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtSF1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtSFConsolazione As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkFinalePartenza As System.Windows.Forms.CheckBox
    Friend WithEvents dtFinaleConsolazione As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtFinale As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkModificaPettorale As System.Windows.Forms.CheckBox
End Class
