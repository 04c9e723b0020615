<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIscrizioniDaGara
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIscrizioniDaGara))
        Me.cmdAvanti = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdApri = New System.Windows.Forms.Button()
        Me.txtGara = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkCancella = New System.Windows.Forms.CheckBox()
        Me.cmdCreaRegole = New System.Windows.Forms.Button()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdNuova = New System.Windows.Forms.Button()
        Me.GridRegole = New SourceGrid.DataGrid()
        Me.optUsaRegole = New System.Windows.Forms.RadioButton()
        Me.optStessaCategoria = New System.Windows.Forms.RadioButton()
        Me.chkPettorali = New System.Windows.Forms.CheckBox()
        Me.cmdFine = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAvanti
        '
        Me.cmdAvanti.Location = New System.Drawing.Point(284, 347)
        Me.cmdAvanti.Name = "cmdAvanti"
        Me.cmdAvanti.Size = New System.Drawing.Size(75, 23)
        Me.cmdAvanti.TabIndex = 5
        Me.cmdAvanti.Text = "Avanti -->"
        Me.cmdAvanti.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(12, 347)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmdApri)
        Me.GroupBox1.Controls.Add(Me.txtGara)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(428, 329)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleziona Gara"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "File gara"
        '
        'cmdApri
        '
        Me.cmdApri.Location = New System.Drawing.Point(394, 99)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(27, 23)
        Me.cmdApri.TabIndex = 1
        Me.cmdApri.Text = "..."
        Me.cmdApri.UseVisualStyleBackColor = True
        '
        'txtGara
        '
        Me.txtGara.Location = New System.Drawing.Point(7, 101)
        Me.txtGara.Name = "txtGara"
        Me.txtGara.Size = New System.Drawing.Size(381, 20)
        Me.txtGara.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCancella)
        Me.GroupBox2.Controls.Add(Me.cmdCreaRegole)
        Me.GroupBox2.Controls.Add(Me.cmdCancella)
        Me.GroupBox2.Controls.Add(Me.cmdNuova)
        Me.GroupBox2.Controls.Add(Me.GridRegole)
        Me.GroupBox2.Controls.Add(Me.optUsaRegole)
        Me.GroupBox2.Controls.Add(Me.optStessaCategoria)
        Me.GroupBox2.Controls.Add(Me.chkPettorali)
        Me.GroupBox2.Location = New System.Drawing.Point(446, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(428, 329)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Modalità Importazione"
        '
        'chkCancella
        '
        Me.chkCancella.AutoSize = True
        Me.chkCancella.Location = New System.Drawing.Point(223, 19)
        Me.chkCancella.Name = "chkCancella"
        Me.chkCancella.Size = New System.Drawing.Size(154, 17)
        Me.chkCancella.TabIndex = 1
        Me.chkCancella.Text = "Cancella gli atleti già inseriti"
        Me.chkCancella.UseVisualStyleBackColor = True
        '
        'cmdCreaRegole
        '
        Me.cmdCreaRegole.Enabled = False
        Me.cmdCreaRegole.Image = CType(resources.GetObject("cmdCreaRegole.Image"), System.Drawing.Image)
        Me.cmdCreaRegole.Location = New System.Drawing.Point(342, 76)
        Me.cmdCreaRegole.Name = "cmdCreaRegole"
        Me.cmdCreaRegole.Size = New System.Drawing.Size(24, 24)
        Me.cmdCreaRegole.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdCreaRegole, "Crea una regola per ogni categoria del file sorgente")
        Me.cmdCreaRegole.UseVisualStyleBackColor = True
        '
        'cmdCancella
        '
        Me.cmdCancella.Enabled = False
        Me.cmdCancella.Image = CType(resources.GetObject("cmdCancella.Image"), System.Drawing.Image)
        Me.cmdCancella.Location = New System.Drawing.Point(398, 76)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(24, 24)
        Me.cmdCancella.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdCancella, "Rimuovi Regola")
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'cmdNuova
        '
        Me.cmdNuova.Enabled = False
        Me.cmdNuova.Image = CType(resources.GetObject("cmdNuova.Image"), System.Drawing.Image)
        Me.cmdNuova.Location = New System.Drawing.Point(372, 76)
        Me.cmdNuova.Name = "cmdNuova"
        Me.cmdNuova.Size = New System.Drawing.Size(24, 24)
        Me.cmdNuova.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdNuova, "Aggiungi Regola")
        Me.cmdNuova.UseVisualStyleBackColor = True
        '
        'GridRegole
        '
        Me.GridRegole.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.GridRegole.Enabled = False
        Me.GridRegole.EnableSort = False
        Me.GridRegole.FixedRows = 1
        Me.GridRegole.Location = New System.Drawing.Point(6, 101)
        Me.GridRegole.Name = "GridRegole"
        Me.GridRegole.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridRegole.Size = New System.Drawing.Size(416, 222)
        Me.GridRegole.TabIndex = 7
        Me.GridRegole.TabStop = True
        Me.GridRegole.ToolTipText = ""
        '
        'optUsaRegole
        '
        Me.optUsaRegole.AutoSize = True
        Me.optUsaRegole.Location = New System.Drawing.Point(21, 78)
        Me.optUsaRegole.Name = "optUsaRegole"
        Me.optUsaRegole.Size = New System.Drawing.Size(225, 17)
        Me.optUsaRegole.TabIndex = 3
        Me.optUsaRegole.Text = "Importa gli atleti usando le seguenti regole:"
        Me.optUsaRegole.UseVisualStyleBackColor = True
        '
        'optStessaCategoria
        '
        Me.optStessaCategoria.AutoSize = True
        Me.optStessaCategoria.Checked = True
        Me.optStessaCategoria.Location = New System.Drawing.Point(21, 55)
        Me.optStessaCategoria.Name = "optStessaCategoria"
        Me.optStessaCategoria.Size = New System.Drawing.Size(243, 17)
        Me.optStessaCategoria.TabIndex = 2
        Me.optStessaCategoria.TabStop = True
        Me.optStessaCategoria.Text = "Importa gli atleti nella categoria corrispondente"
        Me.optStessaCategoria.UseVisualStyleBackColor = True
        '
        'chkPettorali
        '
        Me.chkPettorali.AutoSize = True
        Me.chkPettorali.Checked = True
        Me.chkPettorali.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPettorali.Location = New System.Drawing.Point(21, 20)
        Me.chkPettorali.Name = "chkPettorali"
        Me.chkPettorali.Size = New System.Drawing.Size(143, 17)
        Me.chkPettorali.TabIndex = 0
        Me.chkPettorali.Text = "Mantieni Numeri Pettorali"
        Me.chkPettorali.UseVisualStyleBackColor = True
        '
        'cmdFine
        '
        Me.cmdFine.Enabled = False
        Me.cmdFine.Location = New System.Drawing.Point(365, 347)
        Me.cmdFine.Name = "cmdFine"
        Me.cmdFine.Size = New System.Drawing.Size(75, 23)
        Me.cmdFine.TabIndex = 6
        Me.cmdFine.Text = "Fine"
        Me.cmdFine.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Enabled = False
        Me.cmdBack.Location = New System.Drawing.Point(203, 347)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(75, 23)
        Me.cmdBack.TabIndex = 4
        Me.cmdBack.Text = "<-- Indietro"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'FrmIscrizioniDaGara
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(904, 377)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdFine)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdAvanti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmIscrizioniDaGara"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iscrizioni Da Altra Gara"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAvanti As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdFine As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents txtGara As System.Windows.Forms.TextBox
    Friend WithEvents cmdApri As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPettorali As System.Windows.Forms.CheckBox
    Friend WithEvents optStessaCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents optUsaRegole As System.Windows.Forms.RadioButton
    Friend WithEvents GridRegole As SourceGrid.DataGrid
    Friend WithEvents cmdCancella As System.Windows.Forms.Button
    Friend WithEvents cmdNuova As System.Windows.Forms.Button
    Friend WithEvents cmdCreaRegole As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkCancella As System.Windows.Forms.CheckBox
End Class
