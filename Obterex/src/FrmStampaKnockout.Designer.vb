<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStampaKnockout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStampaKnockout))
        Me.chkQualificazione3Batterie = New System.Windows.Forms.CheckBox()
        Me.lblSelQ3 = New System.Windows.Forms.Label()
        Me.cmbCatQ3 = New System.Windows.Forms.ComboBox()
        Me.lblSelQ2 = New System.Windows.Forms.Label()
        Me.cmbCatQ2 = New System.Windows.Forms.ComboBox()
        Me.lblSelQ1 = New System.Windows.Forms.Label()
        Me.cmbCatQ1 = New System.Windows.Forms.ComboBox()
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
        Me.cmbCatSF3 = New System.Windows.Forms.ComboBox()
        Me.cmbCatSF2 = New System.Windows.Forms.ComboBox()
        Me.cmbCatSF1 = New System.Windows.Forms.ComboBox()
        Me.lblCatSF3 = New System.Windows.Forms.Label()
        Me.lblCatSF2 = New System.Windows.Forms.Label()
        Me.lblCatSF1 = New System.Windows.Forms.Label()
        Me.cmbCatFinale = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.groupQ = New System.Windows.Forms.GroupBox()
        Me.chkQualificazioni = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.udQ_FileNumeroGara = New System.Windows.Forms.NumericUpDown()
        Me.udQ_MultiGara = New System.Windows.Forms.NumericUpDown()
        Me.txtQ_FileGara = New System.Windows.Forms.TextBox()
        Me.optQ_QuestaGara = New System.Windows.Forms.RadioButton()
        Me.cmdQ_Apri = New System.Windows.Forms.Button()
        Me.optQ_MD = New System.Windows.Forms.RadioButton()
        Me.optQ_Singola = New System.Windows.Forms.RadioButton()
        Me.grpFile = New System.Windows.Forms.GroupBox()
        Me.GroupF = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udF_FileNumeroGara = New System.Windows.Forms.NumericUpDown()
        Me.udF_MultiGara = New System.Windows.Forms.NumericUpDown()
        Me.txtF_FileGara = New System.Windows.Forms.TextBox()
        Me.optF_QuestaGara = New System.Windows.Forms.RadioButton()
        Me.cmdF_Apri = New System.Windows.Forms.Button()
        Me.optF_MD = New System.Windows.Forms.RadioButton()
        Me.optF_Singola = New System.Windows.Forms.RadioButton()
        Me.GroupSF = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udSF_FileNumeroGara = New System.Windows.Forms.NumericUpDown()
        Me.udSF_MultiGara = New System.Windows.Forms.NumericUpDown()
        Me.txtSF_FileGara = New System.Windows.Forms.TextBox()
        Me.optSF_QuestaGara = New System.Windows.Forms.RadioButton()
        Me.cmdSF_Apri = New System.Windows.Forms.Button()
        Me.optSF_MD = New System.Windows.Forms.RadioButton()
        Me.optSF_Singola = New System.Windows.Forms.RadioButton()
        Me.GroupQF = New System.Windows.Forms.GroupBox()
        Me.ChkQuarti = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udQF_FileNumeroGara = New System.Windows.Forms.NumericUpDown()
        Me.udQF_MultiGara = New System.Windows.Forms.NumericUpDown()
        Me.txtQF_FileGara = New System.Windows.Forms.TextBox()
        Me.optQF_QuestaGara = New System.Windows.Forms.RadioButton()
        Me.cmdQF_Apri = New System.Windows.Forms.Button()
        Me.optQF_MD = New System.Windows.Forms.RadioButton()
        Me.optQF_Singola = New System.Windows.Forms.RadioButton()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdFine = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdAvanti = New System.Windows.Forms.Button()
        Me.grpCategorie = New System.Windows.Forms.GroupBox()
        Me.cmbEsportaTempo = New System.Windows.Forms.ComboBox()
        Me.lblEsportaTempo = New System.Windows.Forms.Label()
        Me.groupQ.SuspendLayout()
        CType(Me.udQ_FileNumeroGara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udQ_MultiGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFile.SuspendLayout()
        Me.GroupF.SuspendLayout()
        CType(Me.udF_FileNumeroGara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udF_MultiGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupSF.SuspendLayout()
        CType(Me.udSF_FileNumeroGara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSF_MultiGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupQF.SuspendLayout()
        CType(Me.udQF_FileNumeroGara, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udQF_MultiGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCategorie.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkQualificazione3Batterie
        '
        Me.chkQualificazione3Batterie.AutoSize = True
        Me.chkQualificazione3Batterie.Location = New System.Drawing.Point(20, 33)
        Me.chkQualificazione3Batterie.Name = "chkQualificazione3Batterie"
        Me.chkQualificazione3Batterie.Size = New System.Drawing.Size(153, 17)
        Me.chkQualificazione3Batterie.TabIndex = 105
        Me.chkQualificazione3Batterie.Text = "Qualificazione su 3 batterie"
        Me.chkQualificazione3Batterie.UseVisualStyleBackColor = True
        '
        'lblSelQ3
        '
        Me.lblSelQ3.AutoSize = True
        Me.lblSelQ3.Enabled = False
        Me.lblSelQ3.Location = New System.Drawing.Point(17, 109)
        Me.lblSelQ3.Name = "lblSelQ3"
        Me.lblSelQ3.Size = New System.Drawing.Size(130, 13)
        Me.lblSelQ3.TabIndex = 104
        Me.lblSelQ3.Text = "Categoria Qualificazione 3"
        '
        'cmbCatQ3
        '
        Me.cmbCatQ3.Enabled = False
        Me.cmbCatQ3.FormattingEnabled = True
        Me.cmbCatQ3.Location = New System.Drawing.Point(169, 107)
        Me.cmbCatQ3.Name = "cmbCatQ3"
        Me.cmbCatQ3.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQ3.TabIndex = 108
        '
        'lblSelQ2
        '
        Me.lblSelQ2.AutoSize = True
        Me.lblSelQ2.Enabled = False
        Me.lblSelQ2.Location = New System.Drawing.Point(17, 83)
        Me.lblSelQ2.Name = "lblSelQ2"
        Me.lblSelQ2.Size = New System.Drawing.Size(130, 13)
        Me.lblSelQ2.TabIndex = 103
        Me.lblSelQ2.Text = "Categoria Qualificazione 2"
        '
        'cmbCatQ2
        '
        Me.cmbCatQ2.Enabled = False
        Me.cmbCatQ2.FormattingEnabled = True
        Me.cmbCatQ2.Location = New System.Drawing.Point(169, 80)
        Me.cmbCatQ2.Name = "cmbCatQ2"
        Me.cmbCatQ2.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQ2.TabIndex = 107
        '
        'lblSelQ1
        '
        Me.lblSelQ1.AutoSize = True
        Me.lblSelQ1.Location = New System.Drawing.Point(17, 57)
        Me.lblSelQ1.Name = "lblSelQ1"
        Me.lblSelQ1.Size = New System.Drawing.Size(130, 13)
        Me.lblSelQ1.TabIndex = 102
        Me.lblSelQ1.Text = "Categoria Qualificazione 1"
        '
        'cmbCatQ1
        '
        Me.cmbCatQ1.FormattingEnabled = True
        Me.cmbCatQ1.Location = New System.Drawing.Point(169, 54)
        Me.cmbCatQ1.Name = "cmbCatQ1"
        Me.cmbCatQ1.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQ1.TabIndex = 106
        '
        'cmbCatQF6
        '
        Me.cmbCatQF6.FormattingEnabled = True
        Me.cmbCatQF6.Location = New System.Drawing.Point(169, 262)
        Me.cmbCatQF6.Name = "cmbCatQF6"
        Me.cmbCatQF6.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQF6.TabIndex = 120
        '
        'cmbCatQF5
        '
        Me.cmbCatQF5.FormattingEnabled = True
        Me.cmbCatQF5.Location = New System.Drawing.Point(169, 236)
        Me.cmbCatQF5.Name = "cmbCatQF5"
        Me.cmbCatQF5.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQF5.TabIndex = 119
        '
        'cmbCatQF4
        '
        Me.cmbCatQF4.FormattingEnabled = True
        Me.cmbCatQF4.Location = New System.Drawing.Point(169, 210)
        Me.cmbCatQF4.Name = "cmbCatQF4"
        Me.cmbCatQF4.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQF4.TabIndex = 118
        '
        'cmbCatQF3
        '
        Me.cmbCatQF3.FormattingEnabled = True
        Me.cmbCatQF3.Location = New System.Drawing.Point(169, 184)
        Me.cmbCatQF3.Name = "cmbCatQF3"
        Me.cmbCatQF3.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQF3.TabIndex = 117
        '
        'cmbCatQF2
        '
        Me.cmbCatQF2.FormattingEnabled = True
        Me.cmbCatQF2.Location = New System.Drawing.Point(169, 159)
        Me.cmbCatQF2.Name = "cmbCatQF2"
        Me.cmbCatQF2.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQF2.TabIndex = 116
        '
        'cmbCatQF1
        '
        Me.cmbCatQF1.FormattingEnabled = True
        Me.cmbCatQF1.Location = New System.Drawing.Point(169, 134)
        Me.cmbCatQF1.Name = "cmbCatQF1"
        Me.cmbCatQF1.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatQF1.TabIndex = 115
        '
        'lblCatQF6
        '
        Me.lblCatQF6.AutoSize = True
        Me.lblCatQF6.Location = New System.Drawing.Point(17, 262)
        Me.lblCatQF6.Name = "lblCatQF6"
        Me.lblCatQF6.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF6.TabIndex = 114
        Me.lblCatQF6.Text = "QF6"
        '
        'lblCatQF5
        '
        Me.lblCatQF5.AutoSize = True
        Me.lblCatQF5.Location = New System.Drawing.Point(17, 236)
        Me.lblCatQF5.Name = "lblCatQF5"
        Me.lblCatQF5.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF5.TabIndex = 113
        Me.lblCatQF5.Text = "QF5"
        '
        'lblCatQF4
        '
        Me.lblCatQF4.AutoSize = True
        Me.lblCatQF4.Location = New System.Drawing.Point(17, 210)
        Me.lblCatQF4.Name = "lblCatQF4"
        Me.lblCatQF4.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF4.TabIndex = 112
        Me.lblCatQF4.Text = "QF4"
        '
        'lblCatQF3
        '
        Me.lblCatQF3.AutoSize = True
        Me.lblCatQF3.Location = New System.Drawing.Point(17, 184)
        Me.lblCatQF3.Name = "lblCatQF3"
        Me.lblCatQF3.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF3.TabIndex = 111
        Me.lblCatQF3.Text = "QF3"
        '
        'lblCatQF2
        '
        Me.lblCatQF2.AutoSize = True
        Me.lblCatQF2.Location = New System.Drawing.Point(17, 159)
        Me.lblCatQF2.Name = "lblCatQF2"
        Me.lblCatQF2.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF2.TabIndex = 110
        Me.lblCatQF2.Text = "QF2"
        '
        'lblCatQF1
        '
        Me.lblCatQF1.AutoSize = True
        Me.lblCatQF1.Location = New System.Drawing.Point(17, 134)
        Me.lblCatQF1.Name = "lblCatQF1"
        Me.lblCatQF1.Size = New System.Drawing.Size(27, 13)
        Me.lblCatQF1.TabIndex = 109
        Me.lblCatQF1.Text = "QF1"
        '
        'cmbCatSF3
        '
        Me.cmbCatSF3.FormattingEnabled = True
        Me.cmbCatSF3.Location = New System.Drawing.Point(169, 340)
        Me.cmbCatSF3.Name = "cmbCatSF3"
        Me.cmbCatSF3.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatSF3.TabIndex = 126
        '
        'cmbCatSF2
        '
        Me.cmbCatSF2.FormattingEnabled = True
        Me.cmbCatSF2.Location = New System.Drawing.Point(169, 314)
        Me.cmbCatSF2.Name = "cmbCatSF2"
        Me.cmbCatSF2.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatSF2.TabIndex = 125
        '
        'cmbCatSF1
        '
        Me.cmbCatSF1.FormattingEnabled = True
        Me.cmbCatSF1.Location = New System.Drawing.Point(169, 288)
        Me.cmbCatSF1.Name = "cmbCatSF1"
        Me.cmbCatSF1.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatSF1.TabIndex = 124
        '
        'lblCatSF3
        '
        Me.lblCatSF3.AutoSize = True
        Me.lblCatSF3.Location = New System.Drawing.Point(18, 340)
        Me.lblCatSF3.Name = "lblCatSF3"
        Me.lblCatSF3.Size = New System.Drawing.Size(26, 13)
        Me.lblCatSF3.TabIndex = 123
        Me.lblCatSF3.Text = "SF3"
        '
        'lblCatSF2
        '
        Me.lblCatSF2.AutoSize = True
        Me.lblCatSF2.Location = New System.Drawing.Point(18, 314)
        Me.lblCatSF2.Name = "lblCatSF2"
        Me.lblCatSF2.Size = New System.Drawing.Size(26, 13)
        Me.lblCatSF2.TabIndex = 122
        Me.lblCatSF2.Text = "SF2"
        '
        'lblCatSF1
        '
        Me.lblCatSF1.AutoSize = True
        Me.lblCatSF1.Location = New System.Drawing.Point(18, 286)
        Me.lblCatSF1.Name = "lblCatSF1"
        Me.lblCatSF1.Size = New System.Drawing.Size(26, 13)
        Me.lblCatSF1.TabIndex = 121
        Me.lblCatSF1.Text = "SF1"
        '
        'cmbCatFinale
        '
        Me.cmbCatFinale.FormattingEnabled = True
        Me.cmbCatFinale.Location = New System.Drawing.Point(169, 366)
        Me.cmbCatFinale.Name = "cmbCatFinale"
        Me.cmbCatFinale.Size = New System.Drawing.Size(166, 21)
        Me.cmbCatFinale.TabIndex = 128
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(18, 366)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(35, 13)
        Me.Label27.TabIndex = 127
        Me.Label27.Text = "Finale"
        '
        'groupQ
        '
        Me.groupQ.Controls.Add(Me.chkQualificazioni)
        Me.groupQ.Controls.Add(Me.Label10)
        Me.groupQ.Controls.Add(Me.udQ_FileNumeroGara)
        Me.groupQ.Controls.Add(Me.udQ_MultiGara)
        Me.groupQ.Controls.Add(Me.txtQ_FileGara)
        Me.groupQ.Controls.Add(Me.optQ_QuestaGara)
        Me.groupQ.Controls.Add(Me.cmdQ_Apri)
        Me.groupQ.Controls.Add(Me.optQ_MD)
        Me.groupQ.Controls.Add(Me.optQ_Singola)
        Me.groupQ.Location = New System.Drawing.Point(6, 16)
        Me.groupQ.Name = "groupQ"
        Me.groupQ.Size = New System.Drawing.Size(342, 124)
        Me.groupQ.TabIndex = 2
        Me.groupQ.TabStop = False
        '
        'chkQualificazioni
        '
        Me.chkQualificazioni.AutoSize = True
        Me.chkQualificazioni.Checked = True
        Me.chkQualificazioni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQualificazioni.Location = New System.Drawing.Point(16, 0)
        Me.chkQualificazioni.Name = "chkQualificazioni"
        Me.chkQualificazioni.Size = New System.Drawing.Size(88, 17)
        Me.chkQualificazioni.TabIndex = 1
        Me.chkQualificazioni.Text = "Qualificazioni"
        Me.chkQualificazioni.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(236, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Gara"
        '
        'udQ_FileNumeroGara
        '
        Me.udQ_FileNumeroGara.Location = New System.Drawing.Point(277, 30)
        Me.udQ_FileNumeroGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udQ_FileNumeroGara.Name = "udQ_FileNumeroGara"
        Me.udQ_FileNumeroGara.Size = New System.Drawing.Size(45, 20)
        Me.udQ_FileNumeroGara.TabIndex = 9
        Me.udQ_FileNumeroGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udQ_FileNumeroGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udQ_MultiGara
        '
        Me.udQ_MultiGara.Location = New System.Drawing.Point(277, 58)
        Me.udQ_MultiGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udQ_MultiGara.Name = "udQ_MultiGara"
        Me.udQ_MultiGara.Size = New System.Drawing.Size(45, 20)
        Me.udQ_MultiGara.TabIndex = 6
        Me.udQ_MultiGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udQ_MultiGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtQ_FileGara
        '
        Me.txtQ_FileGara.Location = New System.Drawing.Point(85, 29)
        Me.txtQ_FileGara.Name = "txtQ_FileGara"
        Me.txtQ_FileGara.Size = New System.Drawing.Size(152, 20)
        Me.txtQ_FileGara.TabIndex = 0
        '
        'optQ_QuestaGara
        '
        Me.optQ_QuestaGara.AutoSize = True
        Me.optQ_QuestaGara.Checked = True
        Me.optQ_QuestaGara.Location = New System.Drawing.Point(14, 87)
        Me.optQ_QuestaGara.Name = "optQ_QuestaGara"
        Me.optQ_QuestaGara.Size = New System.Drawing.Size(83, 17)
        Me.optQ_QuestaGara.TabIndex = 26
        Me.optQ_QuestaGara.TabStop = True
        Me.optQ_QuestaGara.Text = "Questa gara"
        Me.optQ_QuestaGara.UseVisualStyleBackColor = True
        '
        'cmdQ_Apri
        '
        Me.cmdQ_Apri.Location = New System.Drawing.Point(244, 28)
        Me.cmdQ_Apri.Name = "cmdQ_Apri"
        Me.cmdQ_Apri.Size = New System.Drawing.Size(27, 23)
        Me.cmdQ_Apri.TabIndex = 1
        Me.cmdQ_Apri.Text = "..."
        Me.cmdQ_Apri.UseVisualStyleBackColor = True
        '
        'optQ_MD
        '
        Me.optQ_MD.AutoSize = True
        Me.optQ_MD.Location = New System.Drawing.Point(14, 58)
        Me.optQ_MD.Name = "optQ_MD"
        Me.optQ_MD.Size = New System.Drawing.Size(69, 17)
        Me.optQ_MD.TabIndex = 5
        Me.optQ_MD.Text = "Multidays"
        Me.optQ_MD.UseVisualStyleBackColor = True
        '
        'optQ_Singola
        '
        Me.optQ_Singola.AutoSize = True
        Me.optQ_Singola.Location = New System.Drawing.Point(14, 28)
        Me.optQ_Singola.Name = "optQ_Singola"
        Me.optQ_Singola.Size = New System.Drawing.Size(65, 17)
        Me.optQ_Singola.TabIndex = 7
        Me.optQ_Singola.Text = "File gara"
        Me.optQ_Singola.UseVisualStyleBackColor = True
        '
        'grpFile
        '
        Me.grpFile.Controls.Add(Me.GroupF)
        Me.grpFile.Controls.Add(Me.GroupSF)
        Me.grpFile.Controls.Add(Me.GroupQF)
        Me.grpFile.Controls.Add(Me.groupQ)
        Me.grpFile.Location = New System.Drawing.Point(12, 12)
        Me.grpFile.Name = "grpFile"
        Me.grpFile.Size = New System.Drawing.Size(358, 539)
        Me.grpFile.TabIndex = 130
        Me.grpFile.TabStop = False
        Me.grpFile.Text = "File"
        '
        'GroupF
        '
        Me.GroupF.Controls.Add(Me.Label3)
        Me.GroupF.Controls.Add(Me.udF_FileNumeroGara)
        Me.GroupF.Controls.Add(Me.udF_MultiGara)
        Me.GroupF.Controls.Add(Me.txtF_FileGara)
        Me.GroupF.Controls.Add(Me.optF_QuestaGara)
        Me.GroupF.Controls.Add(Me.cmdF_Apri)
        Me.GroupF.Controls.Add(Me.optF_MD)
        Me.GroupF.Controls.Add(Me.optF_Singola)
        Me.GroupF.Location = New System.Drawing.Point(6, 407)
        Me.GroupF.Name = "GroupF"
        Me.GroupF.Size = New System.Drawing.Size(342, 124)
        Me.GroupF.TabIndex = 6
        Me.GroupF.TabStop = False
        Me.GroupF.Text = "Finali"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(236, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Gara"
        '
        'udF_FileNumeroGara
        '
        Me.udF_FileNumeroGara.Location = New System.Drawing.Point(277, 30)
        Me.udF_FileNumeroGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udF_FileNumeroGara.Name = "udF_FileNumeroGara"
        Me.udF_FileNumeroGara.Size = New System.Drawing.Size(45, 20)
        Me.udF_FileNumeroGara.TabIndex = 9
        Me.udF_FileNumeroGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udF_FileNumeroGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udF_MultiGara
        '
        Me.udF_MultiGara.Location = New System.Drawing.Point(277, 58)
        Me.udF_MultiGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udF_MultiGara.Name = "udF_MultiGara"
        Me.udF_MultiGara.Size = New System.Drawing.Size(45, 20)
        Me.udF_MultiGara.TabIndex = 6
        Me.udF_MultiGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udF_MultiGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtF_FileGara
        '
        Me.txtF_FileGara.Location = New System.Drawing.Point(85, 29)
        Me.txtF_FileGara.Name = "txtF_FileGara"
        Me.txtF_FileGara.Size = New System.Drawing.Size(152, 20)
        Me.txtF_FileGara.TabIndex = 0
        '
        'optF_QuestaGara
        '
        Me.optF_QuestaGara.AutoSize = True
        Me.optF_QuestaGara.Checked = True
        Me.optF_QuestaGara.Location = New System.Drawing.Point(14, 87)
        Me.optF_QuestaGara.Name = "optF_QuestaGara"
        Me.optF_QuestaGara.Size = New System.Drawing.Size(83, 17)
        Me.optF_QuestaGara.TabIndex = 26
        Me.optF_QuestaGara.TabStop = True
        Me.optF_QuestaGara.Text = "Questa gara"
        Me.optF_QuestaGara.UseVisualStyleBackColor = True
        '
        'cmdF_Apri
        '
        Me.cmdF_Apri.Location = New System.Drawing.Point(244, 28)
        Me.cmdF_Apri.Name = "cmdF_Apri"
        Me.cmdF_Apri.Size = New System.Drawing.Size(27, 23)
        Me.cmdF_Apri.TabIndex = 1
        Me.cmdF_Apri.Text = "..."
        Me.cmdF_Apri.UseVisualStyleBackColor = True
        '
        'optF_MD
        '
        Me.optF_MD.AutoSize = True
        Me.optF_MD.Location = New System.Drawing.Point(14, 59)
        Me.optF_MD.Name = "optF_MD"
        Me.optF_MD.Size = New System.Drawing.Size(69, 17)
        Me.optF_MD.TabIndex = 5
        Me.optF_MD.Text = "Multidays"
        Me.optF_MD.UseVisualStyleBackColor = True
        '
        'optF_Singola
        '
        Me.optF_Singola.AutoSize = True
        Me.optF_Singola.Location = New System.Drawing.Point(14, 28)
        Me.optF_Singola.Name = "optF_Singola"
        Me.optF_Singola.Size = New System.Drawing.Size(65, 17)
        Me.optF_Singola.TabIndex = 7
        Me.optF_Singola.Text = "File gara"
        Me.optF_Singola.UseVisualStyleBackColor = True
        '
        'GroupSF
        '
        Me.GroupSF.Controls.Add(Me.Label2)
        Me.GroupSF.Controls.Add(Me.udSF_FileNumeroGara)
        Me.GroupSF.Controls.Add(Me.udSF_MultiGara)
        Me.GroupSF.Controls.Add(Me.txtSF_FileGara)
        Me.GroupSF.Controls.Add(Me.optSF_QuestaGara)
        Me.GroupSF.Controls.Add(Me.cmdSF_Apri)
        Me.GroupSF.Controls.Add(Me.optSF_MD)
        Me.GroupSF.Controls.Add(Me.optSF_Singola)
        Me.GroupSF.Location = New System.Drawing.Point(6, 277)
        Me.GroupSF.Name = "GroupSF"
        Me.GroupSF.Size = New System.Drawing.Size(342, 124)
        Me.GroupSF.TabIndex = 5
        Me.GroupSF.TabStop = False
        Me.GroupSF.Text = "Semifinali"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Gara"
        '
        'udSF_FileNumeroGara
        '
        Me.udSF_FileNumeroGara.Location = New System.Drawing.Point(277, 30)
        Me.udSF_FileNumeroGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udSF_FileNumeroGara.Name = "udSF_FileNumeroGara"
        Me.udSF_FileNumeroGara.Size = New System.Drawing.Size(45, 20)
        Me.udSF_FileNumeroGara.TabIndex = 9
        Me.udSF_FileNumeroGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udSF_FileNumeroGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udSF_MultiGara
        '
        Me.udSF_MultiGara.Location = New System.Drawing.Point(277, 58)
        Me.udSF_MultiGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udSF_MultiGara.Name = "udSF_MultiGara"
        Me.udSF_MultiGara.Size = New System.Drawing.Size(45, 20)
        Me.udSF_MultiGara.TabIndex = 6
        Me.udSF_MultiGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udSF_MultiGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtSF_FileGara
        '
        Me.txtSF_FileGara.Location = New System.Drawing.Point(85, 29)
        Me.txtSF_FileGara.Name = "txtSF_FileGara"
        Me.txtSF_FileGara.Size = New System.Drawing.Size(152, 20)
        Me.txtSF_FileGara.TabIndex = 0
        '
        'optSF_QuestaGara
        '
        Me.optSF_QuestaGara.AutoSize = True
        Me.optSF_QuestaGara.Checked = True
        Me.optSF_QuestaGara.Location = New System.Drawing.Point(14, 87)
        Me.optSF_QuestaGara.Name = "optSF_QuestaGara"
        Me.optSF_QuestaGara.Size = New System.Drawing.Size(83, 17)
        Me.optSF_QuestaGara.TabIndex = 26
        Me.optSF_QuestaGara.TabStop = True
        Me.optSF_QuestaGara.Text = "Questa gara"
        Me.optSF_QuestaGara.UseVisualStyleBackColor = True
        '
        'cmdSF_Apri
        '
        Me.cmdSF_Apri.Location = New System.Drawing.Point(244, 28)
        Me.cmdSF_Apri.Name = "cmdSF_Apri"
        Me.cmdSF_Apri.Size = New System.Drawing.Size(27, 23)
        Me.cmdSF_Apri.TabIndex = 1
        Me.cmdSF_Apri.Text = "..."
        Me.cmdSF_Apri.UseVisualStyleBackColor = True
        '
        'optSF_MD
        '
        Me.optSF_MD.AutoSize = True
        Me.optSF_MD.Location = New System.Drawing.Point(14, 58)
        Me.optSF_MD.Name = "optSF_MD"
        Me.optSF_MD.Size = New System.Drawing.Size(69, 17)
        Me.optSF_MD.TabIndex = 5
        Me.optSF_MD.Text = "Multidays"
        Me.optSF_MD.UseVisualStyleBackColor = True
        '
        'optSF_Singola
        '
        Me.optSF_Singola.AutoSize = True
        Me.optSF_Singola.Location = New System.Drawing.Point(14, 28)
        Me.optSF_Singola.Name = "optSF_Singola"
        Me.optSF_Singola.Size = New System.Drawing.Size(65, 17)
        Me.optSF_Singola.TabIndex = 7
        Me.optSF_Singola.Text = "File gara"
        Me.optSF_Singola.UseVisualStyleBackColor = True
        '
        'GroupQF
        '
        Me.GroupQF.Controls.Add(Me.ChkQuarti)
        Me.GroupQF.Controls.Add(Me.Label1)
        Me.GroupQF.Controls.Add(Me.udQF_FileNumeroGara)
        Me.GroupQF.Controls.Add(Me.udQF_MultiGara)
        Me.GroupQF.Controls.Add(Me.txtQF_FileGara)
        Me.GroupQF.Controls.Add(Me.optQF_QuestaGara)
        Me.GroupQF.Controls.Add(Me.cmdQF_Apri)
        Me.GroupQF.Controls.Add(Me.optQF_MD)
        Me.GroupQF.Controls.Add(Me.optQF_Singola)
        Me.GroupQF.Location = New System.Drawing.Point(6, 147)
        Me.GroupQF.Name = "GroupQF"
        Me.GroupQF.Size = New System.Drawing.Size(342, 124)
        Me.GroupQF.TabIndex = 4
        Me.GroupQF.TabStop = False
        '
        'ChkQuarti
        '
        Me.ChkQuarti.AutoSize = True
        Me.ChkQuarti.Checked = True
        Me.ChkQuarti.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkQuarti.Location = New System.Drawing.Point(13, -1)
        Me.ChkQuarti.Name = "ChkQuarti"
        Me.ChkQuarti.Size = New System.Drawing.Size(54, 17)
        Me.ChkQuarti.TabIndex = 3
        Me.ChkQuarti.Text = "Quarti"
        Me.ChkQuarti.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(236, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Gara"
        '
        'udQF_FileNumeroGara
        '
        Me.udQF_FileNumeroGara.Location = New System.Drawing.Point(277, 30)
        Me.udQF_FileNumeroGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udQF_FileNumeroGara.Name = "udQF_FileNumeroGara"
        Me.udQF_FileNumeroGara.Size = New System.Drawing.Size(45, 20)
        Me.udQF_FileNumeroGara.TabIndex = 9
        Me.udQF_FileNumeroGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udQF_FileNumeroGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udQF_MultiGara
        '
        Me.udQF_MultiGara.Location = New System.Drawing.Point(277, 58)
        Me.udQF_MultiGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udQF_MultiGara.Name = "udQF_MultiGara"
        Me.udQF_MultiGara.Size = New System.Drawing.Size(45, 20)
        Me.udQF_MultiGara.TabIndex = 6
        Me.udQF_MultiGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udQF_MultiGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtQF_FileGara
        '
        Me.txtQF_FileGara.Location = New System.Drawing.Point(85, 29)
        Me.txtQF_FileGara.Name = "txtQF_FileGara"
        Me.txtQF_FileGara.Size = New System.Drawing.Size(152, 20)
        Me.txtQF_FileGara.TabIndex = 0
        '
        'optQF_QuestaGara
        '
        Me.optQF_QuestaGara.AutoSize = True
        Me.optQF_QuestaGara.Checked = True
        Me.optQF_QuestaGara.Location = New System.Drawing.Point(14, 87)
        Me.optQF_QuestaGara.Name = "optQF_QuestaGara"
        Me.optQF_QuestaGara.Size = New System.Drawing.Size(83, 17)
        Me.optQF_QuestaGara.TabIndex = 26
        Me.optQF_QuestaGara.TabStop = True
        Me.optQF_QuestaGara.Text = "Questa gara"
        Me.optQF_QuestaGara.UseVisualStyleBackColor = True
        '
        'cmdQF_Apri
        '
        Me.cmdQF_Apri.Location = New System.Drawing.Point(244, 28)
        Me.cmdQF_Apri.Name = "cmdQF_Apri"
        Me.cmdQF_Apri.Size = New System.Drawing.Size(27, 23)
        Me.cmdQF_Apri.TabIndex = 1
        Me.cmdQF_Apri.Text = "..."
        Me.cmdQF_Apri.UseVisualStyleBackColor = True
        '
        'optQF_MD
        '
        Me.optQF_MD.AutoSize = True
        Me.optQF_MD.Location = New System.Drawing.Point(14, 58)
        Me.optQF_MD.Name = "optQF_MD"
        Me.optQF_MD.Size = New System.Drawing.Size(69, 17)
        Me.optQF_MD.TabIndex = 5
        Me.optQF_MD.Text = "Multidays"
        Me.optQF_MD.UseVisualStyleBackColor = True
        '
        'optQF_Singola
        '
        Me.optQF_Singola.AutoSize = True
        Me.optQF_Singola.Location = New System.Drawing.Point(14, 28)
        Me.optQF_Singola.Name = "optQF_Singola"
        Me.optQF_Singola.Size = New System.Drawing.Size(65, 17)
        Me.optQF_Singola.TabIndex = 7
        Me.optQF_Singola.Text = "File gara"
        Me.optQF_Singola.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Enabled = False
        Me.cmdBack.Location = New System.Drawing.Point(133, 557)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(75, 23)
        Me.cmdBack.TabIndex = 132
        Me.cmdBack.Text = "<-- Indietro"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'cmdFine
        '
        Me.cmdFine.Enabled = False
        Me.cmdFine.Location = New System.Drawing.Point(295, 557)
        Me.cmdFine.Name = "cmdFine"
        Me.cmdFine.Size = New System.Drawing.Size(75, 23)
        Me.cmdFine.TabIndex = 134
        Me.cmdFine.Text = "Fine"
        Me.cmdFine.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(12, 557)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 131
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdAvanti
        '
        Me.cmdAvanti.Location = New System.Drawing.Point(214, 557)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.Size = New System.Drawing.Size(75, 23)
        Me.cmdAvanti.TabIndex = 133
        Me.cmdAvanti.Text = "Avanti -->"
        Me.cmdAvanti.UseVisualStyleBackColor = True
        '
        'grpCategorie
        '
        Me.grpCategorie.Controls.Add(Me.cmbEsportaTempo)
        Me.grpCategorie.Controls.Add(Me.lblEsportaTempo)
        Me.grpCategorie.Controls.Add(Me.chkQualificazione3Batterie)
        Me.grpCategorie.Controls.Add(Me.cmbCatQ1)
        Me.grpCategorie.Controls.Add(Me.lblSelQ1)
        Me.grpCategorie.Controls.Add(Me.cmbCatQ2)
        Me.grpCategorie.Controls.Add(Me.lblSelQ2)
        Me.grpCategorie.Controls.Add(Me.cmbCatQ3)
        Me.grpCategorie.Controls.Add(Me.cmbCatFinale)
        Me.grpCategorie.Controls.Add(Me.lblSelQ3)
        Me.grpCategorie.Controls.Add(Me.Label27)
        Me.grpCategorie.Controls.Add(Me.lblCatQF1)
        Me.grpCategorie.Controls.Add(Me.cmbCatSF3)
        Me.grpCategorie.Controls.Add(Me.lblCatQF2)
        Me.grpCategorie.Controls.Add(Me.cmbCatSF2)
        Me.grpCategorie.Controls.Add(Me.lblCatQF3)
        Me.grpCategorie.Controls.Add(Me.cmbCatSF1)
        Me.grpCategorie.Controls.Add(Me.lblCatQF4)
        Me.grpCategorie.Controls.Add(Me.lblCatSF3)
        Me.grpCategorie.Controls.Add(Me.lblCatQF5)
        Me.grpCategorie.Controls.Add(Me.lblCatSF2)
        Me.grpCategorie.Controls.Add(Me.lblCatQF6)
        Me.grpCategorie.Controls.Add(Me.lblCatSF1)
        Me.grpCategorie.Controls.Add(Me.cmbCatQF1)
        Me.grpCategorie.Controls.Add(Me.cmbCatQF6)
        Me.grpCategorie.Controls.Add(Me.cmbCatQF2)
        Me.grpCategorie.Controls.Add(Me.cmbCatQF5)
        Me.grpCategorie.Controls.Add(Me.cmbCatQF3)
        Me.grpCategorie.Controls.Add(Me.cmbCatQF4)
        Me.grpCategorie.Location = New System.Drawing.Point(393, 12)
        Me.grpCategorie.Name = "grpCategorie"
        Me.grpCategorie.Size = New System.Drawing.Size(358, 538)
        Me.grpCategorie.TabIndex = 135
        Me.grpCategorie.TabStop = False
        Me.grpCategorie.Text = "Categorie"
        '
        'cmbEsportaTempo
        '
        Me.cmbEsportaTempo.FormattingEnabled = True
        Me.cmbEsportaTempo.Location = New System.Drawing.Point(169, 511)
        Me.cmbEsportaTempo.Name = "cmbEsportaTempo"
        Me.cmbEsportaTempo.Size = New System.Drawing.Size(166, 21)
        Me.cmbEsportaTempo.TabIndex = 130
        Me.cmbEsportaTempo.Visible = False
        '
        'lblEsportaTempo
        '
        Me.lblEsportaTempo.AutoSize = True
        Me.lblEsportaTempo.Location = New System.Drawing.Point(18, 513)
        Me.lblEsportaTempo.Name = "lblEsportaTempo"
        Me.lblEsportaTempo.Size = New System.Drawing.Size(111, 13)
        Me.lblEsportaTempo.TabIndex = 129
        Me.lblEsportaTempo.Text = "Esporta tempo file IOF"
        Me.lblEsportaTempo.Visible = False
        '
        'FrmStampaKnockout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 585)
        Me.Controls.Add(Me.grpCategorie)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdFine)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdAvanti)
        Me.Controls.Add(Me.grpFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStampaKnockout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Classifica Knockout"
        Me.groupQ.ResumeLayout(False)
        Me.groupQ.PerformLayout()
        CType(Me.udQ_FileNumeroGara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udQ_MultiGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFile.ResumeLayout(False)
        Me.GroupF.ResumeLayout(False)
        Me.GroupF.PerformLayout()
        CType(Me.udF_FileNumeroGara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udF_MultiGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupSF.ResumeLayout(False)
        Me.GroupSF.PerformLayout()
        CType(Me.udSF_FileNumeroGara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSF_MultiGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupQF.ResumeLayout(False)
        Me.GroupQF.PerformLayout()
        CType(Me.udQF_FileNumeroGara, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udQF_MultiGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCategorie.ResumeLayout(False)
        Me.grpCategorie.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkQualificazione3Batterie As System.Windows.Forms.CheckBox
    Friend WithEvents lblSelQ3 As System.Windows.Forms.Label
    Friend WithEvents cmbCatQ3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelQ2 As System.Windows.Forms.Label
    Friend WithEvents cmbCatQ2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelQ1 As System.Windows.Forms.Label
    Friend WithEvents cmbCatQ1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatQF1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatQF6 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF5 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF4 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF3 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF2 As System.Windows.Forms.Label
    Friend WithEvents lblCatQF1 As System.Windows.Forms.Label
    Friend WithEvents cmbCatSF3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatSF2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCatSF1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblCatSF3 As System.Windows.Forms.Label
    Friend WithEvents lblCatSF2 As System.Windows.Forms.Label
    Friend WithEvents lblCatSF1 As System.Windows.Forms.Label
    Friend WithEvents cmbCatFinale As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents groupQ As System.Windows.Forms.GroupBox
    Friend WithEvents chkQualificazioni As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents udQ_FileNumeroGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents udQ_MultiGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtQ_FileGara As System.Windows.Forms.TextBox
    Friend WithEvents optQ_QuestaGara As System.Windows.Forms.RadioButton
    Friend WithEvents cmdQ_Apri As System.Windows.Forms.Button
    Friend WithEvents optQ_MD As System.Windows.Forms.RadioButton
    Friend WithEvents optQ_Singola As System.Windows.Forms.RadioButton
    Friend WithEvents grpFile As System.Windows.Forms.GroupBox
    Friend WithEvents GroupF As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udF_FileNumeroGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents udF_MultiGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtF_FileGara As System.Windows.Forms.TextBox
    Friend WithEvents optF_QuestaGara As System.Windows.Forms.RadioButton
    Friend WithEvents cmdF_Apri As System.Windows.Forms.Button
    Friend WithEvents optF_MD As System.Windows.Forms.RadioButton
    Friend WithEvents optF_Singola As System.Windows.Forms.RadioButton
    Friend WithEvents GroupSF As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udSF_FileNumeroGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents udSF_MultiGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtSF_FileGara As System.Windows.Forms.TextBox
    Friend WithEvents optSF_QuestaGara As System.Windows.Forms.RadioButton
    Friend WithEvents cmdSF_Apri As System.Windows.Forms.Button
    Friend WithEvents optSF_MD As System.Windows.Forms.RadioButton
    Friend WithEvents optSF_Singola As System.Windows.Forms.RadioButton
    Friend WithEvents GroupQF As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udQF_FileNumeroGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents udQF_MultiGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtQF_FileGara As System.Windows.Forms.TextBox
    Friend WithEvents optQF_QuestaGara As System.Windows.Forms.RadioButton
    Friend WithEvents cmdQF_Apri As System.Windows.Forms.Button
    Friend WithEvents optQF_MD As System.Windows.Forms.RadioButton
    Friend WithEvents optQF_Singola As System.Windows.Forms.RadioButton
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdFine As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdAvanti As System.Windows.Forms.Button
    Friend WithEvents grpCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents ChkQuarti As System.Windows.Forms.CheckBox
    Friend WithEvents cmbEsportaTempo As System.Windows.Forms.ComboBox
    Friend WithEvents lblEsportaTempo As System.Windows.Forms.Label
End Class
