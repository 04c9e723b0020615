<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCopiaFile
#Region "Codice generato da Progettazione Windows Form "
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCopiaFile))
        Me.chkMostraErrore = New System.Windows.Forms.CheckBox()
        Me.TxtFile4 = New System.Windows.Forms.TextBox()
        Me.cmdImposta4 = New System.Windows.Forms.Button()
        Me.TxtFile3 = New System.Windows.Forms.TextBox()
        Me.cmdImposta3 = New System.Windows.Forms.Button()
        Me.TxtFile2 = New System.Windows.Forms.TextBox()
        Me.cmdImposta2 = New System.Windows.Forms.Button()
        Me.TxtFile1 = New System.Windows.Forms.TextBox()
        Me.cmdImposta1 = New System.Windows.Forms.Button()
        Me.cmdImposta0 = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.TxtFile0 = New System.Windows.Forms.TextBox()
        Me._lblFile_4 = New System.Windows.Forms.Label()
        Me._lblFile_3 = New System.Windows.Forms.Label()
        Me._lblFile_2 = New System.Windows.Forms.Label()
        Me._lblFile_1 = New System.Windows.Forms.Label()
        Me._lblFile_0 = New System.Windows.Forms.Label()
        Me.cmdCancella4 = New System.Windows.Forms.Button()
        Me.cmdCancella3 = New System.Windows.Forms.Button()
        Me.cmdCancella2 = New System.Windows.Forms.Button()
        Me.cmdCancella1 = New System.Windows.Forms.Button()
        Me.cmdCancella0 = New System.Windows.Forms.Button()
        Me.cmdCancella5 = New System.Windows.Forms.Button()
        Me.TxtFile5 = New System.Windows.Forms.TextBox()
        Me.cmdImposta5 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkMostraErrore
        '
        Me.chkMostraErrore.AutoSize = True
        Me.chkMostraErrore.Location = New System.Drawing.Point(9, 189)
        Me.chkMostraErrore.Name = "chkMostraErrore"
        Me.chkMostraErrore.Size = New System.Drawing.Size(243, 17)
        Me.chkMostraErrore.TabIndex = 0
        Me.chkMostraErrore.Text = "Mostra messaggio in caso di errore nella copia"
        Me.chkMostraErrore.UseVisualStyleBackColor = True
        '
        'TxtFile4
        '
        Me.TxtFile4.AcceptsReturn = True
        Me.TxtFile4.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile4.Enabled = False
        Me.TxtFile4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile4.Location = New System.Drawing.Point(35, 131)
        Me.TxtFile4.MaxLength = 0
        Me.TxtFile4.Name = "TxtFile4"
        Me.TxtFile4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile4.Size = New System.Drawing.Size(369, 20)
        Me.TxtFile4.TabIndex = 35
        '
        'cmdImposta4
        '
        Me.cmdImposta4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImposta4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImposta4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImposta4.Location = New System.Drawing.Point(411, 131)
        Me.cmdImposta4.Name = "cmdImposta4"
        Me.cmdImposta4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImposta4.Size = New System.Drawing.Size(24, 20)
        Me.cmdImposta4.TabIndex = 36
        Me.cmdImposta4.Text = "..."
        Me.cmdImposta4.UseVisualStyleBackColor = False
        '
        'TxtFile3
        '
        Me.TxtFile3.AcceptsReturn = True
        Me.TxtFile3.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile3.Enabled = False
        Me.TxtFile3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile3.Location = New System.Drawing.Point(35, 107)
        Me.TxtFile3.MaxLength = 0
        Me.TxtFile3.Name = "TxtFile3"
        Me.TxtFile3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile3.Size = New System.Drawing.Size(369, 20)
        Me.TxtFile3.TabIndex = 32
        '
        'cmdImposta3
        '
        Me.cmdImposta3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImposta3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImposta3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImposta3.Location = New System.Drawing.Point(411, 107)
        Me.cmdImposta3.Name = "cmdImposta3"
        Me.cmdImposta3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImposta3.Size = New System.Drawing.Size(24, 20)
        Me.cmdImposta3.TabIndex = 33
        Me.cmdImposta3.Text = "..."
        Me.cmdImposta3.UseVisualStyleBackColor = False
        '
        'TxtFile2
        '
        Me.TxtFile2.AcceptsReturn = True
        Me.TxtFile2.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile2.Enabled = False
        Me.TxtFile2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile2.Location = New System.Drawing.Point(35, 83)
        Me.TxtFile2.MaxLength = 0
        Me.TxtFile2.Name = "TxtFile2"
        Me.TxtFile2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile2.Size = New System.Drawing.Size(369, 20)
        Me.TxtFile2.TabIndex = 29
        '
        'cmdImposta2
        '
        Me.cmdImposta2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImposta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImposta2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImposta2.Location = New System.Drawing.Point(411, 83)
        Me.cmdImposta2.Name = "cmdImposta2"
        Me.cmdImposta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImposta2.Size = New System.Drawing.Size(24, 20)
        Me.cmdImposta2.TabIndex = 30
        Me.cmdImposta2.Text = "..."
        Me.cmdImposta2.UseVisualStyleBackColor = False
        '
        'TxtFile1
        '
        Me.TxtFile1.AcceptsReturn = True
        Me.TxtFile1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile1.Enabled = False
        Me.TxtFile1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile1.Location = New System.Drawing.Point(35, 59)
        Me.TxtFile1.MaxLength = 0
        Me.TxtFile1.Name = "TxtFile1"
        Me.TxtFile1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile1.Size = New System.Drawing.Size(369, 20)
        Me.TxtFile1.TabIndex = 26
        '
        'cmdImposta1
        '
        Me.cmdImposta1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImposta1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImposta1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImposta1.Location = New System.Drawing.Point(411, 59)
        Me.cmdImposta1.Name = "cmdImposta1"
        Me.cmdImposta1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImposta1.Size = New System.Drawing.Size(24, 20)
        Me.cmdImposta1.TabIndex = 27
        Me.cmdImposta1.Text = "..."
        Me.cmdImposta1.UseVisualStyleBackColor = False
        '
        'cmdImposta0
        '
        Me.cmdImposta0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImposta0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImposta0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImposta0.Location = New System.Drawing.Point(411, 35)
        Me.cmdImposta0.Name = "cmdImposta0"
        Me.cmdImposta0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImposta0.Size = New System.Drawing.Size(24, 20)
        Me.cmdImposta0.TabIndex = 24
        Me.cmdImposta0.Text = "..."
        Me.cmdImposta0.UseVisualStyleBackColor = False
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(380, 181)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
        Me.CmdAnnulla.TabIndex = 40
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'CmdOK
        '
        Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOK.Location = New System.Drawing.Point(300, 181)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOK.Size = New System.Drawing.Size(73, 25)
        Me.CmdOK.TabIndex = 38
        Me.CmdOK.Text = "&Ok"
        Me.CmdOK.UseVisualStyleBackColor = False
        '
        'TxtFile0
        '
        Me.TxtFile0.AcceptsReturn = True
        Me.TxtFile0.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile0.Enabled = False
        Me.TxtFile0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile0.Location = New System.Drawing.Point(35, 35)
        Me.TxtFile0.MaxLength = 0
        Me.TxtFile0.Name = "TxtFile0"
        Me.TxtFile0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile0.Size = New System.Drawing.Size(369, 20)
        Me.TxtFile0.TabIndex = 23
        '
        '_lblFile_4
        '
        Me._lblFile_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblFile_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFile_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFile_4.Location = New System.Drawing.Point(3, 131)
        Me._lblFile_4.Name = "_lblFile_4"
        Me._lblFile_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFile_4.Size = New System.Drawing.Size(41, 17)
        Me._lblFile_4.TabIndex = 44
        Me._lblFile_4.Text = "File 5"
        '
        '_lblFile_3
        '
        Me._lblFile_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFile_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFile_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFile_3.Location = New System.Drawing.Point(3, 107)
        Me._lblFile_3.Name = "_lblFile_3"
        Me._lblFile_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFile_3.Size = New System.Drawing.Size(41, 17)
        Me._lblFile_3.TabIndex = 43
        Me._lblFile_3.Text = "File 4"
        '
        '_lblFile_2
        '
        Me._lblFile_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFile_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFile_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFile_2.Location = New System.Drawing.Point(3, 83)
        Me._lblFile_2.Name = "_lblFile_2"
        Me._lblFile_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFile_2.Size = New System.Drawing.Size(41, 17)
        Me._lblFile_2.TabIndex = 42
        Me._lblFile_2.Text = "File 3"
        '
        '_lblFile_1
        '
        Me._lblFile_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFile_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFile_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFile_1.Location = New System.Drawing.Point(3, 59)
        Me._lblFile_1.Name = "_lblFile_1"
        Me._lblFile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFile_1.Size = New System.Drawing.Size(41, 17)
        Me._lblFile_1.TabIndex = 41
        Me._lblFile_1.Text = "File 2"
        '
        '_lblFile_0
        '
        Me._lblFile_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFile_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFile_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFile_0.Location = New System.Drawing.Point(3, 35)
        Me._lblFile_0.Name = "_lblFile_0"
        Me._lblFile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFile_0.Size = New System.Drawing.Size(41, 17)
        Me._lblFile_0.TabIndex = 39
        Me._lblFile_0.Text = "File 1"
        '
        'cmdCancella4
        '
        Me.cmdCancella4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella4.Image = CType(resources.GetObject("cmdCancella4.Image"), System.Drawing.Image)
        Me.cmdCancella4.Location = New System.Drawing.Point(437, 131)
        Me.cmdCancella4.Name = "cmdCancella4"
        Me.cmdCancella4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella4.Size = New System.Drawing.Size(20, 20)
        Me.cmdCancella4.TabIndex = 37
        Me.cmdCancella4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella4.UseVisualStyleBackColor = False
        '
        'cmdCancella3
        '
        Me.cmdCancella3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella3.Image = CType(resources.GetObject("cmdCancella3.Image"), System.Drawing.Image)
        Me.cmdCancella3.Location = New System.Drawing.Point(437, 107)
        Me.cmdCancella3.Name = "cmdCancella3"
        Me.cmdCancella3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella3.Size = New System.Drawing.Size(20, 20)
        Me.cmdCancella3.TabIndex = 34
        Me.cmdCancella3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella3.UseVisualStyleBackColor = False
        '
        'cmdCancella2
        '
        Me.cmdCancella2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella2.Image = CType(resources.GetObject("cmdCancella2.Image"), System.Drawing.Image)
        Me.cmdCancella2.Location = New System.Drawing.Point(437, 83)
        Me.cmdCancella2.Name = "cmdCancella2"
        Me.cmdCancella2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella2.Size = New System.Drawing.Size(20, 20)
        Me.cmdCancella2.TabIndex = 31
        Me.cmdCancella2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella2.UseVisualStyleBackColor = False
        '
        'cmdCancella1
        '
        Me.cmdCancella1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella1.Image = CType(resources.GetObject("cmdCancella1.Image"), System.Drawing.Image)
        Me.cmdCancella1.Location = New System.Drawing.Point(437, 59)
        Me.cmdCancella1.Name = "cmdCancella1"
        Me.cmdCancella1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella1.Size = New System.Drawing.Size(20, 20)
        Me.cmdCancella1.TabIndex = 28
        Me.cmdCancella1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella1.UseVisualStyleBackColor = False
        '
        'cmdCancella0
        '
        Me.cmdCancella0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella0.Image = CType(resources.GetObject("cmdCancella0.Image"), System.Drawing.Image)
        Me.cmdCancella0.Location = New System.Drawing.Point(437, 35)
        Me.cmdCancella0.Name = "cmdCancella0"
        Me.cmdCancella0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella0.Size = New System.Drawing.Size(20, 20)
        Me.cmdCancella0.TabIndex = 25
        Me.cmdCancella0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella0.UseVisualStyleBackColor = False
        '
        'cmdCancella5
        '
        Me.cmdCancella5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancella5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancella5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancella5.Image = CType(resources.GetObject("cmdCancella5.Image"), System.Drawing.Image)
        Me.cmdCancella5.Location = New System.Drawing.Point(437, 155)
        Me.cmdCancella5.Name = "cmdCancella5"
        Me.cmdCancella5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancella5.Size = New System.Drawing.Size(20, 20)
        Me.cmdCancella5.TabIndex = 47
        Me.cmdCancella5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancella5.UseVisualStyleBackColor = False
        '
        'TxtFile5
        '
        Me.TxtFile5.AcceptsReturn = True
        Me.TxtFile5.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile5.Enabled = False
        Me.TxtFile5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile5.Location = New System.Drawing.Point(35, 155)
        Me.TxtFile5.MaxLength = 0
        Me.TxtFile5.Name = "TxtFile5"
        Me.TxtFile5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile5.Size = New System.Drawing.Size(369, 20)
        Me.TxtFile5.TabIndex = 45
        '
        'cmdImposta5
        '
        Me.cmdImposta5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImposta5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImposta5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImposta5.Location = New System.Drawing.Point(411, 155)
        Me.cmdImposta5.Name = "cmdImposta5"
        Me.cmdImposta5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImposta5.Size = New System.Drawing.Size(24, 20)
        Me.cmdImposta5.TabIndex = 46
        Me.cmdImposta5.Text = "..."
        Me.cmdImposta5.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 17)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "File 6"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(343, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "La funzione copia il file gara nei percorsi specificati ad ogni salvataggio."
        '
        'FrmCopiaFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 213)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCancella5)
        Me.Controls.Add(Me.TxtFile5)
        Me.Controls.Add(Me.cmdImposta5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancella4)
        Me.Controls.Add(Me.cmdCancella3)
        Me.Controls.Add(Me.cmdCancella2)
        Me.Controls.Add(Me.cmdCancella1)
        Me.Controls.Add(Me.cmdCancella0)
        Me.Controls.Add(Me.TxtFile4)
        Me.Controls.Add(Me.cmdImposta4)
        Me.Controls.Add(Me.TxtFile3)
        Me.Controls.Add(Me.cmdImposta3)
        Me.Controls.Add(Me.TxtFile2)
        Me.Controls.Add(Me.cmdImposta2)
        Me.Controls.Add(Me.TxtFile1)
        Me.Controls.Add(Me.cmdImposta1)
        Me.Controls.Add(Me.cmdImposta0)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.TxtFile0)
        Me.Controls.Add(Me._lblFile_4)
        Me.Controls.Add(Me._lblFile_3)
        Me.Controls.Add(Me._lblFile_2)
        Me.Controls.Add(Me._lblFile_1)
        Me.Controls.Add(Me._lblFile_0)
        Me.Controls.Add(Me.chkMostraErrore)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCopiaFile"
        Me.Text = "Copia automatica file gara"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkMostraErrore As System.Windows.Forms.CheckBox
    Public WithEvents cmdCancella4 As System.Windows.Forms.Button
    Public WithEvents cmdCancella3 As System.Windows.Forms.Button
    Public WithEvents cmdCancella2 As System.Windows.Forms.Button
    Public WithEvents cmdCancella1 As System.Windows.Forms.Button
    Public WithEvents cmdCancella0 As System.Windows.Forms.Button
    Public WithEvents TxtFile4 As System.Windows.Forms.TextBox
    Public WithEvents cmdImposta4 As System.Windows.Forms.Button
    Public WithEvents TxtFile3 As System.Windows.Forms.TextBox
    Public WithEvents cmdImposta3 As System.Windows.Forms.Button
    Public WithEvents TxtFile2 As System.Windows.Forms.TextBox
    Public WithEvents cmdImposta2 As System.Windows.Forms.Button
    Public WithEvents TxtFile1 As System.Windows.Forms.TextBox
    Public WithEvents cmdImposta1 As System.Windows.Forms.Button
    Public WithEvents cmdImposta0 As System.Windows.Forms.Button
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents TxtFile0 As System.Windows.Forms.TextBox
    Public WithEvents _lblFile_4 As System.Windows.Forms.Label
    Public WithEvents _lblFile_3 As System.Windows.Forms.Label
    Public WithEvents _lblFile_2 As System.Windows.Forms.Label
    Public WithEvents _lblFile_1 As System.Windows.Forms.Label
    Public WithEvents _lblFile_0 As System.Windows.Forms.Label
    Public WithEvents cmdCancella5 As System.Windows.Forms.Button
    Public WithEvents TxtFile5 As System.Windows.Forms.TextBox
    Public WithEvents cmdImposta5 As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
#End Region
End Class
