''' <summary>
''' Editor of the custom graphics (IOCConfigs.Custom): the settings of a copy of the layout in a
''' property grid. Ok hands the copy back in Config; Annulla leaves the layout as it was.
''' </summary>
Friend Class FrmVideo

    Public ReadOnly Property Config As Obterex.Prints.IOCPrintConfig

    Public Sub New(config As Obterex.Prints.IOCPrintConfig)
        InitializeComponent()
        Me.Config = config.Duplicate()
        grdConfig.SelectedObject = Me.Config
    End Sub

    Private Sub FrmVideo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
