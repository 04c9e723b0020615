<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWebServer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWebServer))
        Me.cmdChiudi = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblQueue = New System.Windows.Forms.Label
        Me.cmdTest = New System.Windows.Forms.Button
        Me.lblTest = New System.Windows.Forms.Label
        Me.cmdVerificaCoda = New System.Windows.Forms.Button
        Me.cmdCancellaCoda = New System.Windows.Forms.Button
        Me.cmdTrasmettiCoda = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(344, 93)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 5
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(119, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Coda risultati da inviare:"
        '
        'lblQueue
        '
        Me.lblQueue.AutoSize = True
        Me.lblQueue.Location = New System.Drawing.Point(139, 12)
        Me.lblQueue.Name = "lblQueue"
        Me.lblQueue.Size = New System.Drawing.Size(13, 13)
        Me.lblQueue.TabIndex = 3
        Me.lblQueue.Text = "0"
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(344, 33)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(75, 23)
        Me.cmdTest.TabIndex = 2
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'lblTest
        '
        Me.lblTest.Location = New System.Drawing.Point(14, 33)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.Size = New System.Drawing.Size(325, 49)
        Me.lblTest.TabIndex = 5
        Me.lblTest.Text = "Test in corso..."
        '
        'cmdVerificaCoda
        '
        Me.cmdVerificaCoda.Location = New System.Drawing.Point(344, 7)
        Me.cmdVerificaCoda.Name = "cmdVerificaCoda"
        Me.cmdVerificaCoda.Size = New System.Drawing.Size(75, 23)
        Me.cmdVerificaCoda.TabIndex = 1
        Me.cmdVerificaCoda.Text = "Coda"
        Me.cmdVerificaCoda.UseVisualStyleBackColor = True
        '
        'cmdCancellaCoda
        '
        Me.cmdCancellaCoda.Location = New System.Drawing.Point(17, 93)
        Me.cmdCancellaCoda.Name = "cmdCancellaCoda"
        Me.cmdCancellaCoda.Size = New System.Drawing.Size(94, 23)
        Me.cmdCancellaCoda.TabIndex = 3
        Me.cmdCancellaCoda.Text = "Cancella Coda"
        Me.cmdCancellaCoda.UseVisualStyleBackColor = True
        '
        'cmdTrasmettiCoda
        '
        Me.cmdTrasmettiCoda.Location = New System.Drawing.Point(117, 93)
        Me.cmdTrasmettiCoda.Name = "cmdTrasmettiCoda"
        Me.cmdTrasmettiCoda.Size = New System.Drawing.Size(94, 23)
        Me.cmdTrasmettiCoda.TabIndex = 4
        Me.cmdTrasmettiCoda.Text = "Trasmetti Coda"
        Me.cmdTrasmettiCoda.UseVisualStyleBackColor = True
        '
        'FrmWebServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 125)
        Me.Controls.Add(Me.cmdTrasmettiCoda)
        Me.Controls.Add(Me.cmdCancellaCoda)
        Me.Controls.Add(Me.cmdVerificaCoda)
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.lblQueue)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdChiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWebServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web Server"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblQueue As System.Windows.Forms.Label
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents lblTest As System.Windows.Forms.Label
    Friend WithEvents cmdVerificaCoda As System.Windows.Forms.Button
    Friend WithEvents cmdCancellaCoda As System.Windows.Forms.Button
    Friend WithEvents cmdTrasmettiCoda As System.Windows.Forms.Button
End Class
