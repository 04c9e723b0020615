<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEsportaANTConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEsportaANTConfig))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEventid = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDescrizioneGara = New System.Windows.Forms.TextBox()
        Me.chkFileIniUrl = New System.Windows.Forms.CheckBox()
        Me.txtIniFile = New System.Windows.Forms.TextBox()
        Me.txtStartListUrl = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdWebServerIni = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdWebServerStartlist = New System.Windows.Forms.Button()
        Me.optEsportaStartList = New System.Windows.Forms.RadioButton()
        Me.optStartListUrl = New System.Windows.Forms.RadioButton()
        Me.chkStartList = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkResultUrl = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbModalitaInvio = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbAggiornamento = New System.Windows.Forms.ComboBox()
        Me.lblAggiornamento = New System.Windows.Forms.Label()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdSalva = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdWebServerResult = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(13, 374)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "http://ant.yq.cz/"
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsporta.Location = New System.Drawing.Point(401, 369)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(100, 23)
        Me.cmdEsporta.TabIndex = 110
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Event Id"
        '
        'txtEventid
        '
        Me.txtEventid.Location = New System.Drawing.Point(135, 12)
        Me.txtEventid.Name = "txtEventid"
        Me.txtEventid.Size = New System.Drawing.Size(53, 20)
        Me.txtEventid.TabIndex = 3
        Me.txtEventid.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Descrizione Gara"
        '
        'txtDescrizioneGara
        '
        Me.txtDescrizioneGara.Location = New System.Drawing.Point(135, 38)
        Me.txtDescrizioneGara.Name = "txtDescrizioneGara"
        Me.txtDescrizioneGara.Size = New System.Drawing.Size(263, 20)
        Me.txtDescrizioneGara.TabIndex = 5
        '
        'chkFileIniUrl
        '
        Me.chkFileIniUrl.AutoSize = True
        Me.chkFileIniUrl.Location = New System.Drawing.Point(6, 0)
        Me.chkFileIniUrl.Name = "chkFileIniUrl"
        Me.chkFileIniUrl.Size = New System.Drawing.Size(53, 17)
        Me.chkFileIniUrl.TabIndex = 6
        Me.chkFileIniUrl.Text = "IniFile"
        Me.chkFileIniUrl.UseVisualStyleBackColor = True
        '
        'txtIniFile
        '
        Me.txtIniFile.Location = New System.Drawing.Point(74, 19)
        Me.txtIniFile.Name = "txtIniFile"
        Me.txtIniFile.Size = New System.Drawing.Size(377, 20)
        Me.txtIniFile.TabIndex = 7
        '
        'txtStartListUrl
        '
        Me.txtStartListUrl.Location = New System.Drawing.Point(74, 19)
        Me.txtStartListUrl.Name = "txtStartListUrl"
        Me.txtStartListUrl.Size = New System.Drawing.Size(377, 20)
        Me.txtStartListUrl.TabIndex = 9
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdWebServerIni)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chkFileIniUrl)
        Me.GroupBox1.Controls.Add(Me.txtIniFile)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(491, 53)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'cmdWebServerIni
        '
        Me.cmdWebServerIni.Enabled = False
        Me.cmdWebServerIni.Image = CType(resources.GetObject("cmdWebServerIni.Image"), System.Drawing.Image)
        Me.cmdWebServerIni.Location = New System.Drawing.Point(457, 17)
        Me.cmdWebServerIni.Name = "cmdWebServerIni"
        Me.cmdWebServerIni.Size = New System.Drawing.Size(24, 24)
        Me.cmdWebServerIni.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdWebServerIni, "WebServer")
        Me.cmdWebServerIni.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(20, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Url"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdWebServerStartlist)
        Me.GroupBox2.Controls.Add(Me.optEsportaStartList)
        Me.GroupBox2.Controls.Add(Me.optStartListUrl)
        Me.GroupBox2.Controls.Add(Me.txtStartListUrl)
        Me.GroupBox2.Controls.Add(Me.chkStartList)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 123)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(491, 86)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        '
        'cmdWebServerStartlist
        '
        Me.cmdWebServerStartlist.Enabled = False
        Me.cmdWebServerStartlist.Image = CType(resources.GetObject("cmdWebServerStartlist.Image"), System.Drawing.Image)
        Me.cmdWebServerStartlist.Location = New System.Drawing.Point(457, 17)
        Me.cmdWebServerStartlist.Name = "cmdWebServerStartlist"
        Me.cmdWebServerStartlist.Size = New System.Drawing.Size(24, 24)
        Me.cmdWebServerStartlist.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdWebServerStartlist, "WebServer")
        Me.cmdWebServerStartlist.UseVisualStyleBackColor = True
        '
        'optEsportaStartList
        '
        Me.optEsportaStartList.AutoSize = True
        Me.optEsportaStartList.Checked = True
        Me.optEsportaStartList.Location = New System.Drawing.Point(9, 53)
        Me.optEsportaStartList.Name = "optEsportaStartList"
        Me.optEsportaStartList.Size = New System.Drawing.Size(102, 17)
        Me.optEsportaStartList.TabIndex = 11
        Me.optEsportaStartList.TabStop = True
        Me.optEsportaStartList.Text = "Esporta StartList"
        Me.optEsportaStartList.UseVisualStyleBackColor = True
        '
        'optStartListUrl
        '
        Me.optStartListUrl.AutoSize = True
        Me.optStartListUrl.Location = New System.Drawing.Point(9, 20)
        Me.optStartListUrl.Name = "optStartListUrl"
        Me.optStartListUrl.Size = New System.Drawing.Size(38, 17)
        Me.optStartListUrl.TabIndex = 10
        Me.optStartListUrl.Text = "Url"
        Me.optStartListUrl.UseVisualStyleBackColor = True
        '
        'chkStartList
        '
        Me.chkStartList.AutoSize = True
        Me.chkStartList.Location = New System.Drawing.Point(6, -1)
        Me.chkStartList.Name = "chkStartList"
        Me.chkStartList.Size = New System.Drawing.Size(64, 17)
        Me.chkStartList.TabIndex = 8
        Me.chkStartList.Text = "StartList"
        Me.chkStartList.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdWebServerResult)
        Me.GroupBox3.Controls.Add(Me.chkResultUrl)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.cmbModalitaInvio)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.cmbAggiornamento)
        Me.GroupBox3.Controls.Add(Me.lblAggiornamento)
        Me.GroupBox3.Controls.Add(Me.txtResult)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 215)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(491, 101)
        Me.GroupBox3.TabIndex = 19
        Me.GroupBox3.TabStop = False
        '
        'chkResultUrl
        '
        Me.chkResultUrl.AutoSize = True
        Me.chkResultUrl.Location = New System.Drawing.Point(6, 2)
        Me.chkResultUrl.Name = "chkResultUrl"
        Me.chkResultUrl.Size = New System.Drawing.Size(61, 17)
        Me.chkResultUrl.TabIndex = 20
        Me.chkResultUrl.Text = "Results"
        Me.chkResultUrl.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Url"
        '
        'cmbModalitaInvio
        '
        Me.cmbModalitaInvio.FormattingEnabled = True
        Me.cmbModalitaInvio.Location = New System.Drawing.Point(123, 68)
        Me.cmbModalitaInvio.Name = "cmbModalitaInvio"
        Me.cmbModalitaInvio.Size = New System.Drawing.Size(198, 21)
        Me.cmbModalitaInvio.TabIndex = 21
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Modalità invio"
        '
        'cmbAggiornamento
        '
        Me.cmbAggiornamento.FormattingEnabled = True
        Me.cmbAggiornamento.Location = New System.Drawing.Point(123, 45)
        Me.cmbAggiornamento.Name = "cmbAggiornamento"
        Me.cmbAggiornamento.Size = New System.Drawing.Size(198, 21)
        Me.cmbAggiornamento.TabIndex = 19
        '
        'lblAggiornamento
        '
        Me.lblAggiornamento.AutoSize = True
        Me.lblAggiornamento.Location = New System.Drawing.Point(10, 48)
        Me.lblAggiornamento.Name = "lblAggiornamento"
        Me.lblAggiornamento.Size = New System.Drawing.Size(78, 13)
        Me.lblAggiornamento.TabIndex = 18
        Me.lblAggiornamento.Text = "Aggiornamento"
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(78, 19)
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(373, 20)
        Me.txtResult.TabIndex = 17
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbPercorso)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(13, 323)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(490, 40)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Stazioni"
        '
        'cmbPercorso
        '
        Me.cmbPercorso.FormattingEnabled = True
        Me.cmbPercorso.Location = New System.Drawing.Point(154, 13)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(166, 21)
        Me.cmbPercorso.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(61, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Percorso"
        '
        'cmdSalva
        '
        Me.cmdSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalva.Location = New System.Drawing.Point(295, 369)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Size = New System.Drawing.Size(100, 23)
        Me.cmdSalva.TabIndex = 100
        Me.cmdSalva.Text = "Salva"
        Me.cmdSalva.UseVisualStyleBackColor = True
        '
        'cmdWebServerResult
        '
        Me.cmdWebServerResult.Enabled = False
        Me.cmdWebServerResult.Image = CType(resources.GetObject("cmdWebServerResult.Image"), System.Drawing.Image)
        Me.cmdWebServerResult.Location = New System.Drawing.Point(457, 17)
        Me.cmdWebServerResult.Name = "cmdWebServerResult"
        Me.cmdWebServerResult.Size = New System.Drawing.Size(24, 24)
        Me.cmdWebServerResult.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.cmdWebServerResult, "WebServer")
        Me.cmdWebServerResult.UseVisualStyleBackColor = True
        '
        'FrmEsportaANTConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 399)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDescrizioneGara)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEventid)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmEsportaANTConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ANT"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEventid As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescrizioneGara As System.Windows.Forms.TextBox
    Friend WithEvents chkFileIniUrl As System.Windows.Forms.CheckBox
    Friend WithEvents txtIniFile As System.Windows.Forms.TextBox
    Friend WithEvents txtStartListUrl As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStartList As System.Windows.Forms.CheckBox
    Friend WithEvents optEsportaStartList As System.Windows.Forms.RadioButton
    Friend WithEvents optStartListUrl As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkResultUrl As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbModalitaInvio As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbAggiornamento As System.Windows.Forms.ComboBox
    Friend WithEvents lblAggiornamento As System.Windows.Forms.Label
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdSalva As System.Windows.Forms.Button
    Friend WithEvents cmdWebServerIni As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents cmdWebServerStartlist As Button
    Friend WithEvents cmdWebServerResult As Button
End Class
