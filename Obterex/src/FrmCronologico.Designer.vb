<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCronologico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents ChkTutto As System.Windows.Forms.CheckBox
    Public WithEvents ChkSQU As System.Windows.Forms.CheckBox
    Public WithEvents ChkRIT As System.Windows.Forms.CheckBox
    Public WithEvents chkMAN As System.Windows.Forms.CheckBox
    Public WithEvents ChkERR As System.Windows.Forms.CheckBox
    Public WithEvents ChkFTM As System.Windows.Forms.CheckBox
    Public WithEvents ChkCLA As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Visualizza As System.Windows.Forms.GroupBox
    Public WithEvents CmdRefresh As System.Windows.Forms.Button
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCronologico))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.Visualizza = New System.Windows.Forms.GroupBox()
        Me.ChkTutto = New System.Windows.Forms.CheckBox()
        Me.ChkSQU = New System.Windows.Forms.CheckBox()
        Me.ChkRIT = New System.Windows.Forms.CheckBox()
        Me.chkMAN = New System.Windows.Forms.CheckBox()
        Me.ChkERR = New System.Windows.Forms.CheckBox()
        Me.ChkFTM = New System.Windows.Forms.CheckBox()
        Me.ChkCLA = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmdRefresh = New System.Windows.Forms.Button()
        Me.Grid = New SourceGrid.Grid()
        Me.Visualizza.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(388, 368)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(65, 25)
        Me.CmdEsci.TabIndex = 12
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'Visualizza
        '
        Me.Visualizza.BackColor = System.Drawing.SystemColors.Control
        Me.Visualizza.Controls.Add(Me.ChkTutto)
        Me.Visualizza.Controls.Add(Me.ChkSQU)
        Me.Visualizza.Controls.Add(Me.ChkRIT)
        Me.Visualizza.Controls.Add(Me.chkMAN)
        Me.Visualizza.Controls.Add(Me.ChkERR)
        Me.Visualizza.Controls.Add(Me.ChkFTM)
        Me.Visualizza.Controls.Add(Me.ChkCLA)
        Me.Visualizza.Controls.Add(Me.Label1)
        Me.Visualizza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Visualizza.Location = New System.Drawing.Point(8, 251)
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Padding = New System.Windows.Forms.Padding(0)
        Me.Visualizza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Visualizza.Size = New System.Drawing.Size(374, 142)
        Me.Visualizza.TabIndex = 0
        Me.Visualizza.TabStop = False
        Me.Visualizza.Text = "Visualizza"
        '
        'ChkTutto
        '
        Me.ChkTutto.BackColor = System.Drawing.SystemColors.Control
        Me.ChkTutto.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkTutto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkTutto.Location = New System.Drawing.Point(208, 72)
        Me.ChkTutto.Name = "ChkTutto"
        Me.ChkTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkTutto.Size = New System.Drawing.Size(152, 17)
        Me.ChkTutto.TabIndex = 8
        Me.ChkTutto.Text = "Tutto"
        Me.ChkTutto.UseVisualStyleBackColor = False
        '
        'ChkSQU
        '
        Me.ChkSQU.BackColor = System.Drawing.SystemColors.Control
        Me.ChkSQU.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkSQU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkSQU.Location = New System.Drawing.Point(208, 40)
        Me.ChkSQU.Name = "ChkSQU"
        Me.ChkSQU.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkSQU.Size = New System.Drawing.Size(152, 25)
        Me.ChkSQU.TabIndex = 7
        Me.ChkSQU.Text = "SQ - Squalificati *"
        Me.ChkSQU.UseVisualStyleBackColor = False
        '
        'ChkRIT
        '
        Me.ChkRIT.BackColor = System.Drawing.SystemColors.Control
        Me.ChkRIT.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkRIT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkRIT.Location = New System.Drawing.Point(208, 16)
        Me.ChkRIT.Name = "ChkRIT"
        Me.ChkRIT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkRIT.Size = New System.Drawing.Size(152, 25)
        Me.ChkRIT.TabIndex = 6
        Me.ChkRIT.Text = "RI - Ritirati *"
        Me.ChkRIT.UseVisualStyleBackColor = False
        '
        'chkMAN
        '
        Me.chkMAN.BackColor = System.Drawing.SystemColors.Control
        Me.chkMAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMAN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMAN.Location = New System.Drawing.Point(16, 88)
        Me.chkMAN.Name = "chkMAN"
        Me.chkMAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMAN.Size = New System.Drawing.Size(186, 25)
        Me.chkMAN.TabIndex = 5
        Me.chkMAN.Text = "PM - Punzonatura Mancante *"
        Me.chkMAN.UseVisualStyleBackColor = False
        '
        'ChkERR
        '
        Me.ChkERR.BackColor = System.Drawing.SystemColors.Control
        Me.ChkERR.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkERR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkERR.Location = New System.Drawing.Point(16, 64)
        Me.ChkERR.Name = "ChkERR"
        Me.ChkERR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkERR.Size = New System.Drawing.Size(186, 25)
        Me.ChkERR.TabIndex = 4
        Me.ChkERR.Text = "PE - Punzonatura Errata *"
        Me.ChkERR.UseVisualStyleBackColor = False
        '
        'ChkFTM
        '
        Me.ChkFTM.BackColor = System.Drawing.SystemColors.Control
        Me.ChkFTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkFTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFTM.Location = New System.Drawing.Point(16, 40)
        Me.ChkFTM.Name = "ChkFTM"
        Me.ChkFTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkFTM.Size = New System.Drawing.Size(186, 25)
        Me.ChkFTM.TabIndex = 3
        Me.ChkFTM.Text = "FT - Fuori Tempo Massimo *"
        Me.ChkFTM.UseVisualStyleBackColor = False
        '
        'ChkCLA
        '
        Me.ChkCLA.BackColor = System.Drawing.SystemColors.Control
        Me.ChkCLA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ChkCLA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCLA.Location = New System.Drawing.Point(16, 16)
        Me.ChkCLA.Name = "ChkCLA"
        Me.ChkCLA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChkCLA.Size = New System.Drawing.Size(177, 25)
        Me.ChkCLA.TabIndex = 2
        Me.ChkCLA.Text = "CL - Classificati"
        Me.ChkCLA.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(344, 25)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "* Se il tempo non è stato inserito il progressivo risulterà sbagliato"
        '
        'CmdRefresh
        '
        Me.CmdRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdRefresh.Location = New System.Drawing.Point(388, 337)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdRefresh.Size = New System.Drawing.Size(65, 25)
        Me.CmdRefresh.TabIndex = 10
        Me.CmdRefresh.Text = "&Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = False
        '
        'Grid
        '
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(8, 11)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(454, 234)
        Me.Grid.TabIndex = 13
        Me.Grid.TabStop = True
        Me.Grid.ToolTipText = ""
        '
        'FrmCronologico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(465, 405)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.Visualizza)
        Me.Controls.Add(Me.CmdRefresh)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCronologico"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cronologico"
        Me.Visualizza.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grid As SourceGrid.Grid
End Class
