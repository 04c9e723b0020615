<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAtletaStaffetta
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAtletaStaffetta))
        Me.groupNothing = New System.Windows.Forms.GroupBox
        Me.lblNothing = New System.Windows.Forms.Label
        Me.GroupAtleta = New System.Windows.Forms.GroupBox
        Me.lblVariante = New System.Windows.Forms.Label
        Me.cmdModifica = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdDown = New System.Windows.Forms.Button
        Me.cmdUp = New System.Windows.Forms.Button
        Me.lblPartenza = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblPercorso = New System.Windows.Forms.Label
        Me.lblPercorsoLabel = New System.Windows.Forms.Label
        Me.lblCategoria = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPettorale = New System.Windows.Forms.Label
        Me.lblPartenzaHeader = New System.Windows.Forms.Label
        Me.lblSocieta = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.lblNomeHeader = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.groupNothing.SuspendLayout()
        Me.GroupAtleta.SuspendLayout()
        Me.SuspendLayout()
        '
        'groupNothing
        '
        Me.groupNothing.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.groupNothing.Controls.Add(Me.lblNothing)
        Me.groupNothing.Location = New System.Drawing.Point(0, 0)
        Me.groupNothing.Name = "groupNothing"
        Me.groupNothing.Size = New System.Drawing.Size(378, 100)
        Me.groupNothing.TabIndex = 0
        Me.groupNothing.TabStop = False
        '
        'lblNothing
        '
        Me.lblNothing.AllowDrop = True
        Me.lblNothing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNothing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNothing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNothing.Location = New System.Drawing.Point(3, 16)
        Me.lblNothing.Name = "lblNothing"
        Me.lblNothing.Size = New System.Drawing.Size(372, 81)
        Me.lblNothing.TabIndex = 0
        Me.lblNothing.Text = "Aggiungi Atleta tramite Drag&&Drop"
        '
        'GroupAtleta
        '
        Me.GroupAtleta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupAtleta.Controls.Add(Me.lblVariante)
        Me.GroupAtleta.Controls.Add(Me.cmdModifica)
        Me.GroupAtleta.Controls.Add(Me.cmdDelete)
        Me.GroupAtleta.Controls.Add(Me.cmdDown)
        Me.GroupAtleta.Controls.Add(Me.cmdUp)
        Me.GroupAtleta.Controls.Add(Me.lblPartenza)
        Me.GroupAtleta.Controls.Add(Me.Label8)
        Me.GroupAtleta.Controls.Add(Me.lblPercorso)
        Me.GroupAtleta.Controls.Add(Me.lblPercorsoLabel)
        Me.GroupAtleta.Controls.Add(Me.lblCategoria)
        Me.GroupAtleta.Controls.Add(Me.Label4)
        Me.GroupAtleta.Controls.Add(Me.lblPettorale)
        Me.GroupAtleta.Controls.Add(Me.lblPartenzaHeader)
        Me.GroupAtleta.Controls.Add(Me.lblSocieta)
        Me.GroupAtleta.Controls.Add(Me.Label2)
        Me.GroupAtleta.Controls.Add(Me.lblNome)
        Me.GroupAtleta.Controls.Add(Me.lblNomeHeader)
        Me.GroupAtleta.Location = New System.Drawing.Point(0, 0)
        Me.GroupAtleta.Name = "GroupAtleta"
        Me.GroupAtleta.Size = New System.Drawing.Size(378, 100)
        Me.GroupAtleta.TabIndex = 1
        Me.GroupAtleta.TabStop = False
        '
        'lblVariante
        '
        Me.lblVariante.AutoSize = True
        Me.lblVariante.Location = New System.Drawing.Point(197, 37)
        Me.lblVariante.Name = "lblVariante"
        Me.lblVariante.Size = New System.Drawing.Size(49, 13)
        Me.lblVariante.TabIndex = 16
        Me.lblVariante.Text = "Variante:"
        Me.lblVariante.Visible = False
        '
        'cmdModifica
        '
        Me.cmdModifica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModifica.BackColor = System.Drawing.SystemColors.Control
        Me.cmdModifica.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdModifica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdModifica.Image = CType(resources.GetObject("cmdModifica.Image"), System.Drawing.Image)
        Me.cmdModifica.Location = New System.Drawing.Point(254, 66)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdModifica.Size = New System.Drawing.Size(28, 28)
        Me.cmdModifica.TabIndex = 12
        Me.cmdModifica.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdModifica, "Modifica Dati Atleta")
        Me.cmdModifica.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = CType(resources.GetObject("cmdDelete.Image"), System.Drawing.Image)
        Me.cmdDelete.Location = New System.Drawing.Point(344, 66)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(28, 28)
        Me.cmdDelete.TabIndex = 15
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdDown
        '
        Me.cmdDown.Image = CType(resources.GetObject("cmdDown.Image"), System.Drawing.Image)
        Me.cmdDown.Location = New System.Drawing.Point(315, 66)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(28, 28)
        Me.cmdDown.TabIndex = 14
        Me.cmdDown.UseVisualStyleBackColor = True
        '
        'cmdUp
        '
        Me.cmdUp.Image = CType(resources.GetObject("cmdUp.Image"), System.Drawing.Image)
        Me.cmdUp.Location = New System.Drawing.Point(285, 66)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(28, 28)
        Me.cmdUp.TabIndex = 13
        Me.cmdUp.UseVisualStyleBackColor = True
        '
        'lblPartenza
        '
        Me.lblPartenza.AutoSize = True
        Me.lblPartenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartenza.Location = New System.Drawing.Point(65, 66)
        Me.lblPartenza.Name = "lblPartenza"
        Me.lblPartenza.Size = New System.Drawing.Size(39, 13)
        Me.lblPartenza.TabIndex = 11
        Me.lblPartenza.Text = "--:--:--"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Partenza:"
        '
        'lblPercorso
        '
        Me.lblPercorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercorso.Location = New System.Drawing.Point(197, 50)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(178, 16)
        Me.lblPercorso.TabIndex = 9
        Me.lblPercorso.Text = "Percorso"
        '
        'lblPercorsoLabel
        '
        Me.lblPercorsoLabel.AutoSize = True
        Me.lblPercorsoLabel.Location = New System.Drawing.Point(197, 37)
        Me.lblPercorsoLabel.Name = "lblPercorsoLabel"
        Me.lblPercorsoLabel.Size = New System.Drawing.Size(52, 13)
        Me.lblPercorsoLabel.TabIndex = 8
        Me.lblPercorsoLabel.Text = "Percorso:"
        '
        'lblCategoria
        '
        Me.lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.Location = New System.Drawing.Point(197, 20)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(178, 18)
        Me.lblCategoria.TabIndex = 7
        Me.lblCategoria.Text = "Categoria"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(197, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Categoria:"
        '
        'lblPettorale
        '
        Me.lblPettorale.AutoSize = True
        Me.lblPettorale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPettorale.Location = New System.Drawing.Point(63, 83)
        Me.lblPettorale.Name = "lblPettorale"
        Me.lblPettorale.Size = New System.Drawing.Size(23, 13)
        Me.lblPettorale.TabIndex = 5
        Me.lblPettorale.Text = "----"
        '
        'lblPartenzaHeader
        '
        Me.lblPartenzaHeader.AutoSize = True
        Me.lblPartenzaHeader.Location = New System.Drawing.Point(7, 83)
        Me.lblPartenzaHeader.Name = "lblPartenzaHeader"
        Me.lblPartenzaHeader.Size = New System.Drawing.Size(52, 13)
        Me.lblPartenzaHeader.TabIndex = 4
        Me.lblPartenzaHeader.Text = "Pettorale:"
        '
        'lblSocieta
        '
        Me.lblSocieta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSocieta.Location = New System.Drawing.Point(7, 50)
        Me.lblSocieta.Name = "lblSocieta"
        Me.lblSocieta.Size = New System.Drawing.Size(193, 16)
        Me.lblSocieta.TabIndex = 3
        Me.lblSocieta.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Società:"
        '
        'lblNome
        '
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.Location = New System.Drawing.Point(7, 20)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(193, 17)
        Me.lblNome.TabIndex = 1
        Me.lblNome.Text = "Nome"
        '
        'lblNomeHeader
        '
        Me.lblNomeHeader.AutoSize = True
        Me.lblNomeHeader.Location = New System.Drawing.Point(7, 7)
        Me.lblNomeHeader.Name = "lblNomeHeader"
        Me.lblNomeHeader.Size = New System.Drawing.Size(38, 13)
        Me.lblNomeHeader.TabIndex = 0
        Me.lblNomeHeader.Text = "Nome:"
        '
        'ucAtletaStaffetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupAtleta)
        Me.Controls.Add(Me.groupNothing)
        Me.Name = "ucAtletaStaffetta"
        Me.Size = New System.Drawing.Size(378, 100)
        Me.groupNothing.ResumeLayout(False)
        Me.GroupAtleta.ResumeLayout(False)
        Me.GroupAtleta.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents groupNothing As System.Windows.Forms.GroupBox
    Friend WithEvents lblNothing As System.Windows.Forms.Label
    Friend WithEvents GroupAtleta As System.Windows.Forms.GroupBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents lblNomeHeader As System.Windows.Forms.Label
    Friend WithEvents lblPartenzaHeader As System.Windows.Forms.Label
    Friend WithEvents lblSocieta As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblPettorale As System.Windows.Forms.Label
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents lblPercorsoLabel As System.Windows.Forms.Label
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblPartenza As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents lblVariante As System.Windows.Forms.Label

End Class
