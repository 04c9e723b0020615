<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCopiaFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCopiaFile))
        Me.chkMostraErrore = New System.Windows.Forms.CheckBox()
        Me.TxtFile1 = New System.Windows.Forms.TextBox()
        Me.cmdImposta1 = New System.Windows.Forms.Button()
        Me.cmdImposta0 = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.TxtFile0 = New System.Windows.Forms.TextBox()
        Me._lblFile_1 = New System.Windows.Forms.Label()
        Me._lblFile_0 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdCancella1 = New System.Windows.Forms.Button()
        Me.cmdCancella0 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkMostraErrore
        '
        Me.chkMostraErrore.AutoSize = True
        Me.chkMostraErrore.Location = New System.Drawing.Point(8, 93)
        Me.chkMostraErrore.Name = "chkMostraErrore"
        Me.chkMostraErrore.Size = New System.Drawing.Size(243, 17)
        Me.chkMostraErrore.TabIndex = 0
        Me.chkMostraErrore.Text = "Mostra messaggio in caso di errore nella copia"
        Me.chkMostraErrore.UseVisualStyleBackColor = True
        '
        'TxtFile1
        '
        Me.TxtFile1.AcceptsReturn = True
        Me.TxtFile1.BackColor = System.Drawing.SystemColors.Window
        Me.TxtFile1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtFile1.Enabled = False
        Me.TxtFile1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtFile1.Location = New System.Drawing.Point(40, 59)
        Me.TxtFile1.MaxLength = 0
        Me.TxtFile1.Name = "TxtFile1"
        Me.TxtFile1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile1.Size = New System.Drawing.Size(364, 20)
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
        Me.CmdAnnulla.Location = New System.Drawing.Point(379, 93)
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
        Me.CmdOK.Location = New System.Drawing.Point(299, 93)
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
        Me.TxtFile0.Location = New System.Drawing.Point(40, 35)
        Me.TxtFile0.MaxLength = 0
        Me.TxtFile0.Name = "TxtFile0"
        Me.TxtFile0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtFile0.Size = New System.Drawing.Size(364, 20)
        Me.TxtFile0.TabIndex = 23
        '
        '_lblFile_1
        '
        Me._lblFile_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFile_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFile_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblFile_1.Location = New System.Drawing.Point(3, 63)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(319, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "La funzione copia il file nei percorsi specificati ad ogni salvataggio."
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
        'FrmCopiaFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 124)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCancella1)
        Me.Controls.Add(Me.cmdCancella0)
        Me.Controls.Add(Me.TxtFile1)
        Me.Controls.Add(Me.cmdImposta1)
        Me.Controls.Add(Me.cmdImposta0)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.TxtFile0)
        Me.Controls.Add(Me._lblFile_1)
        Me.Controls.Add(Me._lblFile_0)
        Me.Controls.Add(Me.chkMostraErrore)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCopiaFile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copia automatica file"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkMostraErrore As System.Windows.Forms.CheckBox
    Public WithEvents cmdCancella1 As System.Windows.Forms.Button
    Public WithEvents cmdCancella0 As System.Windows.Forms.Button
    Public WithEvents TxtFile1 As System.Windows.Forms.TextBox
    Public WithEvents cmdImposta1 As System.Windows.Forms.Button
    Public WithEvents cmdImposta0 As System.Windows.Forms.Button
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents TxtFile0 As System.Windows.Forms.TextBox
    Public WithEvents _lblFile_1 As System.Windows.Forms.Label
    Public WithEvents _lblFile_0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
