<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNote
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNote))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdStella1 = New System.Windows.Forms.Button()
        Me.cmdStella2 = New System.Windows.Forms.Button()
        Me.cmdStella3 = New System.Windows.Forms.Button()
        Me.cmdStella4 = New System.Windows.Forms.Button()
        Me.cmdStella5 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.cmdSalva = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdPdf = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Priorità"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Stella24x24Grigia.png")
        Me.ImageList1.Images.SetKeyName(1, "Stella24x24.png")
        '
        'cmdStella1
        '
        Me.cmdStella1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStella1.ImageIndex = 0
        Me.cmdStella1.ImageList = Me.ImageList1
        Me.cmdStella1.Location = New System.Drawing.Point(176, 36)
        Me.cmdStella1.Name = "cmdStella1"
        Me.cmdStella1.Size = New System.Drawing.Size(32, 32)
        Me.cmdStella1.TabIndex = 6
        Me.cmdStella1.UseVisualStyleBackColor = True
        '
        'cmdStella2
        '
        Me.cmdStella2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStella2.ImageIndex = 0
        Me.cmdStella2.ImageList = Me.ImageList1
        Me.cmdStella2.Location = New System.Drawing.Point(212, 36)
        Me.cmdStella2.Name = "cmdStella2"
        Me.cmdStella2.Size = New System.Drawing.Size(32, 32)
        Me.cmdStella2.TabIndex = 7
        Me.cmdStella2.UseVisualStyleBackColor = True
        '
        'cmdStella3
        '
        Me.cmdStella3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStella3.ImageIndex = 0
        Me.cmdStella3.ImageList = Me.ImageList1
        Me.cmdStella3.Location = New System.Drawing.Point(248, 36)
        Me.cmdStella3.Name = "cmdStella3"
        Me.cmdStella3.Size = New System.Drawing.Size(32, 32)
        Me.cmdStella3.TabIndex = 8
        Me.cmdStella3.UseVisualStyleBackColor = True
        '
        'cmdStella4
        '
        Me.cmdStella4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStella4.ImageIndex = 0
        Me.cmdStella4.ImageList = Me.ImageList1
        Me.cmdStella4.Location = New System.Drawing.Point(284, 36)
        Me.cmdStella4.Name = "cmdStella4"
        Me.cmdStella4.Size = New System.Drawing.Size(32, 32)
        Me.cmdStella4.TabIndex = 9
        Me.cmdStella4.UseVisualStyleBackColor = True
        '
        'cmdStella5
        '
        Me.cmdStella5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdStella5.ImageIndex = 0
        Me.cmdStella5.ImageList = Me.ImageList1
        Me.cmdStella5.Location = New System.Drawing.Point(320, 36)
        Me.cmdStella5.Name = "cmdStella5"
        Me.cmdStella5.Size = New System.Drawing.Size(32, 32)
        Me.cmdStella5.TabIndex = 10
        Me.cmdStella5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Note"
        '
        'txtNote
        '
        Me.txtNote.Location = New System.Drawing.Point(99, 80)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(333, 20)
        Me.txtNote.TabIndex = 12
        '
        'cmdSalva
        '
        Me.cmdSalva.Location = New System.Drawing.Point(248, 106)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Size = New System.Drawing.Size(86, 33)
        Me.cmdSalva.TabIndex = 13
        Me.cmdSalva.Text = "Salva"
        Me.cmdSalva.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(346, 106)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(86, 33)
        Me.cmdAnnulla.TabIndex = 14
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdPdf
        '
        Me.cmdPdf.Image = CType(resources.GetObject("cmdPdf.Image"), System.Drawing.Image)
        Me.cmdPdf.Location = New System.Drawing.Point(21, 106)
        Me.cmdPdf.Name = "cmdPdf"
        Me.cmdPdf.Size = New System.Drawing.Size(35, 33)
        Me.cmdPdf.TabIndex = 15
        Me.cmdPdf.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Nome"
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(176, 9)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(40, 13)
        Me.lblNome.TabIndex = 17
        Me.lblNome.Text = "-----------"
        '
        'frmNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 151)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdPdf)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdSalva)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdStella5)
        Me.Controls.Add(Me.cmdStella4)
        Me.Controls.Add(Me.cmdStella3)
        Me.Controls.Add(Me.cmdStella2)
        Me.Controls.Add(Me.cmdStella1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNote"
        Me.Text = "Lista Note"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdStella1 As System.Windows.Forms.Button
    Friend WithEvents cmdStella2 As System.Windows.Forms.Button
    Friend WithEvents cmdStella3 As System.Windows.Forms.Button
    Friend WithEvents cmdStella4 As System.Windows.Forms.Button
    Friend WithEvents cmdStella5 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents cmdSalva As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdPdf As System.Windows.Forms.Button
    Friend WithEvents Label3 As Label
    Friend WithEvents lblNome As Label
End Class
