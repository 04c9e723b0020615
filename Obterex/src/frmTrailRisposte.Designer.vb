<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTrailRisposte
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTrailRisposte))
        Me.chkNonCompilare = New System.Windows.Forms.CheckBox()
        Me.chkRisposteTempo = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'chkNonCompilare
        '
        Me.chkNonCompilare.AutoSize = True
        Me.chkNonCompilare.Location = New System.Drawing.Point(12, 12)
        Me.chkNonCompilare.Name = "chkNonCompilare"
        Me.chkNonCompilare.Size = New System.Drawing.Size(212, 17)
        Me.chkNonCompilare.TabIndex = 1
        Me.chkNonCompilare.Text = "Non compilare risposte se già compilato"
        Me.chkNonCompilare.UseVisualStyleBackColor = True
        '
        'chkRisposteTempo
        '
        Me.chkRisposteTempo.AutoSize = True
        Me.chkRisposteTempo.Location = New System.Drawing.Point(12, 35)
        Me.chkRisposteTempo.Name = "chkRisposteTempo"
        Me.chkRisposteTempo.Size = New System.Drawing.Size(174, 17)
        Me.chkRisposteTempo.TabIndex = 2
        Me.chkRisposteTempo.Text = "Non compilare risposte a tempo"
        Me.chkRisposteTempo.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 164)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 5
        '
        'frmTrailRisposte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 71)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkRisposteTempo)
        Me.Controls.Add(Me.chkNonCompilare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTrailRisposte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Risposte Esatte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkNonCompilare As System.Windows.Forms.CheckBox
    Friend WithEvents chkRisposteTempo As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
