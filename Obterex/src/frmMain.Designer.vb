Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents tbNuovo As System.Windows.Forms.ToolStripButton
    Public WithEvents tbApri As System.Windows.Forms.ToolStripButton
    Public WithEvents tbSalva As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbPercorsi As System.Windows.Forms.ToolStripButton
    Public WithEvents tbIscrizioni As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbGriglie As System.Windows.Forms.ToolStripButton
    Public WithEvents tbPartenza As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbCalleRo As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button12 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbTempi As System.Windows.Forms.ToolStripButton
    Public WithEvents tbChiudiGara As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button15 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbClassifiche As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button17 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbStatistiche As System.Windows.Forms.ToolStripButton
    Public WithEvents _tbToolBar_Button19 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents tbCerca As System.Windows.Forms.ToolStripButton
    Public WithEvents tbGuida As System.Windows.Forms.ToolStripButton
    Public WithEvents tbToolBar As System.Windows.Forms.ToolStrip
    Public WithEvents _sbStatusBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbWarning As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _sbStatusBar_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
    Public WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
End Class
