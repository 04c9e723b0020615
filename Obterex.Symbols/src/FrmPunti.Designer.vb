<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPunti
    Inherits System.Windows.Forms.Form

    Friend WithEvents LblNome As System.Windows.Forms.Label
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents LblCodice As System.Windows.Forms.Label
    Friend WithEvents TxtCodice As System.Windows.Forms.TextBox
    Friend WithEvents ChkPartenza As System.Windows.Forms.CheckBox
    Friend WithEvents LblPunteggio As System.Windows.Forms.Label
    Friend WithEvents TxtPunteggio As System.Windows.Forms.TextBox
    Friend WithEvents LblColonnaC As System.Windows.Forms.Label
    Friend WithEvents ImgC As System.Windows.Forms.PictureBox
    Friend WithEvents LblColonnaD As System.Windows.Forms.Label
    Friend WithEvents ImgD As System.Windows.Forms.PictureBox
    Friend WithEvents LblColonnaE As System.Windows.Forms.Label
    Friend WithEvents ImgE As System.Windows.Forms.PictureBox
    Friend WithEvents LblColonnaF As System.Windows.Forms.Label
    Friend WithEvents ImgF As System.Windows.Forms.PictureBox
    Friend WithEvents LblColonnaG As System.Windows.Forms.Label
    Friend WithEvents ImgG As System.Windows.Forms.PictureBox
    Friend WithEvents LblColonnaH As System.Windows.Forms.Label
    Friend WithEvents ImgH As System.Windows.Forms.PictureBox
    Friend WithEvents picAltezza As System.Windows.Forms.PictureBox
    Friend WithEvents LblDimensioni1 As System.Windows.Forms.Label
    Friend WithEvents LblDimensioni2a As System.Windows.Forms.Label
    Friend WithEvents LblDimensioni2b As System.Windows.Forms.Label
    Friend WithEvents GrpDimensioni As System.Windows.Forms.GroupBox
    Friend WithEvents OptF8 As System.Windows.Forms.RadioButton
    Friend WithEvents OptF9 As System.Windows.Forms.RadioButton
    Friend WithEvents OptF10 As System.Windows.Forms.RadioButton
    Friend WithEvents OptF11 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtDim1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDim2 As System.Windows.Forms.TextBox
    Friend WithEvents LblTesto As System.Windows.Forms.Label
    Friend WithEvents TxtTesto As System.Windows.Forms.TextBox
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdAnnulla As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LblNome = New System.Windows.Forms.Label()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.LblCodice = New System.Windows.Forms.Label()
        Me.TxtCodice = New System.Windows.Forms.TextBox()
        Me.ChkPartenza = New System.Windows.Forms.CheckBox()
        Me.LblPunteggio = New System.Windows.Forms.Label()
        Me.TxtPunteggio = New System.Windows.Forms.TextBox()
        Me.LblColonnaC = New System.Windows.Forms.Label()
        Me.ImgC = New System.Windows.Forms.PictureBox()
        Me.LblColonnaD = New System.Windows.Forms.Label()
        Me.ImgD = New System.Windows.Forms.PictureBox()
        Me.LblColonnaE = New System.Windows.Forms.Label()
        Me.ImgE = New System.Windows.Forms.PictureBox()
        Me.LblColonnaF = New System.Windows.Forms.Label()
        Me.ImgF = New System.Windows.Forms.PictureBox()
        Me.LblColonnaG = New System.Windows.Forms.Label()
        Me.ImgG = New System.Windows.Forms.PictureBox()
        Me.LblColonnaH = New System.Windows.Forms.Label()
        Me.ImgH = New System.Windows.Forms.PictureBox()
        Me.picAltezza = New System.Windows.Forms.PictureBox()
        Me.LblDimensioni1 = New System.Windows.Forms.Label()
        Me.LblDimensioni2a = New System.Windows.Forms.Label()
        Me.LblDimensioni2b = New System.Windows.Forms.Label()
        Me.GrpDimensioni = New System.Windows.Forms.GroupBox()
        Me.OptF8 = New System.Windows.Forms.RadioButton()
        Me.OptF9 = New System.Windows.Forms.RadioButton()
        Me.OptF10 = New System.Windows.Forms.RadioButton()
        Me.OptF11 = New System.Windows.Forms.RadioButton()
        Me.TxtDim1 = New System.Windows.Forms.TextBox()
        Me.TxtDim2 = New System.Windows.Forms.TextBox()
        Me.LblTesto = New System.Windows.Forms.Label()
        Me.TxtTesto = New System.Windows.Forms.TextBox()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.LblNome.Location = New System.Drawing.Point(12, 15)
        Me.LblNome.Size = New System.Drawing.Size(70, 17)
        Me.LblNome.Text = "Nome"
        Me.TxtNome.Location = New System.Drawing.Point(88, 12)
        Me.TxtNome.Size = New System.Drawing.Size(90, 20)
        Me.LblCodice.Location = New System.Drawing.Point(196, 15)
        Me.LblCodice.Size = New System.Drawing.Size(60, 17)
        Me.LblCodice.Text = "Codice"
        Me.TxtCodice.Location = New System.Drawing.Point(262, 12)
        Me.TxtCodice.Size = New System.Drawing.Size(70, 20)
        Me.ChkPartenza.Location = New System.Drawing.Point(350, 12)
        Me.ChkPartenza.Size = New System.Drawing.Size(110, 20)
        Me.ChkPartenza.Text = "Partenza"
        Me.LblPunteggio.Location = New System.Drawing.Point(470, 15)
        Me.LblPunteggio.Size = New System.Drawing.Size(70, 17)
        Me.LblPunteggio.Text = "Punteggio"
        Me.TxtPunteggio.Location = New System.Drawing.Point(546, 12)
        Me.TxtPunteggio.Size = New System.Drawing.Size(50, 20)
        Me.LblColonnaC.Location = New System.Drawing.Point(12, 44)
        Me.LblColonnaC.Size = New System.Drawing.Size(64, 16)
        Me.LblColonnaC.Text = "C"
        Me.LblColonnaC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgC.BackColor = System.Drawing.Color.White
        Me.ImgC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgC.Location = New System.Drawing.Point(12, 62)
        Me.ImgC.Size = New System.Drawing.Size(64, 64)
        Me.ImgC.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LblColonnaD.Location = New System.Drawing.Point(84, 44)
        Me.LblColonnaD.Size = New System.Drawing.Size(64, 16)
        Me.LblColonnaD.Text = "D"
        Me.LblColonnaD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgD.BackColor = System.Drawing.Color.White
        Me.ImgD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgD.Location = New System.Drawing.Point(84, 62)
        Me.ImgD.Size = New System.Drawing.Size(64, 64)
        Me.ImgD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LblColonnaE.Location = New System.Drawing.Point(156, 44)
        Me.LblColonnaE.Size = New System.Drawing.Size(64, 16)
        Me.LblColonnaE.Text = "E"
        Me.LblColonnaE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgE.BackColor = System.Drawing.Color.White
        Me.ImgE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgE.Location = New System.Drawing.Point(156, 62)
        Me.ImgE.Size = New System.Drawing.Size(64, 64)
        Me.ImgE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LblColonnaF.Location = New System.Drawing.Point(228, 44)
        Me.LblColonnaF.Size = New System.Drawing.Size(64, 16)
        Me.LblColonnaF.Text = "F"
        Me.LblColonnaF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgF.BackColor = System.Drawing.Color.White
        Me.ImgF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgF.Location = New System.Drawing.Point(228, 62)
        Me.ImgF.Size = New System.Drawing.Size(64, 64)
        Me.ImgF.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LblColonnaG.Location = New System.Drawing.Point(300, 44)
        Me.LblColonnaG.Size = New System.Drawing.Size(64, 16)
        Me.LblColonnaG.Text = "G"
        Me.LblColonnaG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgG.BackColor = System.Drawing.Color.White
        Me.ImgG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgG.Location = New System.Drawing.Point(300, 62)
        Me.ImgG.Size = New System.Drawing.Size(64, 64)
        Me.ImgG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LblColonnaH.Location = New System.Drawing.Point(372, 44)
        Me.LblColonnaH.Size = New System.Drawing.Size(64, 16)
        Me.LblColonnaH.Text = "H"
        Me.LblColonnaH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgH.BackColor = System.Drawing.Color.White
        Me.ImgH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgH.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ImgH.Location = New System.Drawing.Point(372, 62)
        Me.ImgH.Size = New System.Drawing.Size(64, 64)
        Me.ImgH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picAltezza.BackColor = System.Drawing.Color.Transparent
        Me.picAltezza.Location = New System.Drawing.Point(0, 0)
        Me.picAltezza.Size = New System.Drawing.Size(62, 62)
        Me.ImgF.Controls.Add(Me.picAltezza)
        Me.LblDimensioni1.BackColor = System.Drawing.Color.Transparent
        Me.LblDimensioni1.Location = New System.Drawing.Point(0, 0)
        Me.LblDimensioni1.Size = New System.Drawing.Size(62, 62)
        Me.LblDimensioni1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgF.Controls.Add(Me.LblDimensioni1)
        Me.LblDimensioni2a.BackColor = System.Drawing.Color.Transparent
        Me.LblDimensioni2a.Location = New System.Drawing.Point(0, 0)
        Me.LblDimensioni2a.Size = New System.Drawing.Size(31, 31)
        Me.LblDimensioni2a.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgF.Controls.Add(Me.LblDimensioni2a)
        Me.LblDimensioni2b.BackColor = System.Drawing.Color.Transparent
        Me.LblDimensioni2b.Location = New System.Drawing.Point(31, 31)
        Me.LblDimensioni2b.Size = New System.Drawing.Size(31, 31)
        Me.LblDimensioni2b.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ImgF.Controls.Add(Me.LblDimensioni2b)
        Me.GrpDimensioni.Location = New System.Drawing.Point(12, 136)
        Me.GrpDimensioni.Size = New System.Drawing.Size(584, 72)
        Me.GrpDimensioni.Text = "Dimensioni (colonna F)"
        Me.OptF8.Location = New System.Drawing.Point(10, 18)
        Me.OptF8.Size = New System.Drawing.Size(100, 20)
        Me.OptF8.Text = "Altezza"
        Me.GrpDimensioni.Controls.Add(Me.OptF8)
        Me.OptF9.Location = New System.Drawing.Point(112, 18)
        Me.OptF9.Size = New System.Drawing.Size(110, 20)
        Me.OptF9.Text = "Dimensioni"
        Me.GrpDimensioni.Controls.Add(Me.OptF9)
        Me.OptF10.Location = New System.Drawing.Point(224, 18)
        Me.OptF10.Size = New System.Drawing.Size(170, 20)
        Me.OptF10.Text = "Altezza su un pendio"
        Me.GrpDimensioni.Controls.Add(Me.OptF10)
        Me.OptF11.Location = New System.Drawing.Point(396, 18)
        Me.OptF11.Size = New System.Drawing.Size(184, 20)
        Me.OptF11.Text = "Altezza dei due oggetti"
        Me.GrpDimensioni.Controls.Add(Me.OptF11)
        Me.TxtDim1.Location = New System.Drawing.Point(10, 42)
        Me.TxtDim1.Size = New System.Drawing.Size(60, 20)
        Me.GrpDimensioni.Controls.Add(Me.TxtDim1)
        Me.TxtDim2.Location = New System.Drawing.Point(80, 42)
        Me.TxtDim2.Size = New System.Drawing.Size(60, 20)
        Me.GrpDimensioni.Controls.Add(Me.TxtDim2)
        Me.LblTesto.Location = New System.Drawing.Point(12, 221)
        Me.LblTesto.Size = New System.Drawing.Size(70, 17)
        Me.LblTesto.Text = "Testo"
        Me.TxtTesto.Location = New System.Drawing.Point(88, 218)
        Me.TxtTesto.Size = New System.Drawing.Size(508, 20)
        Me.CmdOk.Location = New System.Drawing.Point(430, 252)
        Me.CmdOk.Size = New System.Drawing.Size(80, 25)
        Me.CmdOk.Text = "&Ok"
        Me.CmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnulla.Location = New System.Drawing.Point(516, 252)
        Me.CmdAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.CmdAnnulla.Text = "&Annulla"
        Me.Controls.Add(Me.LblNome)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.LblCodice)
        Me.Controls.Add(Me.TxtCodice)
        Me.Controls.Add(Me.ChkPartenza)
        Me.Controls.Add(Me.LblPunteggio)
        Me.Controls.Add(Me.TxtPunteggio)
        Me.Controls.Add(Me.LblColonnaC)
        Me.Controls.Add(Me.ImgC)
        Me.Controls.Add(Me.LblColonnaD)
        Me.Controls.Add(Me.ImgD)
        Me.Controls.Add(Me.LblColonnaE)
        Me.Controls.Add(Me.ImgE)
        Me.Controls.Add(Me.LblColonnaF)
        Me.Controls.Add(Me.ImgF)
        Me.Controls.Add(Me.LblColonnaG)
        Me.Controls.Add(Me.ImgG)
        Me.Controls.Add(Me.LblColonnaH)
        Me.Controls.Add(Me.ImgH)
        Me.Controls.Add(Me.GrpDimensioni)
        Me.Controls.Add(Me.LblTesto)
        Me.Controls.Add(Me.TxtTesto)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.AcceptButton = Me.CmdOk
        Me.CancelButton = Me.CmdAnnulla
        Me.ClientSize = New System.Drawing.Size(608, 289)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPunti"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Punto"
        Me.ResumeLayout(False)
    End Sub
End Class
