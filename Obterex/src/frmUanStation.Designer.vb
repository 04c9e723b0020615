<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUanStation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUanStation))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPorts = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkFinish = New System.Windows.Forms.CheckBox()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.cmdEsegui = New System.Windows.Forms.Button()
        Me.cmbBaudRate = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Com"
        '
        'cmbPorts
        '
        Me.cmbPorts.FormattingEnabled = True
        Me.cmbPorts.Location = New System.Drawing.Point(81, 12)
        Me.cmbPorts.Name = "cmbPorts"
        Me.cmbPorts.Size = New System.Drawing.Size(230, 21)
        Me.cmbPorts.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Server"
        '
        'chkFinish
        '
        Me.chkFinish.AutoSize = True
        Me.chkFinish.Location = New System.Drawing.Point(13, 97)
        Me.chkFinish.Name = "chkFinish"
        Me.chkFinish.Size = New System.Drawing.Size(53, 17)
        Me.chkFinish.TabIndex = 4
        Me.chkFinish.Text = "Finish"
        Me.chkFinish.UseVisualStyleBackColor = True
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(81, 67)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(230, 20)
        Me.txtServer.TabIndex = 3
        Me.txtServer.Text = "http://localhost:8080"
        '
        'cmdEsegui
        '
        Me.cmdEsegui.Location = New System.Drawing.Point(236, 97)
        Me.cmdEsegui.Name = "cmdEsegui"
        Me.cmdEsegui.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsegui.TabIndex = 50
        Me.cmdEsegui.Text = "Esegui"
        Me.cmdEsegui.UseVisualStyleBackColor = True
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.FormattingEnabled = True
        Me.cmbBaudRate.Location = New System.Drawing.Point(81, 40)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(82, 21)
        Me.cmbBaudRate.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Baud rate"
        '
        'FrmUanStation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 130)
        Me.Controls.Add(Me.cmbBaudRate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdEsegui)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.chkFinish)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbPorts)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmUanStation"
        Me.Text = "UanStation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPorts As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkFinish As System.Windows.Forms.CheckBox
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents cmdEsegui As System.Windows.Forms.Button
    Friend WithEvents cmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
