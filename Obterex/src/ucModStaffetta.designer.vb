<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucModStaffetta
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupAtleta = New System.Windows.Forms.GroupBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.lblPartenza = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.lblPettorale = New System.Windows.Forms.Label()
        Me.lblPartenzaHeader = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.groupDatiAtleta = New System.Windows.Forms.GroupBox()
        Me.lblSocieta = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.lblNomeHeader = New System.Windows.Forms.Label()
        Me.groupNothing = New System.Windows.Forms.GroupBox()
        Me.lblNothing = New System.Windows.Forms.Label()
        Me.GroupAtleta.SuspendLayout()
        Me.groupDatiAtleta.SuspendLayout()
        Me.groupNothing.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupAtleta
        '
        Me.GroupAtleta.Controls.Add(Me.lblNumber)
        Me.GroupAtleta.Controls.Add(Me.lblPartenza)
        Me.GroupAtleta.Controls.Add(Me.Label8)
        Me.GroupAtleta.Controls.Add(Me.lblPercorso)
        Me.GroupAtleta.Controls.Add(Me.lblCategoria)
        Me.GroupAtleta.Controls.Add(Me.lblPettorale)
        Me.GroupAtleta.Controls.Add(Me.lblPartenzaHeader)
        Me.GroupAtleta.Location = New System.Drawing.Point(3, 0)
        Me.GroupAtleta.Name = "GroupAtleta"
        Me.GroupAtleta.Size = New System.Drawing.Size(297, 52)
        Me.GroupAtleta.TabIndex = 1
        Me.GroupAtleta.TabStop = False
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber.ForeColor = System.Drawing.Color.Green
        Me.lblNumber.Location = New System.Drawing.Point(14, 16)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(30, 31)
        Me.lblNumber.TabIndex = 12
        Me.lblNumber.Text = "1"
        '
        'lblPartenza
        '
        Me.lblPartenza.AutoSize = True
        Me.lblPartenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartenza.Location = New System.Drawing.Point(217, 32)
        Me.lblPartenza.Name = "lblPartenza"
        Me.lblPartenza.Size = New System.Drawing.Size(39, 13)
        Me.lblPartenza.TabIndex = 11
        Me.lblPartenza.Text = "--:--:--"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(159, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Partenza:"
        '
        'lblPercorso
        '
        Me.lblPercorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercorso.Location = New System.Drawing.Point(159, 15)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(90, 17)
        Me.lblPercorso.TabIndex = 9
        Me.lblPercorso.Text = "Percorso"
        '
        'lblCategoria
        '
        Me.lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.Location = New System.Drawing.Point(63, 16)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(90, 17)
        Me.lblCategoria.TabIndex = 7
        Me.lblCategoria.Text = "Categoria"
        '
        'lblPettorale
        '
        Me.lblPettorale.AutoSize = True
        Me.lblPettorale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPettorale.Location = New System.Drawing.Point(119, 32)
        Me.lblPettorale.Name = "lblPettorale"
        Me.lblPettorale.Size = New System.Drawing.Size(23, 13)
        Me.lblPettorale.TabIndex = 5
        Me.lblPettorale.Text = "----"
        '
        'lblPartenzaHeader
        '
        Me.lblPartenzaHeader.AutoSize = True
        Me.lblPartenzaHeader.Location = New System.Drawing.Point(63, 32)
        Me.lblPartenzaHeader.Name = "lblPartenzaHeader"
        Me.lblPartenzaHeader.Size = New System.Drawing.Size(52, 13)
        Me.lblPartenzaHeader.TabIndex = 4
        Me.lblPartenzaHeader.Text = "Pettorale:"
        '
        'groupDatiAtleta
        '
        Me.groupDatiAtleta.Controls.Add(Me.lblSocieta)
        Me.groupDatiAtleta.Controls.Add(Me.Label2)
        Me.groupDatiAtleta.Controls.Add(Me.lblNome)
        Me.groupDatiAtleta.Controls.Add(Me.lblNomeHeader)
        Me.groupDatiAtleta.Location = New System.Drawing.Point(3, 50)
        Me.groupDatiAtleta.Name = "groupDatiAtleta"
        Me.groupDatiAtleta.Size = New System.Drawing.Size(297, 57)
        Me.groupDatiAtleta.TabIndex = 2
        Me.groupDatiAtleta.TabStop = False
        '
        'lblSocieta
        '
        Me.lblSocieta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSocieta.Location = New System.Drawing.Point(62, 34)
        Me.lblSocieta.Name = "lblSocieta"
        Me.lblSocieta.Size = New System.Drawing.Size(229, 20)
        Me.lblSocieta.TabIndex = 7
        Me.lblSocieta.Text = "Nome"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Società:"
        '
        'lblNome
        '
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.Location = New System.Drawing.Point(62, 16)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(229, 18)
        Me.lblNome.TabIndex = 5
        Me.lblNome.Text = "Nome"
        '
        'lblNomeHeader
        '
        Me.lblNomeHeader.AutoSize = True
        Me.lblNomeHeader.Location = New System.Drawing.Point(6, 16)
        Me.lblNomeHeader.Name = "lblNomeHeader"
        Me.lblNomeHeader.Size = New System.Drawing.Size(38, 13)
        Me.lblNomeHeader.TabIndex = 4
        Me.lblNomeHeader.Text = "Nome:"
        '
        'groupNothing
        '
        Me.groupNothing.Controls.Add(Me.lblNothing)
        Me.groupNothing.Location = New System.Drawing.Point(3, 50)
        Me.groupNothing.Name = "groupNothing"
        Me.groupNothing.Size = New System.Drawing.Size(297, 57)
        Me.groupNothing.TabIndex = 3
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
        Me.lblNothing.Size = New System.Drawing.Size(291, 38)
        Me.lblNothing.TabIndex = 0
        Me.lblNothing.Text = "Aggiungi Atleta tramite Drag&&Drop"
        '
        'ucModStaffetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupAtleta)
        Me.Controls.Add(Me.groupDatiAtleta)
        Me.Controls.Add(Me.groupNothing)
        Me.Name = "ucModStaffetta"
        Me.Size = New System.Drawing.Size(305, 111)
        Me.GroupAtleta.ResumeLayout(False)
        Me.GroupAtleta.PerformLayout()
        Me.groupDatiAtleta.ResumeLayout(False)
        Me.groupDatiAtleta.PerformLayout()
        Me.groupNothing.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupAtleta As System.Windows.Forms.GroupBox
    Friend WithEvents lblPartenzaHeader As System.Windows.Forms.Label
    Friend WithEvents lblPettorale As System.Windows.Forms.Label
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents lblPartenza As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents groupDatiAtleta As System.Windows.Forms.GroupBox
    Friend WithEvents lblSocieta As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents lblNomeHeader As System.Windows.Forms.Label
    Friend WithEvents groupNothing As System.Windows.Forms.GroupBox
    Friend WithEvents lblNothing As System.Windows.Forms.Label

End Class
