<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpostaWebServer
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkAbilitaWebServer = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtWebServer = New System.Windows.Forms.TextBox()
        Me.chkBloccaInvioServer = New System.Windows.Forms.CheckBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkAbilitaWebServer
        '
        Me.chkAbilitaWebServer.AutoSize = True
        Me.chkAbilitaWebServer.Location = New System.Drawing.Point(15, 12)
        Me.chkAbilitaWebServer.Name = "chkAbilitaWebServer"
        Me.chkAbilitaWebServer.TabIndex = 0
        Me.chkAbilitaWebServer.Text = "Invia i tempi al web server"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Indirizzo web server"
        '
        'txtWebServer
        '
        Me.txtWebServer.Location = New System.Drawing.Point(15, 60)
        Me.txtWebServer.Name = "txtWebServer"
        Me.txtWebServer.Size = New System.Drawing.Size(320, 20)
        Me.txtWebServer.TabIndex = 2
        '
        'chkBloccaInvioServer
        '
        Me.chkBloccaInvioServer.AutoSize = True
        Me.chkBloccaInvioServer.Location = New System.Drawing.Point(15, 92)
        Me.chkBloccaInvioServer.Name = "chkBloccaInvioServer"
        Me.chkBloccaInvioServer.TabIndex = 3
        Me.chkBloccaInvioServer.Text = "Blocca l'invio dopo un errore"
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(260, 122)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "Ok"
        '
        'FrmImpostaWebServer
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 157)
        Me.Controls.Add(Me.chkAbilitaWebServer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtWebServer)
        Me.Controls.Add(Me.chkBloccaInvioServer)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImpostaWebServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni Web Server"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkAbilitaWebServer As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWebServer As System.Windows.Forms.TextBox
    Friend WithEvents chkBloccaInvioServer As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
