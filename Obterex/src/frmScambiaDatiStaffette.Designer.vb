<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScambiaDatiStaffette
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScambiaDatiStaffette))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkPettorale = New System.Windows.Forms.CheckBox()
        Me.chkPercorso = New System.Windows.Forms.CheckBox()
        Me.chkCalleRo = New System.Windows.Forms.CheckBox()
        Me.chkPartenza = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Quando si cambia frazione sposta anche:"
        '
        'chkPettorale
        '
        Me.chkPettorale.AutoSize = True
        Me.chkPettorale.Location = New System.Drawing.Point(15, 37)
        Me.chkPettorale.Name = "chkPettorale"
        Me.chkPettorale.Size = New System.Drawing.Size(68, 17)
        Me.chkPettorale.TabIndex = 1
        Me.chkPettorale.Text = "Pettorale"
        Me.chkPettorale.UseVisualStyleBackColor = True
        '
        'chkPercorso
        '
        Me.chkPercorso.AutoSize = True
        Me.chkPercorso.Location = New System.Drawing.Point(15, 60)
        Me.chkPercorso.Name = "chkPercorso"
        Me.chkPercorso.Size = New System.Drawing.Size(68, 17)
        Me.chkPercorso.TabIndex = 2
        Me.chkPercorso.Text = "Percorso"
        Me.chkPercorso.UseVisualStyleBackColor = True
        '
        'chkCalleRo
        '
        Me.chkCalleRo.AutoSize = True
        Me.chkCalleRo.Location = New System.Drawing.Point(15, 83)
        Me.chkCalleRo.Name = "chkCalleRo"
        Me.chkCalleRo.Size = New System.Drawing.Size(60, 17)
        Me.chkCalleRo.TabIndex = 3
        Me.chkCalleRo.Text = "Si-Card"
        Me.chkCalleRo.UseVisualStyleBackColor = True
        '
        'chkPartenza
        '
        Me.chkPartenza.AutoSize = True
        Me.chkPartenza.Location = New System.Drawing.Point(15, 106)
        Me.chkPartenza.Name = "chkPartenza"
        Me.chkPartenza.Size = New System.Drawing.Size(104, 17)
        Me.chkPartenza.TabIndex = 4
        Me.chkPartenza.Text = "Tempo Partenza"
        Me.chkPartenza.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 5
        '
        'frmScambiaDatiStaffette
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(259, 138)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkPartenza)
        Me.Controls.Add(Me.chkCalleRo)
        Me.Controls.Add(Me.chkPercorso)
        Me.Controls.Add(Me.chkPettorale)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScambiaDatiStaffette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scambia Dati Staffette"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPettorale As System.Windows.Forms.CheckBox
    Friend WithEvents chkPercorso As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalleRo As System.Windows.Forms.CheckBox
    Friend WithEvents chkPartenza As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
