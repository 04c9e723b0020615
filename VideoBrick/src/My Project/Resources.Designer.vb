Namespace My.Resources

    ''' <summary>
    ''' The program's own images (Resources.resx; blank placeholders), shared by both display
    ''' programs.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("Visual.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Download() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Warning16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Warning16x16"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
