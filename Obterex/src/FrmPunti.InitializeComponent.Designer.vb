Partial Class FrmPunti
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPunti))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblPenalita = New System.Windows.Forms.Label()
        Me.ChkTempoLimite = New System.Windows.Forms.CheckBox()
        Me.CartellaLimite = New System.Windows.Forms.GroupBox()
        Me.txtTempoLimite = New System.Windows.Forms.TextBox()
        Me.TxtPenalita = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._ChkObbligatorio_30 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_29 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_28 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_27 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_26 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_25 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_24 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_23 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_22 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_21 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_20 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_19 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_18 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_17 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_16 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_15 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_14 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_13 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_12 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_11 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_10 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_9 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_8 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_7 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_6 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_5 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_4 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_3 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_2 = New System.Windows.Forms.CheckBox()
        Me._ChkObbligatorio_1 = New System.Windows.Forms.CheckBox()
        Me._TxtPunteggio_30 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_29 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_28 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_27 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_26 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_25 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_24 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_23 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_22 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_21 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_20 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_19 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_18 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_17 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_16 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_15 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_14 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_13 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_12 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_11 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_10 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_9 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_8 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_7 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_6 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_5 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_4 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_3 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_2 = New System.Windows.Forms.TextBox()
        Me._TxtPunteggio_1 = New System.Windows.Forms.TextBox()
        Me.CmdSalva = New System.Windows.Forms.Button()
        Me.CmdMancanti = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdCambioCodice = New System.Windows.Forms.Button()
        Me._TxtPunto_30 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_29 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_28 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_27 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_26 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_25 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_24 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_23 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_22 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_21 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_20 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_19 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_18 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_17 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_16 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_15 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_14 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_13 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_12 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_11 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_10 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_9 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_8 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_7 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_6 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_5 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_4 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_3 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_2 = New System.Windows.Forms.TextBox()
        Me._TxtPunto_1 = New System.Windows.Forms.TextBox()
        Me.CmbNumeroPunti = New System.Windows.Forms.ComboBox()
        Me.CmbPercorsi = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblPunteggio3 = New System.Windows.Forms.Label()
        Me.LblPunteggio2 = New System.Windows.Forms.Label()
        Me.LblPunteggio1 = New System.Windows.Forms.Label()
        Me.LblObbligatorio3 = New System.Windows.Forms.Label()
        Me.LblObbligatorio2 = New System.Windows.Forms.Label()
        Me.LblObbligatorio1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._LblPunto_30 = New System.Windows.Forms.Label()
        Me._ImgPunto_30 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_29 = New System.Windows.Forms.Label()
        Me._ImgPunto_29 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_28 = New System.Windows.Forms.Label()
        Me._ImgPunto_28 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_27 = New System.Windows.Forms.Label()
        Me._ImgPunto_27 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_26 = New System.Windows.Forms.Label()
        Me._ImgPunto_26 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_25 = New System.Windows.Forms.Label()
        Me._ImgPunto_25 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_24 = New System.Windows.Forms.Label()
        Me._ImgPunto_24 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_23 = New System.Windows.Forms.Label()
        Me._ImgPunto_23 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_22 = New System.Windows.Forms.Label()
        Me._ImgPunto_22 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_21 = New System.Windows.Forms.Label()
        Me._ImgPunto_21 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_20 = New System.Windows.Forms.Label()
        Me._ImgPunto_20 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_19 = New System.Windows.Forms.Label()
        Me._ImgPunto_19 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_18 = New System.Windows.Forms.Label()
        Me._ImgPunto_18 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_17 = New System.Windows.Forms.Label()
        Me._ImgPunto_17 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_16 = New System.Windows.Forms.Label()
        Me._ImgPunto_16 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_15 = New System.Windows.Forms.Label()
        Me._ImgPunto_15 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_14 = New System.Windows.Forms.Label()
        Me._ImgPunto_14 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_13 = New System.Windows.Forms.Label()
        Me._ImgPunto_13 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_12 = New System.Windows.Forms.Label()
        Me._ImgPunto_12 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_11 = New System.Windows.Forms.Label()
        Me._ImgPunto_11 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_10 = New System.Windows.Forms.Label()
        Me._ImgPunto_10 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_9 = New System.Windows.Forms.Label()
        Me._ImgPunto_9 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_8 = New System.Windows.Forms.Label()
        Me._ImgPunto_8 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_7 = New System.Windows.Forms.Label()
        Me._ImgPunto_7 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_6 = New System.Windows.Forms.Label()
        Me._ImgPunto_6 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_5 = New System.Windows.Forms.Label()
        Me._ImgPunto_5 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_4 = New System.Windows.Forms.Label()
        Me._ImgPunto_4 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_3 = New System.Windows.Forms.Label()
        Me._ImgPunto_3 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_2 = New System.Windows.Forms.Label()
        Me._ImgPunto_2 = New System.Windows.Forms.PictureBox()
        Me._LblPunto_1 = New System.Windows.Forms.Label()
        Me._ImgPunto_1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChkObbligatorio = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.ImgPunto = New Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray(Me.components)
        Me.LblPunto = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.TxtPunteggio = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TxtPunto = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.CartellaLimite.SuspendLayout()
        CType(Me._ImgPunto_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPunto_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkObbligatorio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgPunto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LblPunto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPunteggio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPunto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblPenalita
        '
        Me.LblPenalita.BackColor = System.Drawing.SystemColors.Control
        Me.LblPenalita.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPenalita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPenalita.Location = New System.Drawing.Point(5, 41)
        Me.LblPenalita.Name = "LblPenalita"
        Me.LblPenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPenalita.Size = New System.Drawing.Size(101, 19)
        Me.LblPenalita.TabIndex = 145
        Me.LblPenalita.Text = "Punti Penalità *"
        Me.ToolTip1.SetToolTip(Me.LblPenalita, "Punti di penalità per ogni minuto oltre il tempo limite")
        '
        'ChkTempoLimite
        '
        Me.ChkTempoLimite.BackColor = System.Drawing.SystemColors.Control
        Me.ChkTempoLimite.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkTempoLimite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkTempoLimite.Location = New System.Drawing.Point(232, 56)
        Me.ChkTempoLimite.Name = "ChkTempoLimite"
        Me.ChkTempoLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkTempoLimite.Size = New System.Drawing.Size(121, 25)
        Me.ChkTempoLimite.TabIndex = 148
        Me.ChkTempoLimite.Text = "Utilizza Tempo Limite"
        Me.ChkTempoLimite.UseVisualStyleBackColor = False
        '
        'CartellaLimite
        '
        Me.CartellaLimite.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaLimite.Controls.Add(Me.txtTempoLimite)
        Me.CartellaLimite.Controls.Add(Me.TxtPenalita)
        Me.CartellaLimite.Controls.Add(Me.Label3)
        Me.CartellaLimite.Controls.Add(Me.LblPenalita)
        Me.CartellaLimite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaLimite.Location = New System.Drawing.Point(376, 8)
        Me.CartellaLimite.Name = "CartellaLimite"
        Me.CartellaLimite.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaLimite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaLimite.Size = New System.Drawing.Size(161, 73)
        Me.CartellaLimite.TabIndex = 143
        Me.CartellaLimite.TabStop = False
        '
        'txtTempoLimite
        '
        Me.txtTempoLimite.Location = New System.Drawing.Point(86, 16)
        Me.txtTempoLimite.Name = "txtTempoLimite"
        Me.txtTempoLimite.Size = New System.Drawing.Size(66, 20)
        Me.txtTempoLimite.TabIndex = 147
        '
        'TxtPenalita
        '
        Me.TxtPenalita.AcceptsReturn = True
        Me.TxtPenalita.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPenalita.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPenalita.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPenalita.Location = New System.Drawing.Point(112, 40)
        Me.TxtPenalita.MaxLength = 0
        Me.TxtPenalita.Name = "TxtPenalita"
        Me.TxtPenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPenalita.Size = New System.Drawing.Size(41, 20)
        Me.TxtPenalita.TabIndex = 144
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(129, 25)
        Me.Label3.TabIndex = 146
        Me.Label3.Text = "Tempo Limite"
        '
        '_ChkObbligatorio_30
        '
        Me._ChkObbligatorio_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_30, CType(29, Short))
        Me._ChkObbligatorio_30.Location = New System.Drawing.Point(528, 304)
        Me._ChkObbligatorio_30.Name = "_ChkObbligatorio_30"
        Me._ChkObbligatorio_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_30.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_30.TabIndex = 95
        Me._ChkObbligatorio_30.Text = "Check1"
        Me._ChkObbligatorio_30.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_29
        '
        Me._ChkObbligatorio_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_29, CType(28, Short))
        Me._ChkObbligatorio_29.Location = New System.Drawing.Point(480, 304)
        Me._ChkObbligatorio_29.Name = "_ChkObbligatorio_29"
        Me._ChkObbligatorio_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_29.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_29.TabIndex = 94
        Me._ChkObbligatorio_29.Text = "Check1"
        Me._ChkObbligatorio_29.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_28
        '
        Me._ChkObbligatorio_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_28, CType(27, Short))
        Me._ChkObbligatorio_28.Location = New System.Drawing.Point(432, 304)
        Me._ChkObbligatorio_28.Name = "_ChkObbligatorio_28"
        Me._ChkObbligatorio_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_28.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_28.TabIndex = 93
        Me._ChkObbligatorio_28.Text = "Check1"
        Me._ChkObbligatorio_28.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_27
        '
        Me._ChkObbligatorio_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_27, CType(26, Short))
        Me._ChkObbligatorio_27.Location = New System.Drawing.Point(384, 304)
        Me._ChkObbligatorio_27.Name = "_ChkObbligatorio_27"
        Me._ChkObbligatorio_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_27.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_27.TabIndex = 92
        Me._ChkObbligatorio_27.Text = "Check1"
        Me._ChkObbligatorio_27.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_26
        '
        Me._ChkObbligatorio_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_26, CType(25, Short))
        Me._ChkObbligatorio_26.Location = New System.Drawing.Point(336, 304)
        Me._ChkObbligatorio_26.Name = "_ChkObbligatorio_26"
        Me._ChkObbligatorio_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_26.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_26.TabIndex = 91
        Me._ChkObbligatorio_26.Text = "Check1"
        Me._ChkObbligatorio_26.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_25
        '
        Me._ChkObbligatorio_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_25, CType(24, Short))
        Me._ChkObbligatorio_25.Location = New System.Drawing.Point(288, 304)
        Me._ChkObbligatorio_25.Name = "_ChkObbligatorio_25"
        Me._ChkObbligatorio_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_25.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_25.TabIndex = 90
        Me._ChkObbligatorio_25.Text = "Check1"
        Me._ChkObbligatorio_25.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_24
        '
        Me._ChkObbligatorio_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_24, CType(23, Short))
        Me._ChkObbligatorio_24.Location = New System.Drawing.Point(240, 304)
        Me._ChkObbligatorio_24.Name = "_ChkObbligatorio_24"
        Me._ChkObbligatorio_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_24.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_24.TabIndex = 89
        Me._ChkObbligatorio_24.Text = "Check1"
        Me._ChkObbligatorio_24.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_23
        '
        Me._ChkObbligatorio_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_23, CType(22, Short))
        Me._ChkObbligatorio_23.Location = New System.Drawing.Point(192, 304)
        Me._ChkObbligatorio_23.Name = "_ChkObbligatorio_23"
        Me._ChkObbligatorio_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_23.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_23.TabIndex = 88
        Me._ChkObbligatorio_23.Text = "Check1"
        Me._ChkObbligatorio_23.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_22
        '
        Me._ChkObbligatorio_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_22, CType(21, Short))
        Me._ChkObbligatorio_22.Location = New System.Drawing.Point(144, 304)
        Me._ChkObbligatorio_22.Name = "_ChkObbligatorio_22"
        Me._ChkObbligatorio_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_22.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_22.TabIndex = 87
        Me._ChkObbligatorio_22.Text = "Check1"
        Me._ChkObbligatorio_22.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_21
        '
        Me._ChkObbligatorio_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_21, CType(20, Short))
        Me._ChkObbligatorio_21.Location = New System.Drawing.Point(96, 304)
        Me._ChkObbligatorio_21.Name = "_ChkObbligatorio_21"
        Me._ChkObbligatorio_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_21.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_21.TabIndex = 86
        Me._ChkObbligatorio_21.Text = "Check1"
        Me._ChkObbligatorio_21.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_20
        '
        Me._ChkObbligatorio_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_20, CType(19, Short))
        Me._ChkObbligatorio_20.Location = New System.Drawing.Point(528, 208)
        Me._ChkObbligatorio_20.Name = "_ChkObbligatorio_20"
        Me._ChkObbligatorio_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_20.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_20.TabIndex = 53
        Me._ChkObbligatorio_20.Text = "Check1"
        Me._ChkObbligatorio_20.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_19
        '
        Me._ChkObbligatorio_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_19, CType(18, Short))
        Me._ChkObbligatorio_19.Location = New System.Drawing.Point(480, 208)
        Me._ChkObbligatorio_19.Name = "_ChkObbligatorio_19"
        Me._ChkObbligatorio_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_19.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_19.TabIndex = 52
        Me._ChkObbligatorio_19.Text = "Check1"
        Me._ChkObbligatorio_19.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_18
        '
        Me._ChkObbligatorio_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_18, CType(17, Short))
        Me._ChkObbligatorio_18.Location = New System.Drawing.Point(432, 208)
        Me._ChkObbligatorio_18.Name = "_ChkObbligatorio_18"
        Me._ChkObbligatorio_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_18.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_18.TabIndex = 51
        Me._ChkObbligatorio_18.Text = "Check1"
        Me._ChkObbligatorio_18.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_17
        '
        Me._ChkObbligatorio_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_17, CType(16, Short))
        Me._ChkObbligatorio_17.Location = New System.Drawing.Point(384, 208)
        Me._ChkObbligatorio_17.Name = "_ChkObbligatorio_17"
        Me._ChkObbligatorio_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_17.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_17.TabIndex = 50
        Me._ChkObbligatorio_17.Text = "Check1"
        Me._ChkObbligatorio_17.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_16
        '
        Me._ChkObbligatorio_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_16, CType(15, Short))
        Me._ChkObbligatorio_16.Location = New System.Drawing.Point(336, 208)
        Me._ChkObbligatorio_16.Name = "_ChkObbligatorio_16"
        Me._ChkObbligatorio_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_16.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_16.TabIndex = 49
        Me._ChkObbligatorio_16.Text = "Check1"
        Me._ChkObbligatorio_16.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_15
        '
        Me._ChkObbligatorio_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_15, CType(14, Short))
        Me._ChkObbligatorio_15.Location = New System.Drawing.Point(288, 208)
        Me._ChkObbligatorio_15.Name = "_ChkObbligatorio_15"
        Me._ChkObbligatorio_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_15.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_15.TabIndex = 48
        Me._ChkObbligatorio_15.Text = "Check1"
        Me._ChkObbligatorio_15.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_14
        '
        Me._ChkObbligatorio_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_14, CType(13, Short))
        Me._ChkObbligatorio_14.Location = New System.Drawing.Point(240, 208)
        Me._ChkObbligatorio_14.Name = "_ChkObbligatorio_14"
        Me._ChkObbligatorio_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_14.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_14.TabIndex = 47
        Me._ChkObbligatorio_14.Text = "Check1"
        Me._ChkObbligatorio_14.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_13
        '
        Me._ChkObbligatorio_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_13, CType(12, Short))
        Me._ChkObbligatorio_13.Location = New System.Drawing.Point(192, 208)
        Me._ChkObbligatorio_13.Name = "_ChkObbligatorio_13"
        Me._ChkObbligatorio_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_13.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_13.TabIndex = 46
        Me._ChkObbligatorio_13.Text = "Check1"
        Me._ChkObbligatorio_13.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_12
        '
        Me._ChkObbligatorio_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_12, CType(11, Short))
        Me._ChkObbligatorio_12.Location = New System.Drawing.Point(144, 208)
        Me._ChkObbligatorio_12.Name = "_ChkObbligatorio_12"
        Me._ChkObbligatorio_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_12.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_12.TabIndex = 45
        Me._ChkObbligatorio_12.Text = "Check1"
        Me._ChkObbligatorio_12.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_11
        '
        Me._ChkObbligatorio_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_11, CType(10, Short))
        Me._ChkObbligatorio_11.Location = New System.Drawing.Point(96, 208)
        Me._ChkObbligatorio_11.Name = "_ChkObbligatorio_11"
        Me._ChkObbligatorio_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_11.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_11.TabIndex = 44
        Me._ChkObbligatorio_11.Text = "Check1"
        Me._ChkObbligatorio_11.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_10
        '
        Me._ChkObbligatorio_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_10, CType(9, Short))
        Me._ChkObbligatorio_10.Location = New System.Drawing.Point(528, 112)
        Me._ChkObbligatorio_10.Name = "_ChkObbligatorio_10"
        Me._ChkObbligatorio_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_10.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_10.TabIndex = 12
        Me._ChkObbligatorio_10.Text = "Check1"
        Me._ChkObbligatorio_10.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_9
        '
        Me._ChkObbligatorio_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_9, CType(8, Short))
        Me._ChkObbligatorio_9.Location = New System.Drawing.Point(480, 112)
        Me._ChkObbligatorio_9.Name = "_ChkObbligatorio_9"
        Me._ChkObbligatorio_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_9.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_9.TabIndex = 11
        Me._ChkObbligatorio_9.Text = "Check1"
        Me._ChkObbligatorio_9.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_8
        '
        Me._ChkObbligatorio_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_8, CType(7, Short))
        Me._ChkObbligatorio_8.Location = New System.Drawing.Point(432, 112)
        Me._ChkObbligatorio_8.Name = "_ChkObbligatorio_8"
        Me._ChkObbligatorio_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_8.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_8.TabIndex = 10
        Me._ChkObbligatorio_8.Text = "Check1"
        Me._ChkObbligatorio_8.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_7
        '
        Me._ChkObbligatorio_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_7, CType(6, Short))
        Me._ChkObbligatorio_7.Location = New System.Drawing.Point(384, 112)
        Me._ChkObbligatorio_7.Name = "_ChkObbligatorio_7"
        Me._ChkObbligatorio_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_7.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_7.TabIndex = 9
        Me._ChkObbligatorio_7.Text = "Check1"
        Me._ChkObbligatorio_7.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_6
        '
        Me._ChkObbligatorio_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_6, CType(5, Short))
        Me._ChkObbligatorio_6.Location = New System.Drawing.Point(336, 112)
        Me._ChkObbligatorio_6.Name = "_ChkObbligatorio_6"
        Me._ChkObbligatorio_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_6.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_6.TabIndex = 8
        Me._ChkObbligatorio_6.Text = "Check1"
        Me._ChkObbligatorio_6.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_5
        '
        Me._ChkObbligatorio_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_5, CType(4, Short))
        Me._ChkObbligatorio_5.Location = New System.Drawing.Point(288, 112)
        Me._ChkObbligatorio_5.Name = "_ChkObbligatorio_5"
        Me._ChkObbligatorio_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_5.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_5.TabIndex = 7
        Me._ChkObbligatorio_5.Text = "Check1"
        Me._ChkObbligatorio_5.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_4
        '
        Me._ChkObbligatorio_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_4, CType(3, Short))
        Me._ChkObbligatorio_4.Location = New System.Drawing.Point(240, 112)
        Me._ChkObbligatorio_4.Name = "_ChkObbligatorio_4"
        Me._ChkObbligatorio_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_4.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_4.TabIndex = 6
        Me._ChkObbligatorio_4.Text = "Check1"
        Me._ChkObbligatorio_4.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_3
        '
        Me._ChkObbligatorio_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_3, CType(2, Short))
        Me._ChkObbligatorio_3.Location = New System.Drawing.Point(192, 112)
        Me._ChkObbligatorio_3.Name = "_ChkObbligatorio_3"
        Me._ChkObbligatorio_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_3.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_3.TabIndex = 5
        Me._ChkObbligatorio_3.Text = "Check1"
        Me._ChkObbligatorio_3.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_2
        '
        Me._ChkObbligatorio_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_2, CType(1, Short))
        Me._ChkObbligatorio_2.Location = New System.Drawing.Point(144, 112)
        Me._ChkObbligatorio_2.Name = "_ChkObbligatorio_2"
        Me._ChkObbligatorio_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_2.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_2.TabIndex = 4
        Me._ChkObbligatorio_2.Text = "Check1"
        Me._ChkObbligatorio_2.UseVisualStyleBackColor = False
        '
        '_ChkObbligatorio_1
        '
        Me._ChkObbligatorio_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._ChkObbligatorio_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ChkObbligatorio_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkObbligatorio.SetIndex(Me._ChkObbligatorio_1, CType(0, Short))
        Me._ChkObbligatorio_1.Location = New System.Drawing.Point(96, 112)
        Me._ChkObbligatorio_1.Name = "_ChkObbligatorio_1"
        Me._ChkObbligatorio_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._ChkObbligatorio_1.Size = New System.Drawing.Size(17, 17)
        Me._ChkObbligatorio_1.TabIndex = 3
        Me._ChkObbligatorio_1.Text = "Check1"
        Me._ChkObbligatorio_1.UseVisualStyleBackColor = False
        '
        '_TxtPunteggio_30
        '
        Me._TxtPunteggio_30.AcceptsReturn = True
        Me._TxtPunteggio_30.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_30.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_30, CType(29, Short))
        Me._TxtPunteggio_30.Location = New System.Drawing.Point(504, 352)
        Me._TxtPunteggio_30.MaxLength = 3
        Me._TxtPunteggio_30.Name = "_TxtPunteggio_30"
        Me._TxtPunteggio_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_30.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_30.TabIndex = 125
        '
        '_TxtPunteggio_29
        '
        Me._TxtPunteggio_29.AcceptsReturn = True
        Me._TxtPunteggio_29.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_29, CType(28, Short))
        Me._TxtPunteggio_29.Location = New System.Drawing.Point(456, 352)
        Me._TxtPunteggio_29.MaxLength = 3
        Me._TxtPunteggio_29.Name = "_TxtPunteggio_29"
        Me._TxtPunteggio_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_29.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_29.TabIndex = 124
        '
        '_TxtPunteggio_28
        '
        Me._TxtPunteggio_28.AcceptsReturn = True
        Me._TxtPunteggio_28.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_28, CType(27, Short))
        Me._TxtPunteggio_28.Location = New System.Drawing.Point(408, 352)
        Me._TxtPunteggio_28.MaxLength = 3
        Me._TxtPunteggio_28.Name = "_TxtPunteggio_28"
        Me._TxtPunteggio_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_28.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_28.TabIndex = 123
        '
        '_TxtPunteggio_27
        '
        Me._TxtPunteggio_27.AcceptsReturn = True
        Me._TxtPunteggio_27.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_27, CType(26, Short))
        Me._TxtPunteggio_27.Location = New System.Drawing.Point(360, 352)
        Me._TxtPunteggio_27.MaxLength = 3
        Me._TxtPunteggio_27.Name = "_TxtPunteggio_27"
        Me._TxtPunteggio_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_27.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_27.TabIndex = 122
        '
        '_TxtPunteggio_26
        '
        Me._TxtPunteggio_26.AcceptsReturn = True
        Me._TxtPunteggio_26.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_26.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_26, CType(25, Short))
        Me._TxtPunteggio_26.Location = New System.Drawing.Point(312, 352)
        Me._TxtPunteggio_26.MaxLength = 3
        Me._TxtPunteggio_26.Name = "_TxtPunteggio_26"
        Me._TxtPunteggio_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_26.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_26.TabIndex = 121
        '
        '_TxtPunteggio_25
        '
        Me._TxtPunteggio_25.AcceptsReturn = True
        Me._TxtPunteggio_25.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_25, CType(24, Short))
        Me._TxtPunteggio_25.Location = New System.Drawing.Point(264, 352)
        Me._TxtPunteggio_25.MaxLength = 3
        Me._TxtPunteggio_25.Name = "_TxtPunteggio_25"
        Me._TxtPunteggio_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_25.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_25.TabIndex = 120
        '
        '_TxtPunteggio_24
        '
        Me._TxtPunteggio_24.AcceptsReturn = True
        Me._TxtPunteggio_24.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_24, CType(23, Short))
        Me._TxtPunteggio_24.Location = New System.Drawing.Point(216, 352)
        Me._TxtPunteggio_24.MaxLength = 3
        Me._TxtPunteggio_24.Name = "_TxtPunteggio_24"
        Me._TxtPunteggio_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_24.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_24.TabIndex = 119
        '
        '_TxtPunteggio_23
        '
        Me._TxtPunteggio_23.AcceptsReturn = True
        Me._TxtPunteggio_23.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_23, CType(22, Short))
        Me._TxtPunteggio_23.Location = New System.Drawing.Point(168, 352)
        Me._TxtPunteggio_23.MaxLength = 3
        Me._TxtPunteggio_23.Name = "_TxtPunteggio_23"
        Me._TxtPunteggio_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_23.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_23.TabIndex = 118
        '
        '_TxtPunteggio_22
        '
        Me._TxtPunteggio_22.AcceptsReturn = True
        Me._TxtPunteggio_22.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_22, CType(21, Short))
        Me._TxtPunteggio_22.Location = New System.Drawing.Point(120, 352)
        Me._TxtPunteggio_22.MaxLength = 3
        Me._TxtPunteggio_22.Name = "_TxtPunteggio_22"
        Me._TxtPunteggio_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_22.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_22.TabIndex = 117
        '
        '_TxtPunteggio_21
        '
        Me._TxtPunteggio_21.AcceptsReturn = True
        Me._TxtPunteggio_21.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_21, CType(20, Short))
        Me._TxtPunteggio_21.Location = New System.Drawing.Point(72, 352)
        Me._TxtPunteggio_21.MaxLength = 3
        Me._TxtPunteggio_21.Name = "_TxtPunteggio_21"
        Me._TxtPunteggio_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_21.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_21.TabIndex = 116
        '
        '_TxtPunteggio_20
        '
        Me._TxtPunteggio_20.AcceptsReturn = True
        Me._TxtPunteggio_20.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_20, CType(19, Short))
        Me._TxtPunteggio_20.Location = New System.Drawing.Point(504, 256)
        Me._TxtPunteggio_20.MaxLength = 3
        Me._TxtPunteggio_20.Name = "_TxtPunteggio_20"
        Me._TxtPunteggio_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_20.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_20.TabIndex = 85
        '
        '_TxtPunteggio_19
        '
        Me._TxtPunteggio_19.AcceptsReturn = True
        Me._TxtPunteggio_19.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_19, CType(18, Short))
        Me._TxtPunteggio_19.Location = New System.Drawing.Point(456, 256)
        Me._TxtPunteggio_19.MaxLength = 3
        Me._TxtPunteggio_19.Name = "_TxtPunteggio_19"
        Me._TxtPunteggio_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_19.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_19.TabIndex = 84
        '
        '_TxtPunteggio_18
        '
        Me._TxtPunteggio_18.AcceptsReturn = True
        Me._TxtPunteggio_18.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_18, CType(17, Short))
        Me._TxtPunteggio_18.Location = New System.Drawing.Point(408, 256)
        Me._TxtPunteggio_18.MaxLength = 3
        Me._TxtPunteggio_18.Name = "_TxtPunteggio_18"
        Me._TxtPunteggio_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_18.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_18.TabIndex = 83
        '
        '_TxtPunteggio_17
        '
        Me._TxtPunteggio_17.AcceptsReturn = True
        Me._TxtPunteggio_17.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_17, CType(16, Short))
        Me._TxtPunteggio_17.Location = New System.Drawing.Point(360, 256)
        Me._TxtPunteggio_17.MaxLength = 3
        Me._TxtPunteggio_17.Name = "_TxtPunteggio_17"
        Me._TxtPunteggio_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_17.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_17.TabIndex = 82
        '
        '_TxtPunteggio_16
        '
        Me._TxtPunteggio_16.AcceptsReturn = True
        Me._TxtPunteggio_16.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_16, CType(15, Short))
        Me._TxtPunteggio_16.Location = New System.Drawing.Point(312, 256)
        Me._TxtPunteggio_16.MaxLength = 3
        Me._TxtPunteggio_16.Name = "_TxtPunteggio_16"
        Me._TxtPunteggio_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_16.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_16.TabIndex = 81
        '
        '_TxtPunteggio_15
        '
        Me._TxtPunteggio_15.AcceptsReturn = True
        Me._TxtPunteggio_15.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_15, CType(14, Short))
        Me._TxtPunteggio_15.Location = New System.Drawing.Point(264, 256)
        Me._TxtPunteggio_15.MaxLength = 3
        Me._TxtPunteggio_15.Name = "_TxtPunteggio_15"
        Me._TxtPunteggio_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_15.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_15.TabIndex = 80
        '
        '_TxtPunteggio_14
        '
        Me._TxtPunteggio_14.AcceptsReturn = True
        Me._TxtPunteggio_14.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_14, CType(13, Short))
        Me._TxtPunteggio_14.Location = New System.Drawing.Point(216, 256)
        Me._TxtPunteggio_14.MaxLength = 3
        Me._TxtPunteggio_14.Name = "_TxtPunteggio_14"
        Me._TxtPunteggio_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_14.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_14.TabIndex = 79
        '
        '_TxtPunteggio_13
        '
        Me._TxtPunteggio_13.AcceptsReturn = True
        Me._TxtPunteggio_13.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_13, CType(12, Short))
        Me._TxtPunteggio_13.Location = New System.Drawing.Point(168, 256)
        Me._TxtPunteggio_13.MaxLength = 3
        Me._TxtPunteggio_13.Name = "_TxtPunteggio_13"
        Me._TxtPunteggio_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_13.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_13.TabIndex = 78
        '
        '_TxtPunteggio_12
        '
        Me._TxtPunteggio_12.AcceptsReturn = True
        Me._TxtPunteggio_12.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_12, CType(11, Short))
        Me._TxtPunteggio_12.Location = New System.Drawing.Point(120, 256)
        Me._TxtPunteggio_12.MaxLength = 3
        Me._TxtPunteggio_12.Name = "_TxtPunteggio_12"
        Me._TxtPunteggio_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_12.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_12.TabIndex = 77
        '
        '_TxtPunteggio_11
        '
        Me._TxtPunteggio_11.AcceptsReturn = True
        Me._TxtPunteggio_11.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_11, CType(10, Short))
        Me._TxtPunteggio_11.Location = New System.Drawing.Point(72, 256)
        Me._TxtPunteggio_11.MaxLength = 3
        Me._TxtPunteggio_11.Name = "_TxtPunteggio_11"
        Me._TxtPunteggio_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_11.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_11.TabIndex = 76
        '
        '_TxtPunteggio_10
        '
        Me._TxtPunteggio_10.AcceptsReturn = True
        Me._TxtPunteggio_10.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_10, CType(9, Short))
        Me._TxtPunteggio_10.Location = New System.Drawing.Point(504, 160)
        Me._TxtPunteggio_10.MaxLength = 3
        Me._TxtPunteggio_10.Name = "_TxtPunteggio_10"
        Me._TxtPunteggio_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_10.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_10.TabIndex = 43
        '
        '_TxtPunteggio_9
        '
        Me._TxtPunteggio_9.AcceptsReturn = True
        Me._TxtPunteggio_9.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_9, CType(8, Short))
        Me._TxtPunteggio_9.Location = New System.Drawing.Point(456, 160)
        Me._TxtPunteggio_9.MaxLength = 3
        Me._TxtPunteggio_9.Name = "_TxtPunteggio_9"
        Me._TxtPunteggio_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_9.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_9.TabIndex = 42
        '
        '_TxtPunteggio_8
        '
        Me._TxtPunteggio_8.AcceptsReturn = True
        Me._TxtPunteggio_8.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_8, CType(7, Short))
        Me._TxtPunteggio_8.Location = New System.Drawing.Point(408, 160)
        Me._TxtPunteggio_8.MaxLength = 3
        Me._TxtPunteggio_8.Name = "_TxtPunteggio_8"
        Me._TxtPunteggio_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_8.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_8.TabIndex = 41
        '
        '_TxtPunteggio_7
        '
        Me._TxtPunteggio_7.AcceptsReturn = True
        Me._TxtPunteggio_7.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_7, CType(6, Short))
        Me._TxtPunteggio_7.Location = New System.Drawing.Point(360, 160)
        Me._TxtPunteggio_7.MaxLength = 3
        Me._TxtPunteggio_7.Name = "_TxtPunteggio_7"
        Me._TxtPunteggio_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_7.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_7.TabIndex = 40
        '
        '_TxtPunteggio_6
        '
        Me._TxtPunteggio_6.AcceptsReturn = True
        Me._TxtPunteggio_6.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_6, CType(5, Short))
        Me._TxtPunteggio_6.Location = New System.Drawing.Point(312, 160)
        Me._TxtPunteggio_6.MaxLength = 3
        Me._TxtPunteggio_6.Name = "_TxtPunteggio_6"
        Me._TxtPunteggio_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_6.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_6.TabIndex = 39
        '
        '_TxtPunteggio_5
        '
        Me._TxtPunteggio_5.AcceptsReturn = True
        Me._TxtPunteggio_5.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_5, CType(4, Short))
        Me._TxtPunteggio_5.Location = New System.Drawing.Point(264, 160)
        Me._TxtPunteggio_5.MaxLength = 3
        Me._TxtPunteggio_5.Name = "_TxtPunteggio_5"
        Me._TxtPunteggio_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_5.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_5.TabIndex = 38
        '
        '_TxtPunteggio_4
        '
        Me._TxtPunteggio_4.AcceptsReturn = True
        Me._TxtPunteggio_4.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_4, CType(3, Short))
        Me._TxtPunteggio_4.Location = New System.Drawing.Point(216, 160)
        Me._TxtPunteggio_4.MaxLength = 3
        Me._TxtPunteggio_4.Name = "_TxtPunteggio_4"
        Me._TxtPunteggio_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_4.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_4.TabIndex = 37
        '
        '_TxtPunteggio_3
        '
        Me._TxtPunteggio_3.AcceptsReturn = True
        Me._TxtPunteggio_3.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_3, CType(2, Short))
        Me._TxtPunteggio_3.Location = New System.Drawing.Point(168, 160)
        Me._TxtPunteggio_3.MaxLength = 3
        Me._TxtPunteggio_3.Name = "_TxtPunteggio_3"
        Me._TxtPunteggio_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_3.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_3.TabIndex = 36
        '
        '_TxtPunteggio_2
        '
        Me._TxtPunteggio_2.AcceptsReturn = True
        Me._TxtPunteggio_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_2, CType(1, Short))
        Me._TxtPunteggio_2.Location = New System.Drawing.Point(120, 160)
        Me._TxtPunteggio_2.MaxLength = 3
        Me._TxtPunteggio_2.Name = "_TxtPunteggio_2"
        Me._TxtPunteggio_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_2.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_2.TabIndex = 35
        '
        '_TxtPunteggio_1
        '
        Me._TxtPunteggio_1.AcceptsReturn = True
        Me._TxtPunteggio_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunteggio_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunteggio_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunteggio.SetIndex(Me._TxtPunteggio_1, CType(0, Short))
        Me._TxtPunteggio_1.Location = New System.Drawing.Point(72, 160)
        Me._TxtPunteggio_1.MaxLength = 3
        Me._TxtPunteggio_1.Name = "_TxtPunteggio_1"
        Me._TxtPunteggio_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunteggio_1.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunteggio_1.TabIndex = 34
        '
        'CmdSalva
        '
        Me.CmdSalva.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSalva.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSalva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSalva.Location = New System.Drawing.Point(264, 376)
        Me.CmdSalva.Name = "CmdSalva"
        Me.CmdSalva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSalva.Size = New System.Drawing.Size(89, 35)
        Me.CmdSalva.TabIndex = 128
        Me.CmdSalva.Text = "&Salva"
        Me.CmdSalva.UseVisualStyleBackColor = False
        '
        'CmdMancanti
        '
        Me.CmdMancanti.BackColor = System.Drawing.SystemColors.Control
        Me.CmdMancanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdMancanti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdMancanti.Location = New System.Drawing.Point(168, 376)
        Me.CmdMancanti.Name = "CmdMancanti"
        Me.CmdMancanti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdMancanti.Size = New System.Drawing.Size(89, 35)
        Me.CmdMancanti.TabIndex = 127
        Me.CmdMancanti.Text = "Stazioni Non &Funzionanti"
        Me.CmdMancanti.UseVisualStyleBackColor = False
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(360, 376)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(89, 35)
        Me.CmdAnnulla.TabIndex = 129
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'CmdOk
        '
        Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(456, 376)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(89, 35)
        Me.CmdOk.TabIndex = 130
        Me.CmdOk.Text = "&Esci"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmdCambioCodice
        '
        Me.CmdCambioCodice.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCambioCodice.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCambioCodice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCambioCodice.Location = New System.Drawing.Point(72, 376)
        Me.CmdCambioCodice.Name = "CmdCambioCodice"
        Me.CmdCambioCodice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCambioCodice.Size = New System.Drawing.Size(89, 35)
        Me.CmdCambioCodice.TabIndex = 126
        Me.CmdCambioCodice.Text = "&Cambio Codice"
        Me.CmdCambioCodice.UseVisualStyleBackColor = False
        '
        '_TxtPunto_30
        '
        Me._TxtPunto_30.AcceptsReturn = True
        Me._TxtPunto_30.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_30.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_30.Enabled = False
        Me._TxtPunto_30.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_30, CType(29, Short))
        Me._TxtPunto_30.Location = New System.Drawing.Point(504, 328)
        Me._TxtPunto_30.MaxLength = 0
        Me._TxtPunto_30.Name = "_TxtPunto_30"
        Me._TxtPunto_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_30.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_30.TabIndex = 115
        '
        '_TxtPunto_29
        '
        Me._TxtPunto_29.AcceptsReturn = True
        Me._TxtPunto_29.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_29.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_29.Enabled = False
        Me._TxtPunto_29.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_29, CType(28, Short))
        Me._TxtPunto_29.Location = New System.Drawing.Point(456, 328)
        Me._TxtPunto_29.MaxLength = 0
        Me._TxtPunto_29.Name = "_TxtPunto_29"
        Me._TxtPunto_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_29.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_29.TabIndex = 113
        '
        '_TxtPunto_28
        '
        Me._TxtPunto_28.AcceptsReturn = True
        Me._TxtPunto_28.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_28.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_28.Enabled = False
        Me._TxtPunto_28.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_28, CType(27, Short))
        Me._TxtPunto_28.Location = New System.Drawing.Point(408, 328)
        Me._TxtPunto_28.MaxLength = 0
        Me._TxtPunto_28.Name = "_TxtPunto_28"
        Me._TxtPunto_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_28.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_28.TabIndex = 111
        '
        '_TxtPunto_27
        '
        Me._TxtPunto_27.AcceptsReturn = True
        Me._TxtPunto_27.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_27.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_27.Enabled = False
        Me._TxtPunto_27.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_27, CType(26, Short))
        Me._TxtPunto_27.Location = New System.Drawing.Point(360, 328)
        Me._TxtPunto_27.MaxLength = 0
        Me._TxtPunto_27.Name = "_TxtPunto_27"
        Me._TxtPunto_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_27.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_27.TabIndex = 109
        '
        '_TxtPunto_26
        '
        Me._TxtPunto_26.AcceptsReturn = True
        Me._TxtPunto_26.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_26.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_26.Enabled = False
        Me._TxtPunto_26.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_26, CType(25, Short))
        Me._TxtPunto_26.Location = New System.Drawing.Point(312, 328)
        Me._TxtPunto_26.MaxLength = 0
        Me._TxtPunto_26.Name = "_TxtPunto_26"
        Me._TxtPunto_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_26.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_26.TabIndex = 107
        '
        '_TxtPunto_25
        '
        Me._TxtPunto_25.AcceptsReturn = True
        Me._TxtPunto_25.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_25.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_25.Enabled = False
        Me._TxtPunto_25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_25, CType(24, Short))
        Me._TxtPunto_25.Location = New System.Drawing.Point(264, 328)
        Me._TxtPunto_25.MaxLength = 0
        Me._TxtPunto_25.Name = "_TxtPunto_25"
        Me._TxtPunto_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_25.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_25.TabIndex = 105
        '
        '_TxtPunto_24
        '
        Me._TxtPunto_24.AcceptsReturn = True
        Me._TxtPunto_24.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_24.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_24.Enabled = False
        Me._TxtPunto_24.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_24, CType(23, Short))
        Me._TxtPunto_24.Location = New System.Drawing.Point(216, 328)
        Me._TxtPunto_24.MaxLength = 0
        Me._TxtPunto_24.Name = "_TxtPunto_24"
        Me._TxtPunto_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_24.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_24.TabIndex = 103
        '
        '_TxtPunto_23
        '
        Me._TxtPunto_23.AcceptsReturn = True
        Me._TxtPunto_23.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_23.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_23.Enabled = False
        Me._TxtPunto_23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_23, CType(22, Short))
        Me._TxtPunto_23.Location = New System.Drawing.Point(168, 328)
        Me._TxtPunto_23.MaxLength = 0
        Me._TxtPunto_23.Name = "_TxtPunto_23"
        Me._TxtPunto_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_23.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_23.TabIndex = 101
        '
        '_TxtPunto_22
        '
        Me._TxtPunto_22.AcceptsReturn = True
        Me._TxtPunto_22.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_22.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_22.Enabled = False
        Me._TxtPunto_22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_22, CType(21, Short))
        Me._TxtPunto_22.Location = New System.Drawing.Point(120, 328)
        Me._TxtPunto_22.MaxLength = 0
        Me._TxtPunto_22.Name = "_TxtPunto_22"
        Me._TxtPunto_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_22.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_22.TabIndex = 99
        '
        '_TxtPunto_21
        '
        Me._TxtPunto_21.AcceptsReturn = True
        Me._TxtPunto_21.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_21.Enabled = False
        Me._TxtPunto_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_21, CType(20, Short))
        Me._TxtPunto_21.Location = New System.Drawing.Point(72, 328)
        Me._TxtPunto_21.MaxLength = 0
        Me._TxtPunto_21.Name = "_TxtPunto_21"
        Me._TxtPunto_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_21.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_21.TabIndex = 97
        '
        '_TxtPunto_20
        '
        Me._TxtPunto_20.AcceptsReturn = True
        Me._TxtPunto_20.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_20.Enabled = False
        Me._TxtPunto_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_20, CType(19, Short))
        Me._TxtPunto_20.Location = New System.Drawing.Point(504, 232)
        Me._TxtPunto_20.MaxLength = 0
        Me._TxtPunto_20.Name = "_TxtPunto_20"
        Me._TxtPunto_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_20.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_20.TabIndex = 75
        '
        '_TxtPunto_19
        '
        Me._TxtPunto_19.AcceptsReturn = True
        Me._TxtPunto_19.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_19.Enabled = False
        Me._TxtPunto_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_19, CType(18, Short))
        Me._TxtPunto_19.Location = New System.Drawing.Point(456, 232)
        Me._TxtPunto_19.MaxLength = 0
        Me._TxtPunto_19.Name = "_TxtPunto_19"
        Me._TxtPunto_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_19.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_19.TabIndex = 73
        '
        '_TxtPunto_18
        '
        Me._TxtPunto_18.AcceptsReturn = True
        Me._TxtPunto_18.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_18.Enabled = False
        Me._TxtPunto_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_18, CType(17, Short))
        Me._TxtPunto_18.Location = New System.Drawing.Point(408, 232)
        Me._TxtPunto_18.MaxLength = 0
        Me._TxtPunto_18.Name = "_TxtPunto_18"
        Me._TxtPunto_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_18.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_18.TabIndex = 71
        '
        '_TxtPunto_17
        '
        Me._TxtPunto_17.AcceptsReturn = True
        Me._TxtPunto_17.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_17.Enabled = False
        Me._TxtPunto_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_17, CType(16, Short))
        Me._TxtPunto_17.Location = New System.Drawing.Point(360, 232)
        Me._TxtPunto_17.MaxLength = 0
        Me._TxtPunto_17.Name = "_TxtPunto_17"
        Me._TxtPunto_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_17.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_17.TabIndex = 69
        '
        '_TxtPunto_16
        '
        Me._TxtPunto_16.AcceptsReturn = True
        Me._TxtPunto_16.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_16.Enabled = False
        Me._TxtPunto_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_16, CType(15, Short))
        Me._TxtPunto_16.Location = New System.Drawing.Point(312, 232)
        Me._TxtPunto_16.MaxLength = 0
        Me._TxtPunto_16.Name = "_TxtPunto_16"
        Me._TxtPunto_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_16.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_16.TabIndex = 67
        '
        '_TxtPunto_15
        '
        Me._TxtPunto_15.AcceptsReturn = True
        Me._TxtPunto_15.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_15.Enabled = False
        Me._TxtPunto_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_15, CType(14, Short))
        Me._TxtPunto_15.Location = New System.Drawing.Point(264, 232)
        Me._TxtPunto_15.MaxLength = 0
        Me._TxtPunto_15.Name = "_TxtPunto_15"
        Me._TxtPunto_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_15.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_15.TabIndex = 65
        '
        '_TxtPunto_14
        '
        Me._TxtPunto_14.AcceptsReturn = True
        Me._TxtPunto_14.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_14.Enabled = False
        Me._TxtPunto_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_14, CType(13, Short))
        Me._TxtPunto_14.Location = New System.Drawing.Point(216, 232)
        Me._TxtPunto_14.MaxLength = 0
        Me._TxtPunto_14.Name = "_TxtPunto_14"
        Me._TxtPunto_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_14.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_14.TabIndex = 63
        '
        '_TxtPunto_13
        '
        Me._TxtPunto_13.AcceptsReturn = True
        Me._TxtPunto_13.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_13.Enabled = False
        Me._TxtPunto_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_13, CType(12, Short))
        Me._TxtPunto_13.Location = New System.Drawing.Point(168, 232)
        Me._TxtPunto_13.MaxLength = 0
        Me._TxtPunto_13.Name = "_TxtPunto_13"
        Me._TxtPunto_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_13.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_13.TabIndex = 61
        '
        '_TxtPunto_12
        '
        Me._TxtPunto_12.AcceptsReturn = True
        Me._TxtPunto_12.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_12.Enabled = False
        Me._TxtPunto_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_12, CType(11, Short))
        Me._TxtPunto_12.Location = New System.Drawing.Point(120, 232)
        Me._TxtPunto_12.MaxLength = 0
        Me._TxtPunto_12.Name = "_TxtPunto_12"
        Me._TxtPunto_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_12.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_12.TabIndex = 59
        '
        '_TxtPunto_11
        '
        Me._TxtPunto_11.AcceptsReturn = True
        Me._TxtPunto_11.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_11.Enabled = False
        Me._TxtPunto_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_11, CType(10, Short))
        Me._TxtPunto_11.Location = New System.Drawing.Point(72, 232)
        Me._TxtPunto_11.MaxLength = 0
        Me._TxtPunto_11.Name = "_TxtPunto_11"
        Me._TxtPunto_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_11.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_11.TabIndex = 55
        '
        '_TxtPunto_10
        '
        Me._TxtPunto_10.AcceptsReturn = True
        Me._TxtPunto_10.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_10.Enabled = False
        Me._TxtPunto_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_10, CType(9, Short))
        Me._TxtPunto_10.Location = New System.Drawing.Point(504, 136)
        Me._TxtPunto_10.MaxLength = 0
        Me._TxtPunto_10.Name = "_TxtPunto_10"
        Me._TxtPunto_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_10.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_10.TabIndex = 33
        '
        '_TxtPunto_9
        '
        Me._TxtPunto_9.AcceptsReturn = True
        Me._TxtPunto_9.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_9.Enabled = False
        Me._TxtPunto_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_9, CType(8, Short))
        Me._TxtPunto_9.Location = New System.Drawing.Point(456, 136)
        Me._TxtPunto_9.MaxLength = 0
        Me._TxtPunto_9.Name = "_TxtPunto_9"
        Me._TxtPunto_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_9.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_9.TabIndex = 31
        '
        '_TxtPunto_8
        '
        Me._TxtPunto_8.AcceptsReturn = True
        Me._TxtPunto_8.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_8.Enabled = False
        Me._TxtPunto_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_8, CType(7, Short))
        Me._TxtPunto_8.Location = New System.Drawing.Point(408, 136)
        Me._TxtPunto_8.MaxLength = 0
        Me._TxtPunto_8.Name = "_TxtPunto_8"
        Me._TxtPunto_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_8.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_8.TabIndex = 29
        '
        '_TxtPunto_7
        '
        Me._TxtPunto_7.AcceptsReturn = True
        Me._TxtPunto_7.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_7.Enabled = False
        Me._TxtPunto_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_7, CType(6, Short))
        Me._TxtPunto_7.Location = New System.Drawing.Point(360, 136)
        Me._TxtPunto_7.MaxLength = 0
        Me._TxtPunto_7.Name = "_TxtPunto_7"
        Me._TxtPunto_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_7.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_7.TabIndex = 27
        '
        '_TxtPunto_6
        '
        Me._TxtPunto_6.AcceptsReturn = True
        Me._TxtPunto_6.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_6.Enabled = False
        Me._TxtPunto_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_6, CType(5, Short))
        Me._TxtPunto_6.Location = New System.Drawing.Point(312, 136)
        Me._TxtPunto_6.MaxLength = 0
        Me._TxtPunto_6.Name = "_TxtPunto_6"
        Me._TxtPunto_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_6.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_6.TabIndex = 25
        '
        '_TxtPunto_5
        '
        Me._TxtPunto_5.AcceptsReturn = True
        Me._TxtPunto_5.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_5.Enabled = False
        Me._TxtPunto_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_5, CType(4, Short))
        Me._TxtPunto_5.Location = New System.Drawing.Point(264, 136)
        Me._TxtPunto_5.MaxLength = 0
        Me._TxtPunto_5.Name = "_TxtPunto_5"
        Me._TxtPunto_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_5.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_5.TabIndex = 23
        '
        '_TxtPunto_4
        '
        Me._TxtPunto_4.AcceptsReturn = True
        Me._TxtPunto_4.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_4.Enabled = False
        Me._TxtPunto_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_4, CType(3, Short))
        Me._TxtPunto_4.Location = New System.Drawing.Point(216, 136)
        Me._TxtPunto_4.MaxLength = 0
        Me._TxtPunto_4.Name = "_TxtPunto_4"
        Me._TxtPunto_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_4.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_4.TabIndex = 21
        '
        '_TxtPunto_3
        '
        Me._TxtPunto_3.AcceptsReturn = True
        Me._TxtPunto_3.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_3.Enabled = False
        Me._TxtPunto_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_3, CType(2, Short))
        Me._TxtPunto_3.Location = New System.Drawing.Point(168, 136)
        Me._TxtPunto_3.MaxLength = 0
        Me._TxtPunto_3.Name = "_TxtPunto_3"
        Me._TxtPunto_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_3.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_3.TabIndex = 19
        '
        '_TxtPunto_2
        '
        Me._TxtPunto_2.AcceptsReturn = True
        Me._TxtPunto_2.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_2.Enabled = False
        Me._TxtPunto_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_2, CType(1, Short))
        Me._TxtPunto_2.Location = New System.Drawing.Point(120, 136)
        Me._TxtPunto_2.MaxLength = 0
        Me._TxtPunto_2.Name = "_TxtPunto_2"
        Me._TxtPunto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_2.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_2.TabIndex = 17
        '
        '_TxtPunto_1
        '
        Me._TxtPunto_1.AcceptsReturn = True
        Me._TxtPunto_1.BackColor = System.Drawing.SystemColors.Window
        Me._TxtPunto_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtPunto_1.Enabled = False
        Me._TxtPunto_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPunto.SetIndex(Me._TxtPunto_1, CType(0, Short))
        Me._TxtPunto_1.Location = New System.Drawing.Point(72, 136)
        Me._TxtPunto_1.MaxLength = 0
        Me._TxtPunto_1.Name = "_TxtPunto_1"
        Me._TxtPunto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtPunto_1.Size = New System.Drawing.Size(41, 20)
        Me._TxtPunto_1.TabIndex = 15
        '
        'CmbNumeroPunti
        '
        Me.CmbNumeroPunti.BackColor = System.Drawing.SystemColors.Window
        Me.CmbNumeroPunti.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbNumeroPunti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNumeroPunti.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbNumeroPunti.Location = New System.Drawing.Point(306, 21)
        Me.CmbNumeroPunti.Name = "CmbNumeroPunti"
        Me.CmbNumeroPunti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbNumeroPunti.Size = New System.Drawing.Size(49, 21)
        Me.CmbNumeroPunti.TabIndex = 2
        '
        'CmbPercorsi
        '
        Me.CmbPercorsi.BackColor = System.Drawing.SystemColors.Window
        Me.CmbPercorsi.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbPercorsi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPercorsi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbPercorsi.Location = New System.Drawing.Point(71, 21)
        Me.CmbPercorsi.Name = "CmbPercorsi"
        Me.CmbPercorsi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbPercorsi.Size = New System.Drawing.Size(155, 21)
        Me.CmbPercorsi.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 328)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(57, 17)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = "Codice"
        '
        'LblPunteggio3
        '
        Me.LblPunteggio3.BackColor = System.Drawing.SystemColors.Control
        Me.LblPunteggio3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPunteggio3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunteggio3.Location = New System.Drawing.Point(8, 352)
        Me.LblPunteggio3.Name = "LblPunteggio3"
        Me.LblPunteggio3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPunteggio3.Size = New System.Drawing.Size(57, 20)
        Me.LblPunteggio3.TabIndex = 140
        Me.LblPunteggio3.Text = "Punteggio"
        '
        'LblPunteggio2
        '
        Me.LblPunteggio2.BackColor = System.Drawing.SystemColors.Control
        Me.LblPunteggio2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPunteggio2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunteggio2.Location = New System.Drawing.Point(8, 256)
        Me.LblPunteggio2.Name = "LblPunteggio2"
        Me.LblPunteggio2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPunteggio2.Size = New System.Drawing.Size(58, 19)
        Me.LblPunteggio2.TabIndex = 139
        Me.LblPunteggio2.Text = "Punteggio"
        '
        'LblPunteggio1
        '
        Me.LblPunteggio1.BackColor = System.Drawing.SystemColors.Control
        Me.LblPunteggio1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblPunteggio1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunteggio1.Location = New System.Drawing.Point(8, 160)
        Me.LblPunteggio1.Name = "LblPunteggio1"
        Me.LblPunteggio1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblPunteggio1.Size = New System.Drawing.Size(57, 19)
        Me.LblPunteggio1.TabIndex = 138
        Me.LblPunteggio1.Text = "Punteggio"
        '
        'LblObbligatorio3
        '
        Me.LblObbligatorio3.BackColor = System.Drawing.SystemColors.Control
        Me.LblObbligatorio3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblObbligatorio3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblObbligatorio3.Location = New System.Drawing.Point(8, 288)
        Me.LblObbligatorio3.Name = "LblObbligatorio3"
        Me.LblObbligatorio3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblObbligatorio3.Size = New System.Drawing.Size(70, 33)
        Me.LblObbligatorio3.TabIndex = 137
        Me.LblObbligatorio3.Text = "Punto Obbligatorio"
        '
        'LblObbligatorio2
        '
        Me.LblObbligatorio2.BackColor = System.Drawing.SystemColors.Control
        Me.LblObbligatorio2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblObbligatorio2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblObbligatorio2.Location = New System.Drawing.Point(8, 192)
        Me.LblObbligatorio2.Name = "LblObbligatorio2"
        Me.LblObbligatorio2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblObbligatorio2.Size = New System.Drawing.Size(70, 33)
        Me.LblObbligatorio2.TabIndex = 136
        Me.LblObbligatorio2.Text = "Punto Obbligatorio"
        '
        'LblObbligatorio1
        '
        Me.LblObbligatorio1.BackColor = System.Drawing.SystemColors.Control
        Me.LblObbligatorio1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblObbligatorio1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblObbligatorio1.Location = New System.Drawing.Point(8, 96)
        Me.LblObbligatorio1.Name = "LblObbligatorio1"
        Me.LblObbligatorio1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblObbligatorio1.Size = New System.Drawing.Size(70, 33)
        Me.LblObbligatorio1.TabIndex = 135
        Me.LblObbligatorio1.Text = "Punto Obbligatorio"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 232)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "Codice"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 133
        Me.Label4.Text = "Codice"
        '
        '_LblPunto_30
        '
        Me._LblPunto_30.BackColor = System.Drawing.Color.White
        Me._LblPunto_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_30.Enabled = False
        Me._LblPunto_30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_30, CType(29, Short))
        Me._LblPunto_30.Location = New System.Drawing.Point(507, 283)
        Me._LblPunto_30.Name = "_LblPunto_30"
        Me._LblPunto_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_30.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_30.TabIndex = 114
        Me._LblPunto_30.Text = "30"
        Me._LblPunto_30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_30
        '
        Me._ImgPunto_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_30.Enabled = False
        Me._ImgPunto_30.Image = CType(resources.GetObject("_ImgPunto_30.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_30, CType(29, Short))
        Me._ImgPunto_30.Location = New System.Drawing.Point(504, 280)
        Me._ImgPunto_30.Name = "_ImgPunto_30"
        Me._ImgPunto_30.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_30.TabIndex = 149
        Me._ImgPunto_30.TabStop = False
        '
        '_LblPunto_29
        '
        Me._LblPunto_29.BackColor = System.Drawing.Color.White
        Me._LblPunto_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_29.Enabled = False
        Me._LblPunto_29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_29, CType(28, Short))
        Me._LblPunto_29.Location = New System.Drawing.Point(459, 283)
        Me._LblPunto_29.Name = "_LblPunto_29"
        Me._LblPunto_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_29.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_29.TabIndex = 112
        Me._LblPunto_29.Text = "29"
        Me._LblPunto_29.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_29
        '
        Me._ImgPunto_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_29.Enabled = False
        Me._ImgPunto_29.Image = CType(resources.GetObject("_ImgPunto_29.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_29, CType(28, Short))
        Me._ImgPunto_29.Location = New System.Drawing.Point(456, 280)
        Me._ImgPunto_29.Name = "_ImgPunto_29"
        Me._ImgPunto_29.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_29.TabIndex = 150
        Me._ImgPunto_29.TabStop = False
        '
        '_LblPunto_28
        '
        Me._LblPunto_28.BackColor = System.Drawing.Color.White
        Me._LblPunto_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_28.Enabled = False
        Me._LblPunto_28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_28, CType(27, Short))
        Me._LblPunto_28.Location = New System.Drawing.Point(411, 283)
        Me._LblPunto_28.Name = "_LblPunto_28"
        Me._LblPunto_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_28.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_28.TabIndex = 110
        Me._LblPunto_28.Text = "28"
        Me._LblPunto_28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_28
        '
        Me._ImgPunto_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_28.Enabled = False
        Me._ImgPunto_28.Image = CType(resources.GetObject("_ImgPunto_28.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_28, CType(27, Short))
        Me._ImgPunto_28.Location = New System.Drawing.Point(408, 280)
        Me._ImgPunto_28.Name = "_ImgPunto_28"
        Me._ImgPunto_28.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_28.TabIndex = 151
        Me._ImgPunto_28.TabStop = False
        '
        '_LblPunto_27
        '
        Me._LblPunto_27.BackColor = System.Drawing.Color.White
        Me._LblPunto_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_27.Enabled = False
        Me._LblPunto_27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_27, CType(26, Short))
        Me._LblPunto_27.Location = New System.Drawing.Point(363, 283)
        Me._LblPunto_27.Name = "_LblPunto_27"
        Me._LblPunto_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_27.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_27.TabIndex = 108
        Me._LblPunto_27.Text = "27"
        Me._LblPunto_27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_27
        '
        Me._ImgPunto_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_27.Enabled = False
        Me._ImgPunto_27.Image = CType(resources.GetObject("_ImgPunto_27.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_27, CType(26, Short))
        Me._ImgPunto_27.Location = New System.Drawing.Point(360, 280)
        Me._ImgPunto_27.Name = "_ImgPunto_27"
        Me._ImgPunto_27.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_27.TabIndex = 152
        Me._ImgPunto_27.TabStop = False
        '
        '_LblPunto_26
        '
        Me._LblPunto_26.BackColor = System.Drawing.Color.White
        Me._LblPunto_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_26.Enabled = False
        Me._LblPunto_26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_26, CType(25, Short))
        Me._LblPunto_26.Location = New System.Drawing.Point(315, 283)
        Me._LblPunto_26.Name = "_LblPunto_26"
        Me._LblPunto_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_26.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_26.TabIndex = 106
        Me._LblPunto_26.Text = "26"
        Me._LblPunto_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_26
        '
        Me._ImgPunto_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_26.Enabled = False
        Me._ImgPunto_26.Image = CType(resources.GetObject("_ImgPunto_26.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_26, CType(25, Short))
        Me._ImgPunto_26.Location = New System.Drawing.Point(312, 280)
        Me._ImgPunto_26.Name = "_ImgPunto_26"
        Me._ImgPunto_26.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_26.TabIndex = 153
        Me._ImgPunto_26.TabStop = False
        '
        '_LblPunto_25
        '
        Me._LblPunto_25.BackColor = System.Drawing.Color.White
        Me._LblPunto_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_25.Enabled = False
        Me._LblPunto_25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_25, CType(24, Short))
        Me._LblPunto_25.Location = New System.Drawing.Point(267, 283)
        Me._LblPunto_25.Name = "_LblPunto_25"
        Me._LblPunto_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_25.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_25.TabIndex = 104
        Me._LblPunto_25.Text = "25"
        Me._LblPunto_25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_25
        '
        Me._ImgPunto_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_25.Enabled = False
        Me._ImgPunto_25.Image = CType(resources.GetObject("_ImgPunto_25.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_25, CType(24, Short))
        Me._ImgPunto_25.Location = New System.Drawing.Point(264, 280)
        Me._ImgPunto_25.Name = "_ImgPunto_25"
        Me._ImgPunto_25.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_25.TabIndex = 154
        Me._ImgPunto_25.TabStop = False
        '
        '_LblPunto_24
        '
        Me._LblPunto_24.BackColor = System.Drawing.Color.White
        Me._LblPunto_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_24.Enabled = False
        Me._LblPunto_24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_24, CType(23, Short))
        Me._LblPunto_24.Location = New System.Drawing.Point(219, 283)
        Me._LblPunto_24.Name = "_LblPunto_24"
        Me._LblPunto_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_24.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_24.TabIndex = 102
        Me._LblPunto_24.Text = "24"
        Me._LblPunto_24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_24
        '
        Me._ImgPunto_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_24.Enabled = False
        Me._ImgPunto_24.Image = CType(resources.GetObject("_ImgPunto_24.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_24, CType(23, Short))
        Me._ImgPunto_24.Location = New System.Drawing.Point(216, 280)
        Me._ImgPunto_24.Name = "_ImgPunto_24"
        Me._ImgPunto_24.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_24.TabIndex = 155
        Me._ImgPunto_24.TabStop = False
        '
        '_LblPunto_23
        '
        Me._LblPunto_23.BackColor = System.Drawing.Color.White
        Me._LblPunto_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_23.Enabled = False
        Me._LblPunto_23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_23, CType(22, Short))
        Me._LblPunto_23.Location = New System.Drawing.Point(171, 283)
        Me._LblPunto_23.Name = "_LblPunto_23"
        Me._LblPunto_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_23.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_23.TabIndex = 100
        Me._LblPunto_23.Text = "23"
        Me._LblPunto_23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_23
        '
        Me._ImgPunto_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_23.Enabled = False
        Me._ImgPunto_23.Image = CType(resources.GetObject("_ImgPunto_23.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_23, CType(22, Short))
        Me._ImgPunto_23.Location = New System.Drawing.Point(168, 280)
        Me._ImgPunto_23.Name = "_ImgPunto_23"
        Me._ImgPunto_23.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_23.TabIndex = 156
        Me._ImgPunto_23.TabStop = False
        '
        '_LblPunto_22
        '
        Me._LblPunto_22.BackColor = System.Drawing.Color.White
        Me._LblPunto_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_22.Enabled = False
        Me._LblPunto_22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_22, CType(21, Short))
        Me._LblPunto_22.Location = New System.Drawing.Point(123, 283)
        Me._LblPunto_22.Name = "_LblPunto_22"
        Me._LblPunto_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_22.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_22.TabIndex = 98
        Me._LblPunto_22.Text = "22"
        Me._LblPunto_22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_22
        '
        Me._ImgPunto_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_22.Enabled = False
        Me._ImgPunto_22.Image = CType(resources.GetObject("_ImgPunto_22.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_22, CType(21, Short))
        Me._ImgPunto_22.Location = New System.Drawing.Point(120, 280)
        Me._ImgPunto_22.Name = "_ImgPunto_22"
        Me._ImgPunto_22.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_22.TabIndex = 157
        Me._ImgPunto_22.TabStop = False
        '
        '_LblPunto_21
        '
        Me._LblPunto_21.BackColor = System.Drawing.Color.White
        Me._LblPunto_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_21.Enabled = False
        Me._LblPunto_21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_21, CType(20, Short))
        Me._LblPunto_21.Location = New System.Drawing.Point(75, 283)
        Me._LblPunto_21.Name = "_LblPunto_21"
        Me._LblPunto_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_21.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_21.TabIndex = 96
        Me._LblPunto_21.Text = "21"
        Me._LblPunto_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_21
        '
        Me._ImgPunto_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_21.Enabled = False
        Me._ImgPunto_21.Image = CType(resources.GetObject("_ImgPunto_21.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_21, CType(20, Short))
        Me._ImgPunto_21.Location = New System.Drawing.Point(72, 280)
        Me._ImgPunto_21.Name = "_ImgPunto_21"
        Me._ImgPunto_21.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_21.TabIndex = 158
        Me._ImgPunto_21.TabStop = False
        '
        '_LblPunto_20
        '
        Me._LblPunto_20.BackColor = System.Drawing.Color.White
        Me._LblPunto_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_20.Enabled = False
        Me._LblPunto_20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_20, CType(19, Short))
        Me._LblPunto_20.Location = New System.Drawing.Point(507, 187)
        Me._LblPunto_20.Name = "_LblPunto_20"
        Me._LblPunto_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_20.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_20.TabIndex = 74
        Me._LblPunto_20.Text = "20"
        Me._LblPunto_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_20
        '
        Me._ImgPunto_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_20.Enabled = False
        Me._ImgPunto_20.Image = CType(resources.GetObject("_ImgPunto_20.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_20, CType(19, Short))
        Me._ImgPunto_20.Location = New System.Drawing.Point(504, 184)
        Me._ImgPunto_20.Name = "_ImgPunto_20"
        Me._ImgPunto_20.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_20.TabIndex = 159
        Me._ImgPunto_20.TabStop = False
        '
        '_LblPunto_19
        '
        Me._LblPunto_19.BackColor = System.Drawing.Color.White
        Me._LblPunto_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_19.Enabled = False
        Me._LblPunto_19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_19, CType(18, Short))
        Me._LblPunto_19.Location = New System.Drawing.Point(459, 187)
        Me._LblPunto_19.Name = "_LblPunto_19"
        Me._LblPunto_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_19.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_19.TabIndex = 72
        Me._LblPunto_19.Text = "19"
        Me._LblPunto_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_19
        '
        Me._ImgPunto_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_19.Enabled = False
        Me._ImgPunto_19.Image = CType(resources.GetObject("_ImgPunto_19.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_19, CType(18, Short))
        Me._ImgPunto_19.Location = New System.Drawing.Point(456, 184)
        Me._ImgPunto_19.Name = "_ImgPunto_19"
        Me._ImgPunto_19.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_19.TabIndex = 160
        Me._ImgPunto_19.TabStop = False
        '
        '_LblPunto_18
        '
        Me._LblPunto_18.BackColor = System.Drawing.Color.White
        Me._LblPunto_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_18.Enabled = False
        Me._LblPunto_18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_18, CType(17, Short))
        Me._LblPunto_18.Location = New System.Drawing.Point(411, 187)
        Me._LblPunto_18.Name = "_LblPunto_18"
        Me._LblPunto_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_18.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_18.TabIndex = 70
        Me._LblPunto_18.Text = "18"
        Me._LblPunto_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_18
        '
        Me._ImgPunto_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_18.Enabled = False
        Me._ImgPunto_18.Image = CType(resources.GetObject("_ImgPunto_18.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_18, CType(17, Short))
        Me._ImgPunto_18.Location = New System.Drawing.Point(408, 184)
        Me._ImgPunto_18.Name = "_ImgPunto_18"
        Me._ImgPunto_18.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_18.TabIndex = 161
        Me._ImgPunto_18.TabStop = False
        '
        '_LblPunto_17
        '
        Me._LblPunto_17.BackColor = System.Drawing.Color.White
        Me._LblPunto_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_17.Enabled = False
        Me._LblPunto_17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_17, CType(16, Short))
        Me._LblPunto_17.Location = New System.Drawing.Point(363, 187)
        Me._LblPunto_17.Name = "_LblPunto_17"
        Me._LblPunto_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_17.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_17.TabIndex = 68
        Me._LblPunto_17.Text = "17"
        Me._LblPunto_17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_17
        '
        Me._ImgPunto_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_17.Enabled = False
        Me._ImgPunto_17.Image = CType(resources.GetObject("_ImgPunto_17.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_17, CType(16, Short))
        Me._ImgPunto_17.Location = New System.Drawing.Point(360, 184)
        Me._ImgPunto_17.Name = "_ImgPunto_17"
        Me._ImgPunto_17.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_17.TabIndex = 162
        Me._ImgPunto_17.TabStop = False
        '
        '_LblPunto_16
        '
        Me._LblPunto_16.BackColor = System.Drawing.Color.White
        Me._LblPunto_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_16.Enabled = False
        Me._LblPunto_16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_16, CType(15, Short))
        Me._LblPunto_16.Location = New System.Drawing.Point(315, 187)
        Me._LblPunto_16.Name = "_LblPunto_16"
        Me._LblPunto_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_16.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_16.TabIndex = 66
        Me._LblPunto_16.Text = "16"
        Me._LblPunto_16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_16
        '
        Me._ImgPunto_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_16.Enabled = False
        Me._ImgPunto_16.Image = CType(resources.GetObject("_ImgPunto_16.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_16, CType(15, Short))
        Me._ImgPunto_16.Location = New System.Drawing.Point(312, 184)
        Me._ImgPunto_16.Name = "_ImgPunto_16"
        Me._ImgPunto_16.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_16.TabIndex = 163
        Me._ImgPunto_16.TabStop = False
        '
        '_LblPunto_15
        '
        Me._LblPunto_15.BackColor = System.Drawing.Color.White
        Me._LblPunto_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_15.Enabled = False
        Me._LblPunto_15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_15, CType(14, Short))
        Me._LblPunto_15.Location = New System.Drawing.Point(267, 187)
        Me._LblPunto_15.Name = "_LblPunto_15"
        Me._LblPunto_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_15.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_15.TabIndex = 64
        Me._LblPunto_15.Text = "15"
        Me._LblPunto_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_15
        '
        Me._ImgPunto_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_15.Enabled = False
        Me._ImgPunto_15.Image = CType(resources.GetObject("_ImgPunto_15.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_15, CType(14, Short))
        Me._ImgPunto_15.Location = New System.Drawing.Point(264, 184)
        Me._ImgPunto_15.Name = "_ImgPunto_15"
        Me._ImgPunto_15.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_15.TabIndex = 164
        Me._ImgPunto_15.TabStop = False
        '
        '_LblPunto_14
        '
        Me._LblPunto_14.BackColor = System.Drawing.Color.White
        Me._LblPunto_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_14.Enabled = False
        Me._LblPunto_14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_14, CType(13, Short))
        Me._LblPunto_14.Location = New System.Drawing.Point(219, 187)
        Me._LblPunto_14.Name = "_LblPunto_14"
        Me._LblPunto_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_14.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_14.TabIndex = 62
        Me._LblPunto_14.Text = "14"
        Me._LblPunto_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_14
        '
        Me._ImgPunto_14.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_14.Enabled = False
        Me._ImgPunto_14.Image = CType(resources.GetObject("_ImgPunto_14.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_14, CType(13, Short))
        Me._ImgPunto_14.Location = New System.Drawing.Point(216, 184)
        Me._ImgPunto_14.Name = "_ImgPunto_14"
        Me._ImgPunto_14.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_14.TabIndex = 165
        Me._ImgPunto_14.TabStop = False
        '
        '_LblPunto_13
        '
        Me._LblPunto_13.BackColor = System.Drawing.Color.White
        Me._LblPunto_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_13.Enabled = False
        Me._LblPunto_13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_13, CType(12, Short))
        Me._LblPunto_13.Location = New System.Drawing.Point(171, 187)
        Me._LblPunto_13.Name = "_LblPunto_13"
        Me._LblPunto_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_13.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_13.TabIndex = 60
        Me._LblPunto_13.Text = "13"
        Me._LblPunto_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_13
        '
        Me._ImgPunto_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_13.Enabled = False
        Me._ImgPunto_13.Image = CType(resources.GetObject("_ImgPunto_13.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_13, CType(12, Short))
        Me._ImgPunto_13.Location = New System.Drawing.Point(168, 184)
        Me._ImgPunto_13.Name = "_ImgPunto_13"
        Me._ImgPunto_13.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_13.TabIndex = 166
        Me._ImgPunto_13.TabStop = False
        '
        '_LblPunto_12
        '
        Me._LblPunto_12.BackColor = System.Drawing.Color.White
        Me._LblPunto_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_12.Enabled = False
        Me._LblPunto_12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_12, CType(11, Short))
        Me._LblPunto_12.Location = New System.Drawing.Point(123, 187)
        Me._LblPunto_12.Name = "_LblPunto_12"
        Me._LblPunto_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_12.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_12.TabIndex = 58
        Me._LblPunto_12.Text = "12"
        Me._LblPunto_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_12
        '
        Me._ImgPunto_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_12.Enabled = False
        Me._ImgPunto_12.Image = CType(resources.GetObject("_ImgPunto_12.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_12, CType(11, Short))
        Me._ImgPunto_12.Location = New System.Drawing.Point(120, 184)
        Me._ImgPunto_12.Name = "_ImgPunto_12"
        Me._ImgPunto_12.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_12.TabIndex = 167
        Me._ImgPunto_12.TabStop = False
        '
        '_LblPunto_11
        '
        Me._LblPunto_11.BackColor = System.Drawing.Color.White
        Me._LblPunto_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_11.Enabled = False
        Me._LblPunto_11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_11, CType(10, Short))
        Me._LblPunto_11.Location = New System.Drawing.Point(75, 187)
        Me._LblPunto_11.Name = "_LblPunto_11"
        Me._LblPunto_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_11.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_11.TabIndex = 57
        Me._LblPunto_11.Text = "11"
        Me._LblPunto_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_11
        '
        Me._ImgPunto_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_11.Enabled = False
        Me._ImgPunto_11.Image = CType(resources.GetObject("_ImgPunto_11.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_11, CType(10, Short))
        Me._ImgPunto_11.Location = New System.Drawing.Point(72, 184)
        Me._ImgPunto_11.Name = "_ImgPunto_11"
        Me._ImgPunto_11.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_11.TabIndex = 168
        Me._ImgPunto_11.TabStop = False
        '
        '_LblPunto_10
        '
        Me._LblPunto_10.BackColor = System.Drawing.Color.White
        Me._LblPunto_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_10.Enabled = False
        Me._LblPunto_10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_10, CType(9, Short))
        Me._LblPunto_10.Location = New System.Drawing.Point(507, 91)
        Me._LblPunto_10.Name = "_LblPunto_10"
        Me._LblPunto_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_10.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_10.TabIndex = 32
        Me._LblPunto_10.Text = "10"
        Me._LblPunto_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_10
        '
        Me._ImgPunto_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_10.Enabled = False
        Me._ImgPunto_10.Image = CType(resources.GetObject("_ImgPunto_10.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_10, CType(9, Short))
        Me._ImgPunto_10.Location = New System.Drawing.Point(504, 88)
        Me._ImgPunto_10.Name = "_ImgPunto_10"
        Me._ImgPunto_10.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_10.TabIndex = 170
        Me._ImgPunto_10.TabStop = False
        '
        '_LblPunto_9
        '
        Me._LblPunto_9.BackColor = System.Drawing.Color.White
        Me._LblPunto_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_9.Enabled = False
        Me._LblPunto_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_9, CType(8, Short))
        Me._LblPunto_9.Location = New System.Drawing.Point(459, 91)
        Me._LblPunto_9.Name = "_LblPunto_9"
        Me._LblPunto_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_9.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_9.TabIndex = 30
        Me._LblPunto_9.Text = "9"
        Me._LblPunto_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_9
        '
        Me._ImgPunto_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_9.Enabled = False
        Me._ImgPunto_9.Image = CType(resources.GetObject("_ImgPunto_9.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_9, CType(8, Short))
        Me._ImgPunto_9.Location = New System.Drawing.Point(456, 88)
        Me._ImgPunto_9.Name = "_ImgPunto_9"
        Me._ImgPunto_9.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_9.TabIndex = 171
        Me._ImgPunto_9.TabStop = False
        '
        '_LblPunto_8
        '
        Me._LblPunto_8.BackColor = System.Drawing.Color.White
        Me._LblPunto_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_8.Enabled = False
        Me._LblPunto_8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_8, CType(7, Short))
        Me._LblPunto_8.Location = New System.Drawing.Point(411, 91)
        Me._LblPunto_8.Name = "_LblPunto_8"
        Me._LblPunto_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_8.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_8.TabIndex = 28
        Me._LblPunto_8.Text = "8"
        Me._LblPunto_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_8
        '
        Me._ImgPunto_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_8.Enabled = False
        Me._ImgPunto_8.Image = CType(resources.GetObject("_ImgPunto_8.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_8, CType(7, Short))
        Me._ImgPunto_8.Location = New System.Drawing.Point(408, 88)
        Me._ImgPunto_8.Name = "_ImgPunto_8"
        Me._ImgPunto_8.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_8.TabIndex = 172
        Me._ImgPunto_8.TabStop = False
        '
        '_LblPunto_7
        '
        Me._LblPunto_7.BackColor = System.Drawing.Color.White
        Me._LblPunto_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_7.Enabled = False
        Me._LblPunto_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_7, CType(6, Short))
        Me._LblPunto_7.Location = New System.Drawing.Point(363, 91)
        Me._LblPunto_7.Name = "_LblPunto_7"
        Me._LblPunto_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_7.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_7.TabIndex = 26
        Me._LblPunto_7.Text = "7"
        Me._LblPunto_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_7
        '
        Me._ImgPunto_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_7.Enabled = False
        Me._ImgPunto_7.Image = CType(resources.GetObject("_ImgPunto_7.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_7, CType(6, Short))
        Me._ImgPunto_7.Location = New System.Drawing.Point(360, 88)
        Me._ImgPunto_7.Name = "_ImgPunto_7"
        Me._ImgPunto_7.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_7.TabIndex = 173
        Me._ImgPunto_7.TabStop = False
        '
        '_LblPunto_6
        '
        Me._LblPunto_6.BackColor = System.Drawing.Color.White
        Me._LblPunto_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_6.Enabled = False
        Me._LblPunto_6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_6, CType(5, Short))
        Me._LblPunto_6.Location = New System.Drawing.Point(315, 91)
        Me._LblPunto_6.Name = "_LblPunto_6"
        Me._LblPunto_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_6.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_6.TabIndex = 24
        Me._LblPunto_6.Text = "6"
        Me._LblPunto_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_6
        '
        Me._ImgPunto_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_6.Enabled = False
        Me._ImgPunto_6.Image = CType(resources.GetObject("_ImgPunto_6.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_6, CType(5, Short))
        Me._ImgPunto_6.Location = New System.Drawing.Point(312, 88)
        Me._ImgPunto_6.Name = "_ImgPunto_6"
        Me._ImgPunto_6.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_6.TabIndex = 174
        Me._ImgPunto_6.TabStop = False
        '
        '_LblPunto_5
        '
        Me._LblPunto_5.BackColor = System.Drawing.Color.White
        Me._LblPunto_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_5.Enabled = False
        Me._LblPunto_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_5, CType(4, Short))
        Me._LblPunto_5.Location = New System.Drawing.Point(267, 91)
        Me._LblPunto_5.Name = "_LblPunto_5"
        Me._LblPunto_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_5.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_5.TabIndex = 22
        Me._LblPunto_5.Text = "5"
        Me._LblPunto_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_5
        '
        Me._ImgPunto_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_5.Enabled = False
        Me._ImgPunto_5.Image = CType(resources.GetObject("_ImgPunto_5.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_5, CType(4, Short))
        Me._ImgPunto_5.Location = New System.Drawing.Point(264, 88)
        Me._ImgPunto_5.Name = "_ImgPunto_5"
        Me._ImgPunto_5.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_5.TabIndex = 175
        Me._ImgPunto_5.TabStop = False
        '
        '_LblPunto_4
        '
        Me._LblPunto_4.BackColor = System.Drawing.Color.White
        Me._LblPunto_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_4.Enabled = False
        Me._LblPunto_4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_4, CType(3, Short))
        Me._LblPunto_4.Location = New System.Drawing.Point(219, 91)
        Me._LblPunto_4.Name = "_LblPunto_4"
        Me._LblPunto_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_4.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_4.TabIndex = 20
        Me._LblPunto_4.Text = "4"
        Me._LblPunto_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_4
        '
        Me._ImgPunto_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_4.Enabled = False
        Me._ImgPunto_4.Image = CType(resources.GetObject("_ImgPunto_4.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_4, CType(3, Short))
        Me._ImgPunto_4.Location = New System.Drawing.Point(216, 88)
        Me._ImgPunto_4.Name = "_ImgPunto_4"
        Me._ImgPunto_4.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_4.TabIndex = 176
        Me._ImgPunto_4.TabStop = False
        '
        '_LblPunto_3
        '
        Me._LblPunto_3.BackColor = System.Drawing.Color.White
        Me._LblPunto_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_3.Enabled = False
        Me._LblPunto_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_3, CType(2, Short))
        Me._LblPunto_3.Location = New System.Drawing.Point(171, 91)
        Me._LblPunto_3.Name = "_LblPunto_3"
        Me._LblPunto_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_3.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_3.TabIndex = 18
        Me._LblPunto_3.Text = "3"
        Me._LblPunto_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_3
        '
        Me._ImgPunto_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_3.Enabled = False
        Me._ImgPunto_3.Image = CType(resources.GetObject("_ImgPunto_3.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_3, CType(2, Short))
        Me._ImgPunto_3.Location = New System.Drawing.Point(168, 88)
        Me._ImgPunto_3.Name = "_ImgPunto_3"
        Me._ImgPunto_3.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_3.TabIndex = 177
        Me._ImgPunto_3.TabStop = False
        '
        '_LblPunto_2
        '
        Me._LblPunto_2.BackColor = System.Drawing.Color.White
        Me._LblPunto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_2.Enabled = False
        Me._LblPunto_2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_2, CType(1, Short))
        Me._LblPunto_2.Location = New System.Drawing.Point(123, 91)
        Me._LblPunto_2.Name = "_LblPunto_2"
        Me._LblPunto_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_2.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_2.TabIndex = 16
        Me._LblPunto_2.Text = "2"
        Me._LblPunto_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_2
        '
        Me._ImgPunto_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_2.Enabled = False
        Me._ImgPunto_2.Image = CType(resources.GetObject("_ImgPunto_2.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_2, CType(1, Short))
        Me._ImgPunto_2.Location = New System.Drawing.Point(120, 88)
        Me._ImgPunto_2.Name = "_ImgPunto_2"
        Me._ImgPunto_2.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_2.TabIndex = 178
        Me._ImgPunto_2.TabStop = False
        '
        '_LblPunto_1
        '
        Me._LblPunto_1.BackColor = System.Drawing.Color.White
        Me._LblPunto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblPunto_1.Enabled = False
        Me._LblPunto_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblPunto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblPunto.SetIndex(Me._LblPunto_1, CType(0, Short))
        Me._LblPunto_1.Location = New System.Drawing.Point(75, 91)
        Me._LblPunto_1.Name = "_LblPunto_1"
        Me._LblPunto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblPunto_1.Size = New System.Drawing.Size(21, 16)
        Me._LblPunto_1.TabIndex = 14
        Me._LblPunto_1.Text = "1"
        Me._LblPunto_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_ImgPunto_1
        '
        Me._ImgPunto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPunto_1.Enabled = False
        Me._ImgPunto_1.Image = CType(resources.GetObject("_ImgPunto_1.Image"), System.Drawing.Image)
        Me.ImgPunto.SetIndex(Me._ImgPunto_1, CType(0, Short))
        Me._ImgPunto_1.Location = New System.Drawing.Point(72, 88)
        Me._ImgPunto_1.Name = "_ImgPunto_1"
        Me._ImgPunto_1.Size = New System.Drawing.Size(43, 43)
        Me._ImgPunto_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPunto_1.TabIndex = 179
        Me._ImgPunto_1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Percorso"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(232, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Numero Punti"
        '
        'FrmPunti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(554, 416)
        Me.Controls.Add(Me.ChkTempoLimite)
        Me.Controls.Add(Me.CartellaLimite)
        Me.Controls.Add(Me._ChkObbligatorio_30)
        Me.Controls.Add(Me._ChkObbligatorio_29)
        Me.Controls.Add(Me._ChkObbligatorio_28)
        Me.Controls.Add(Me._ChkObbligatorio_27)
        Me.Controls.Add(Me._ChkObbligatorio_26)
        Me.Controls.Add(Me._ChkObbligatorio_25)
        Me.Controls.Add(Me._ChkObbligatorio_24)
        Me.Controls.Add(Me._ChkObbligatorio_23)
        Me.Controls.Add(Me._ChkObbligatorio_22)
        Me.Controls.Add(Me._ChkObbligatorio_21)
        Me.Controls.Add(Me._ChkObbligatorio_20)
        Me.Controls.Add(Me._ChkObbligatorio_19)
        Me.Controls.Add(Me._ChkObbligatorio_18)
        Me.Controls.Add(Me._ChkObbligatorio_17)
        Me.Controls.Add(Me._ChkObbligatorio_16)
        Me.Controls.Add(Me._ChkObbligatorio_15)
        Me.Controls.Add(Me._ChkObbligatorio_14)
        Me.Controls.Add(Me._ChkObbligatorio_13)
        Me.Controls.Add(Me._ChkObbligatorio_12)
        Me.Controls.Add(Me._ChkObbligatorio_11)
        Me.Controls.Add(Me._ChkObbligatorio_10)
        Me.Controls.Add(Me._ChkObbligatorio_9)
        Me.Controls.Add(Me._ChkObbligatorio_8)
        Me.Controls.Add(Me._ChkObbligatorio_7)
        Me.Controls.Add(Me._ChkObbligatorio_6)
        Me.Controls.Add(Me._ChkObbligatorio_5)
        Me.Controls.Add(Me._ChkObbligatorio_4)
        Me.Controls.Add(Me._ChkObbligatorio_3)
        Me.Controls.Add(Me._ChkObbligatorio_2)
        Me.Controls.Add(Me._ChkObbligatorio_1)
        Me.Controls.Add(Me._TxtPunteggio_30)
        Me.Controls.Add(Me._TxtPunteggio_29)
        Me.Controls.Add(Me._TxtPunteggio_28)
        Me.Controls.Add(Me._TxtPunteggio_27)
        Me.Controls.Add(Me._TxtPunteggio_26)
        Me.Controls.Add(Me._TxtPunteggio_25)
        Me.Controls.Add(Me._TxtPunteggio_24)
        Me.Controls.Add(Me._TxtPunteggio_23)
        Me.Controls.Add(Me._TxtPunteggio_22)
        Me.Controls.Add(Me._TxtPunteggio_21)
        Me.Controls.Add(Me._TxtPunteggio_20)
        Me.Controls.Add(Me._TxtPunteggio_19)
        Me.Controls.Add(Me._TxtPunteggio_18)
        Me.Controls.Add(Me._TxtPunteggio_17)
        Me.Controls.Add(Me._TxtPunteggio_16)
        Me.Controls.Add(Me._TxtPunteggio_15)
        Me.Controls.Add(Me._TxtPunteggio_14)
        Me.Controls.Add(Me._TxtPunteggio_13)
        Me.Controls.Add(Me._TxtPunteggio_12)
        Me.Controls.Add(Me._TxtPunteggio_11)
        Me.Controls.Add(Me._TxtPunteggio_10)
        Me.Controls.Add(Me._TxtPunteggio_9)
        Me.Controls.Add(Me._TxtPunteggio_8)
        Me.Controls.Add(Me._TxtPunteggio_7)
        Me.Controls.Add(Me._TxtPunteggio_6)
        Me.Controls.Add(Me._TxtPunteggio_5)
        Me.Controls.Add(Me._TxtPunteggio_4)
        Me.Controls.Add(Me._TxtPunteggio_3)
        Me.Controls.Add(Me._TxtPunteggio_2)
        Me.Controls.Add(Me._TxtPunteggio_1)
        Me.Controls.Add(Me.CmdSalva)
        Me.Controls.Add(Me.CmdMancanti)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdCambioCodice)
        Me.Controls.Add(Me._TxtPunto_30)
        Me.Controls.Add(Me._TxtPunto_29)
        Me.Controls.Add(Me._TxtPunto_28)
        Me.Controls.Add(Me._TxtPunto_27)
        Me.Controls.Add(Me._TxtPunto_26)
        Me.Controls.Add(Me._TxtPunto_25)
        Me.Controls.Add(Me._TxtPunto_24)
        Me.Controls.Add(Me._TxtPunto_23)
        Me.Controls.Add(Me._TxtPunto_22)
        Me.Controls.Add(Me._TxtPunto_21)
        Me.Controls.Add(Me._TxtPunto_20)
        Me.Controls.Add(Me._TxtPunto_19)
        Me.Controls.Add(Me._TxtPunto_18)
        Me.Controls.Add(Me._TxtPunto_17)
        Me.Controls.Add(Me._TxtPunto_16)
        Me.Controls.Add(Me._TxtPunto_15)
        Me.Controls.Add(Me._TxtPunto_14)
        Me.Controls.Add(Me._TxtPunto_13)
        Me.Controls.Add(Me._TxtPunto_12)
        Me.Controls.Add(Me._TxtPunto_11)
        Me.Controls.Add(Me._TxtPunto_10)
        Me.Controls.Add(Me._TxtPunto_9)
        Me.Controls.Add(Me._TxtPunto_8)
        Me.Controls.Add(Me._TxtPunto_7)
        Me.Controls.Add(Me._TxtPunto_6)
        Me.Controls.Add(Me._TxtPunto_5)
        Me.Controls.Add(Me._TxtPunto_4)
        Me.Controls.Add(Me._TxtPunto_3)
        Me.Controls.Add(Me._TxtPunto_2)
        Me.Controls.Add(Me._TxtPunto_1)
        Me.Controls.Add(Me.CmbNumeroPunti)
        Me.Controls.Add(Me.CmbPercorsi)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LblPunteggio3)
        Me.Controls.Add(Me.LblPunteggio2)
        Me.Controls.Add(Me.LblPunteggio1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me._LblPunto_30)
        Me.Controls.Add(Me._ImgPunto_30)
        Me.Controls.Add(Me._LblPunto_29)
        Me.Controls.Add(Me._ImgPunto_29)
        Me.Controls.Add(Me._LblPunto_28)
        Me.Controls.Add(Me._ImgPunto_28)
        Me.Controls.Add(Me._LblPunto_27)
        Me.Controls.Add(Me._ImgPunto_27)
        Me.Controls.Add(Me._LblPunto_26)
        Me.Controls.Add(Me._ImgPunto_26)
        Me.Controls.Add(Me._LblPunto_25)
        Me.Controls.Add(Me._ImgPunto_25)
        Me.Controls.Add(Me._LblPunto_24)
        Me.Controls.Add(Me._ImgPunto_24)
        Me.Controls.Add(Me._LblPunto_23)
        Me.Controls.Add(Me._ImgPunto_23)
        Me.Controls.Add(Me._LblPunto_22)
        Me.Controls.Add(Me._ImgPunto_22)
        Me.Controls.Add(Me._LblPunto_21)
        Me.Controls.Add(Me._ImgPunto_21)
        Me.Controls.Add(Me._LblPunto_20)
        Me.Controls.Add(Me._ImgPunto_20)
        Me.Controls.Add(Me._LblPunto_19)
        Me.Controls.Add(Me._ImgPunto_19)
        Me.Controls.Add(Me._LblPunto_18)
        Me.Controls.Add(Me._ImgPunto_18)
        Me.Controls.Add(Me._LblPunto_17)
        Me.Controls.Add(Me._ImgPunto_17)
        Me.Controls.Add(Me._LblPunto_16)
        Me.Controls.Add(Me._ImgPunto_16)
        Me.Controls.Add(Me._LblPunto_15)
        Me.Controls.Add(Me._ImgPunto_15)
        Me.Controls.Add(Me._LblPunto_14)
        Me.Controls.Add(Me._ImgPunto_14)
        Me.Controls.Add(Me._LblPunto_13)
        Me.Controls.Add(Me._ImgPunto_13)
        Me.Controls.Add(Me._LblPunto_12)
        Me.Controls.Add(Me._ImgPunto_12)
        Me.Controls.Add(Me._LblPunto_11)
        Me.Controls.Add(Me._ImgPunto_11)
        Me.Controls.Add(Me._LblPunto_10)
        Me.Controls.Add(Me._ImgPunto_10)
        Me.Controls.Add(Me._LblPunto_9)
        Me.Controls.Add(Me._ImgPunto_9)
        Me.Controls.Add(Me._LblPunto_8)
        Me.Controls.Add(Me._ImgPunto_8)
        Me.Controls.Add(Me._LblPunto_7)
        Me.Controls.Add(Me._ImgPunto_7)
        Me.Controls.Add(Me._LblPunto_6)
        Me.Controls.Add(Me._ImgPunto_6)
        Me.Controls.Add(Me._LblPunto_5)
        Me.Controls.Add(Me._ImgPunto_5)
        Me.Controls.Add(Me._LblPunto_4)
        Me.Controls.Add(Me._ImgPunto_4)
        Me.Controls.Add(Me._LblPunto_3)
        Me.Controls.Add(Me._ImgPunto_3)
        Me.Controls.Add(Me._LblPunto_2)
        Me.Controls.Add(Me._ImgPunto_2)
        Me.Controls.Add(Me._LblPunto_1)
        Me.Controls.Add(Me._ImgPunto_1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LblObbligatorio1)
        Me.Controls.Add(Me.LblObbligatorio2)
        Me.Controls.Add(Me.LblObbligatorio3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPunti"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sequenza Punti - Codici Stazioni Sportident"
        Me.CartellaLimite.ResumeLayout(False)
        Me.CartellaLimite.PerformLayout()
        CType(Me._ImgPunto_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPunto_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkObbligatorio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgPunto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LblPunto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPunteggio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPunto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
