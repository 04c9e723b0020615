<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModificaEvento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmModificaEvento))
        Me.txtSocieta = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDataGara = New System.Windows.Forms.DateTimePicker()
        Me.TxtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDataGaraFine = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtSocieta
        '
        Me.txtSocieta.AcceptsReturn = True
        Me.txtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.txtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSocieta.Location = New System.Drawing.Point(93, 35)
        Me.txtSocieta.MaxLength = 0
        Me.txtSocieta.Name = "txtSocieta"
        Me.txtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSocieta.Size = New System.Drawing.Size(171, 20)
        Me.txtSocieta.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Società"
        '
        'txtDataGara
        '
        Me.txtDataGara.Location = New System.Drawing.Point(95, 61)
        Me.txtDataGara.Name = "txtDataGara"
        Me.txtDataGara.Size = New System.Drawing.Size(169, 20)
        Me.txtDataGara.TabIndex = 29
        '
        'TxtDescrizione
        '
        Me.TxtDescrizione.AcceptsReturn = True
        Me.TxtDescrizione.BackColor = System.Drawing.SystemColors.Window
        Me.TxtDescrizione.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtDescrizione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtDescrizione.Location = New System.Drawing.Point(93, 9)
        Me.TxtDescrizione.MaxLength = 0
        Me.TxtDescrizione.Name = "TxtDescrizione"
        Me.TxtDescrizione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtDescrizione.Size = New System.Drawing.Size(171, 20)
        Me.TxtDescrizione.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 20)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Data Inizio"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(73, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Descrizione"
        '
        'txtDataGaraFine
        '
        Me.txtDataGaraFine.Location = New System.Drawing.Point(95, 87)
        Me.txtDataGaraFine.Name = "txtDataGaraFine"
        Me.txtDataGaraFine.Size = New System.Drawing.Size(169, 20)
        Me.txtDataGaraFine.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(73, 20)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Data Fine"
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(190, 113)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
        Me.CmdAnnulla.TabIndex = 35
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(111, 113)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(73, 25)
        Me.cmdOk.TabIndex = 34
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'FrmModificaEvento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(277, 147)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtDataGaraFine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSocieta)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDataGara)
        Me.Controls.Add(Me.TxtDescrizione)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModificaEvento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica Evento"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtSocieta As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDataGara As System.Windows.Forms.DateTimePicker
    Public WithEvents TxtDescrizione As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDataGaraFine As System.Windows.Forms.DateTimePicker
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
End Class
