<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaCaenAuto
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCartella = New System.Windows.Forms.TextBox()
        Me.cmdCartella = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numRefresh = New System.Windows.Forms.NumericUpDown()
        Me.cmdAvvia = New System.Windows.Forms.Button()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.numRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cartella"
        '
        'txtCartella
        '
        Me.txtCartella.Location = New System.Drawing.Point(12, 30)
        Me.txtCartella.Name = "txtCartella"
        Me.txtCartella.Size = New System.Drawing.Size(360, 20)
        Me.txtCartella.TabIndex = 1
        '
        'cmdCartella
        '
        Me.cmdCartella.Location = New System.Drawing.Point(378, 29)
        Me.cmdCartella.Name = "cmdCartella"
        Me.cmdCartella.Size = New System.Drawing.Size(30, 22)
        Me.cmdCartella.TabIndex = 2
        Me.cmdCartella.Text = "..."
        Me.cmdCartella.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Aggiorna ogni (secondi)"
        '
        'numRefresh
        '
        Me.numRefresh.Minimum = 1
        Me.numRefresh.Maximum = 3600
        Me.numRefresh.Value = 30
        Me.numRefresh.Location = New System.Drawing.Point(150, 60)
        Me.numRefresh.Name = "numRefresh"
        Me.numRefresh.Size = New System.Drawing.Size(60, 20)
        Me.numRefresh.TabIndex = 4
        '
        'cmdAvvia
        '
        Me.cmdAvvia.Location = New System.Drawing.Point(322, 56)
        Me.cmdAvvia.Name = "cmdAvvia"
        Me.cmdAvvia.Size = New System.Drawing.Size(86, 28)
        Me.cmdAvvia.TabIndex = 5
        Me.cmdAvvia.Text = "Avvia"
        Me.cmdAvvia.UseVisualStyleBackColor = True
        '
        'lstLog
        '
        Me.lstLog.IntegralHeight = False
        Me.lstLog.Location = New System.Drawing.Point(12, 92)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(396, 160)
        Me.lstLog.TabIndex = 6
        '
        'Timer1
        '
        '
        'FrmImportaCaenAuto
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 260)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.cmdAvvia)
        Me.Controls.Add(Me.numRefresh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdCartella)
        Me.Controls.Add(Me.txtCartella)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmImportaCaenAuto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa RFID Caen (Auto)"
        CType(Me.numRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCartella As System.Windows.Forms.TextBox
    Friend WithEvents cmdCartella As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numRefresh As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdAvvia As System.Windows.Forms.Button
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
