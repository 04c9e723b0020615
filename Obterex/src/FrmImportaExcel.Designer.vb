<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaExcel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportaExcel))
        Me.ListBox = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdCreaFile = New System.Windows.Forms.Button
        Me.cmdEsci = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optNomeCompleto = New System.Windows.Forms.RadioButton
        Me.optPettorale = New System.Windows.Forms.RadioButton
        Me.optId = New System.Windows.Forms.RadioButton
        Me.optTessera = New System.Windows.Forms.RadioButton
        Me.optWRE = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox
        '
        Me.ListBox.FormattingEnabled = True
        Me.ListBox.Location = New System.Drawing.Point(9, 97)
        Me.ListBox.Name = "ListBox"
        Me.ListBox.Size = New System.Drawing.Size(261, 319)
        Me.ListBox.TabIndex = 40
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Importa:"
        '
        'cmdCreaFile
        '
        Me.cmdCreaFile.Location = New System.Drawing.Point(276, 364)
        Me.cmdCreaFile.Name = "cmdCreaFile"
        Me.cmdCreaFile.Size = New System.Drawing.Size(75, 23)
        Me.cmdCreaFile.TabIndex = 100
        Me.cmdCreaFile.Text = "Importa"
        Me.cmdCreaFile.UseVisualStyleBackColor = True
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(276, 393)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsci.TabIndex = 101
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optWRE)
        Me.GroupBox1.Controls.Add(Me.optTessera)
        Me.GroupBox1.Controls.Add(Me.optNomeCompleto)
        Me.GroupBox1.Controls.Add(Me.optPettorale)
        Me.GroupBox1.Controls.Add(Me.optId)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 71)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Associa con"
        '
        'optNomeCompleto
        '
        Me.optNomeCompleto.AutoSize = True
        Me.optNomeCompleto.Location = New System.Drawing.Point(196, 20)
        Me.optNomeCompleto.Name = "optNomeCompleto"
        Me.optNomeCompleto.Size = New System.Drawing.Size(100, 17)
        Me.optNomeCompleto.TabIndex = 103
        Me.optNomeCompleto.Text = "Nome Completo"
        Me.optNomeCompleto.UseVisualStyleBackColor = True
        '
        'optPettorale
        '
        Me.optPettorale.AutoSize = True
        Me.optPettorale.Location = New System.Drawing.Point(91, 19)
        Me.optPettorale.Name = "optPettorale"
        Me.optPettorale.Size = New System.Drawing.Size(67, 17)
        Me.optPettorale.TabIndex = 1
        Me.optPettorale.Text = "Pettorale"
        Me.optPettorale.UseVisualStyleBackColor = True
        '
        'optId
        '
        Me.optId.AutoSize = True
        Me.optId.Checked = True
        Me.optId.Location = New System.Drawing.Point(7, 20)
        Me.optId.Name = "optId"
        Me.optId.Size = New System.Drawing.Size(34, 17)
        Me.optId.TabIndex = 0
        Me.optId.Text = "Id"
        Me.optId.UseVisualStyleBackColor = True
        '
        'optTessera
        '
        Me.optTessera.AutoSize = True
        Me.optTessera.Location = New System.Drawing.Point(7, 43)
        Me.optTessera.Name = "optTessera"
        Me.optTessera.Size = New System.Drawing.Size(63, 17)
        Me.optTessera.TabIndex = 104
        Me.optTessera.Text = "Tessera"
        Me.optTessera.UseVisualStyleBackColor = True
        '
        'optWRE
        '
        Me.optWRE.AutoSize = True
        Me.optWRE.Location = New System.Drawing.Point(91, 43)
        Me.optWRE.Name = "optWRE"
        Me.optWRE.Size = New System.Drawing.Size(51, 17)
        Me.optWRE.TabIndex = 105
        Me.optWRE.Text = "WRE"
        Me.optWRE.UseVisualStyleBackColor = True
        '
        'FrmImportaExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 422)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdCreaFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa Excel"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCreaFile As System.Windows.Forms.Button
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optNomeCompleto As System.Windows.Forms.RadioButton
    Friend WithEvents optPettorale As System.Windows.Forms.RadioButton
    Friend WithEvents optId As System.Windows.Forms.RadioButton
    Friend WithEvents optWRE As System.Windows.Forms.RadioButton
    Friend WithEvents optTessera As System.Windows.Forms.RadioButton

End Class
