<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpzioniStampaOris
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpzioniStampaOris))
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.chkStampaNote = New System.Windows.Forms.CheckBox()
        Me.GroupMeteo = New System.Windows.Forms.GroupBox()
        Me.chkNeve = New System.Windows.Forms.CheckBox()
        Me.cmbCondizioniNeve = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblFinishF = New System.Windows.Forms.Label()
        Me.lblStartF = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.udTemperaturaAria = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udTemperaturaNeve = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbCondizioni = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkStampaMeteo = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.chkCardBackup = New System.Windows.Forms.CheckBox()
        Me.chkStampaBibRelay = New System.Windows.Forms.CheckBox()
        Me.chkStampaPettorale = New System.Windows.Forms.CheckBox()
        Me.chkStampaIofId = New System.Windows.Forms.CheckBox()
        Me.chkStampaDataOra = New System.Windows.Forms.CheckBox()
        Me.chkStampaCategoriaEntrylist = New System.Windows.Forms.CheckBox()
        Me.groupHeader = New System.Windows.Forms.GroupBox()
        Me.cmbHeaderMode = New System.Windows.Forms.ComboBox()
        Me.dtHeader = New System.Windows.Forms.DateTimePicker()
        Me.GroupMeteo.SuspendLayout()
        CType(Me.udTemperaturaAria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTemperaturaNeve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(13, 282)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(358, 55)
        Me.txtNote.TabIndex = 103
        '
        'chkStampaNote
        '
        Me.chkStampaNote.AutoSize = True
        Me.chkStampaNote.Location = New System.Drawing.Point(12, 258)
        Me.chkStampaNote.Name = "chkStampaNote"
        Me.chkStampaNote.Size = New System.Drawing.Size(88, 17)
        Me.chkStampaNote.TabIndex = 102
        Me.chkStampaNote.Text = "Stampa Note"
        Me.chkStampaNote.UseVisualStyleBackColor = True
        '
        'GroupMeteo
        '
        Me.GroupMeteo.Controls.Add(Me.chkNeve)
        Me.GroupMeteo.Controls.Add(Me.cmbCondizioniNeve)
        Me.GroupMeteo.Controls.Add(Me.Label7)
        Me.GroupMeteo.Controls.Add(Me.lblFinishF)
        Me.GroupMeteo.Controls.Add(Me.lblStartF)
        Me.GroupMeteo.Controls.Add(Me.Label6)
        Me.GroupMeteo.Controls.Add(Me.Label5)
        Me.GroupMeteo.Controls.Add(Me.Label4)
        Me.GroupMeteo.Controls.Add(Me.udTemperaturaAria)
        Me.GroupMeteo.Controls.Add(Me.Label3)
        Me.GroupMeteo.Controls.Add(Me.udTemperaturaNeve)
        Me.GroupMeteo.Controls.Add(Me.Label2)
        Me.GroupMeteo.Controls.Add(Me.cmbCondizioni)
        Me.GroupMeteo.Controls.Add(Me.Label1)
        Me.GroupMeteo.Controls.Add(Me.chkStampaMeteo)
        Me.GroupMeteo.Location = New System.Drawing.Point(12, 12)
        Me.GroupMeteo.Name = "GroupMeteo"
        Me.GroupMeteo.Size = New System.Drawing.Size(359, 159)
        Me.GroupMeteo.TabIndex = 90
        Me.GroupMeteo.TabStop = False
        '
        'chkNeve
        '
        Me.chkNeve.AutoSize = True
        Me.chkNeve.Location = New System.Drawing.Point(112, 0)
        Me.chkNeve.Name = "chkNeve"
        Me.chkNeve.Size = New System.Drawing.Size(124, 17)
        Me.chkNeve.TabIndex = 2
        Me.chkNeve.Text = "Stampa Meteo Neve"
        Me.chkNeve.UseVisualStyleBackColor = True
        '
        'cmbCondizioniNeve
        '
        Me.cmbCondizioniNeve.FormattingEnabled = True
        Me.cmbCondizioniNeve.Items.AddRange(New Object() {"SOFT", "HARD"})
        Me.cmbCondizioniNeve.Location = New System.Drawing.Point(131, 57)
        Me.cmbCondizioniNeve.Name = "cmbCondizioniNeve"
        Me.cmbCondizioniNeve.Size = New System.Drawing.Size(128, 21)
        Me.cmbCondizioniNeve.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Condizioni Neve"
        '
        'lblFinishF
        '
        Me.lblFinishF.AutoSize = True
        Me.lblFinishF.Location = New System.Drawing.Point(242, 101)
        Me.lblFinishF.Name = "lblFinishF"
        Me.lblFinishF.Size = New System.Drawing.Size(32, 13)
        Me.lblFinishF.TabIndex = 15
        Me.lblFinishF.Text = "32 °F"
        '
        'lblStartF
        '
        Me.lblStartF.AutoSize = True
        Me.lblStartF.Location = New System.Drawing.Point(241, 127)
        Me.lblStartF.Name = "lblStartF"
        Me.lblStartF.Size = New System.Drawing.Size(32, 13)
        Me.lblStartF.TabIndex = 14
        Me.lblStartF.Text = "32 °F"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(208, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "°C"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(208, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "°C"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(109, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Aria"
        '
        'udTemperaturaAria
        '
        Me.udTemperaturaAria.Location = New System.Drawing.Point(154, 99)
        Me.udTemperaturaAria.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udTemperaturaAria.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.udTemperaturaAria.Name = "udTemperaturaAria"
        Me.udTemperaturaAria.Size = New System.Drawing.Size(48, 20)
        Me.udTemperaturaAria.TabIndex = 10
        Me.udTemperaturaAria.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(109, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Neve"
        '
        'udTemperaturaNeve
        '
        Me.udTemperaturaNeve.Location = New System.Drawing.Point(154, 125)
        Me.udTemperaturaNeve.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udTemperaturaNeve.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.udTemperaturaNeve.Name = "udTemperaturaNeve"
        Me.udTemperaturaNeve.Size = New System.Drawing.Size(48, 20)
        Me.udTemperaturaNeve.TabIndex = 11
        Me.udTemperaturaNeve.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Temperatura"
        '
        'cmbCondizioni
        '
        Me.cmbCondizioni.FormattingEnabled = True
        Me.cmbCondizioni.Items.AddRange(New Object() {"SUNNY", "CLOUDY", "RAINING", "SNOWY"})
        Me.cmbCondizioni.Location = New System.Drawing.Point(131, 30)
        Me.cmbCondizioni.Name = "cmbCondizioni"
        Me.cmbCondizioni.Size = New System.Drawing.Size(128, 21)
        Me.cmbCondizioni.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Condizioni"
        '
        'chkStampaMeteo
        '
        Me.chkStampaMeteo.AutoSize = True
        Me.chkStampaMeteo.Location = New System.Drawing.Point(6, 0)
        Me.chkStampaMeteo.Name = "chkStampaMeteo"
        Me.chkStampaMeteo.Size = New System.Drawing.Size(95, 17)
        Me.chkStampaMeteo.TabIndex = 1
        Me.chkStampaMeteo.Text = "Stampa Meteo"
        Me.chkStampaMeteo.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(287, 478)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(85, 23)
        Me.cmdOk.TabIndex = 300
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'chkCardBackup
        '
        Me.chkCardBackup.AutoSize = True
        Me.chkCardBackup.Location = New System.Drawing.Point(12, 352)
        Me.chkCardBackup.Name = "chkCardBackup"
        Me.chkCardBackup.Size = New System.Drawing.Size(163, 17)
        Me.chkCardBackup.TabIndex = 105
        Me.chkCardBackup.Text = "Stampa Codice Card Backup"
        Me.chkCardBackup.UseVisualStyleBackColor = True
        '
        'chkStampaBibRelay
        '
        Me.chkStampaBibRelay.AutoSize = True
        Me.chkStampaBibRelay.Location = New System.Drawing.Point(12, 375)
        Me.chkStampaBibRelay.Name = "chkStampaBibRelay"
        Me.chkStampaBibRelay.Size = New System.Drawing.Size(172, 17)
        Me.chkStampaBibRelay.TabIndex = 106
        Me.chkStampaBibRelay.Text = "Stampa pettorale della staffetta"
        Me.chkStampaBibRelay.UseVisualStyleBackColor = True
        '
        'chkStampaPettorale
        '
        Me.chkStampaPettorale.AutoSize = True
        Me.chkStampaPettorale.Location = New System.Drawing.Point(12, 398)
        Me.chkStampaPettorale.Name = "chkStampaPettorale"
        Me.chkStampaPettorale.Size = New System.Drawing.Size(160, 17)
        Me.chkStampaPettorale.TabIndex = 107
        Me.chkStampaPettorale.Text = "Stampa pettorale in EntryList"
        Me.chkStampaPettorale.UseVisualStyleBackColor = True
        '
        'chkStampaIofId
        '
        Me.chkStampaIofId.AutoSize = True
        Me.chkStampaIofId.Location = New System.Drawing.Point(12, 444)
        Me.chkStampaIofId.Name = "chkStampaIofId"
        Me.chkStampaIofId.Size = New System.Drawing.Size(140, 17)
        Me.chkStampaIofId.TabIndex = 109
        Me.chkStampaIofId.Text = "Stampa IOF Id Entry List"
        Me.chkStampaIofId.UseVisualStyleBackColor = True
        '
        'chkStampaDataOra
        '
        Me.chkStampaDataOra.AutoSize = True
        Me.chkStampaDataOra.Location = New System.Drawing.Point(12, 467)
        Me.chkStampaDataOra.Name = "chkStampaDataOra"
        Me.chkStampaDataOra.Size = New System.Drawing.Size(128, 17)
        Me.chkStampaDataOra.TabIndex = 110
        Me.chkStampaDataOra.Text = "Stampa data ora gara"
        Me.chkStampaDataOra.UseVisualStyleBackColor = True
        '
        'chkStampaCategoriaEntrylist
        '
        Me.chkStampaCategoriaEntrylist.AutoSize = True
        Me.chkStampaCategoriaEntrylist.Location = New System.Drawing.Point(12, 421)
        Me.chkStampaCategoriaEntrylist.Name = "chkStampaCategoriaEntrylist"
        Me.chkStampaCategoriaEntrylist.Size = New System.Drawing.Size(163, 17)
        Me.chkStampaCategoriaEntrylist.TabIndex = 108
        Me.chkStampaCategoriaEntrylist.Text = "Stampa categoria in EntryList"
        Me.chkStampaCategoriaEntrylist.UseVisualStyleBackColor = True
        '
        'groupHeader
        '
        Me.groupHeader.Controls.Add(Me.dtHeader)
        Me.groupHeader.Controls.Add(Me.cmbHeaderMode)
        Me.groupHeader.Location = New System.Drawing.Point(12, 177)
        Me.groupHeader.Name = "groupHeader"
        Me.groupHeader.Size = New System.Drawing.Size(360, 58)
        Me.groupHeader.TabIndex = 95
        Me.groupHeader.TabStop = False
        Me.groupHeader.Text = "Header"
        '
        'cmbHeaderMode
        '
        Me.cmbHeaderMode.FormattingEnabled = True
        Me.cmbHeaderMode.Location = New System.Drawing.Point(14, 23)
        Me.cmbHeaderMode.Name = "cmbHeaderMode"
        Me.cmbHeaderMode.Size = New System.Drawing.Size(146, 21)
        Me.cmbHeaderMode.TabIndex = 0
        '
        'dtHeader
        '
        Me.dtHeader.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtHeader.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtHeader.Location = New System.Drawing.Point(202, 24)
        Me.dtHeader.Name = "dtHeader"
        Me.dtHeader.Size = New System.Drawing.Size(143, 20)
        Me.dtHeader.TabIndex = 1
        '
        'FrmOpzioniStampaOris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 514)
        Me.Controls.Add(Me.groupHeader)
        Me.Controls.Add(Me.chkStampaCategoriaEntrylist)
        Me.Controls.Add(Me.chkStampaDataOra)
        Me.Controls.Add(Me.chkStampaIofId)
        Me.Controls.Add(Me.chkStampaPettorale)
        Me.Controls.Add(Me.chkStampaBibRelay)
        Me.Controls.Add(Me.chkCardBackup)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.chkStampaNote)
        Me.Controls.Add(Me.GroupMeteo)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOpzioniStampaOris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzioni Stampa Oris"
        Me.GroupMeteo.ResumeLayout(False)
        Me.GroupMeteo.PerformLayout()
        CType(Me.udTemperaturaAria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTemperaturaNeve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupHeader.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents chkStampaNote As System.Windows.Forms.CheckBox
    Friend WithEvents GroupMeteo As System.Windows.Forms.GroupBox
    Friend WithEvents lblFinishF As System.Windows.Forms.Label
    Friend WithEvents lblStartF As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents udTemperaturaAria As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udTemperaturaNeve As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbCondizioni As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkStampaMeteo As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmbCondizioniNeve As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkCardBackup As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaBibRelay As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaPettorale As System.Windows.Forms.CheckBox
    Friend WithEvents chkNeve As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaIofId As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaDataOra As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaCategoriaEntrylist As System.Windows.Forms.CheckBox
    Friend WithEvents groupHeader As System.Windows.Forms.GroupBox
    Friend WithEvents dtHeader As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbHeaderMode As System.Windows.Forms.ComboBox
End Class
