Namespace My.Resources

    ''' <summary>
    ''' The program's own images (Resources.resx; blank placeholders).
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then resourceMan = New Global.System.Resources.ResourceManager("callero.Resources", GetType(Resources).Assembly)
                Return resourceMan
            End Get
        End Property

        Private Function Img(name As String) As System.Drawing.Bitmap
            Return CType(ResourceManager.GetObject(name), System.Drawing.Bitmap)
        End Function

        Friend ReadOnly Property _1() As System.Drawing.Bitmap
            Get
                Return Img("_1")
            End Get
        End Property

        Friend ReadOnly Property _22() As System.Drawing.Bitmap
            Get
                Return Img("_22")
            End Get
        End Property

        Friend ReadOnly Property _33() As System.Drawing.Bitmap
            Get
                Return Img("_33")
            End Get
        End Property

        Friend ReadOnly Property _52() As System.Drawing.Bitmap
            Get
                Return Img("_52")
            End Get
        End Property

        Friend ReadOnly Property Application() As System.Drawing.Bitmap
            Get
                Return Img("Application")
            End Get
        End Property

        Friend ReadOnly Property Attivazione() As System.Drawing.Bitmap
            Get
                Return Img("Attivazione")
            End Get
        End Property

        Friend ReadOnly Property CalleroNol() As System.Drawing.Bitmap
            Get
                Return Img("CalleroNol")
            End Get
        End Property

        Friend ReadOnly Property Categorie() As System.Drawing.Bitmap
            Get
                Return Img("Categorie")
            End Get
        End Property

        Friend ReadOnly Property Help_symbol() As System.Drawing.Bitmap
            Get
                Return Img("Help_symbol")
            End Get
        End Property

        Friend ReadOnly Property Obterex16x16() As System.Drawing.Bitmap
            Get
                Return Img("Obterex16x16")
            End Get
        End Property

        Friend ReadOnly Property Print() As System.Drawing.Bitmap
            Get
                Return Img("Print")
            End Get
        End Property

        Friend ReadOnly Property Setup() As System.Drawing.Bitmap
            Get
                Return Img("Setup")
            End Get
        End Property

        Friend ReadOnly Property SportIdent5() As System.Drawing.Bitmap
            Get
                Return Img("SportIdent5")
            End Get
        End Property

        Friend ReadOnly Property Standby() As System.Drawing.Bitmap
            Get
                Return Img("Standby")
            End Get
        End Property

        Friend ReadOnly Property it() As System.Drawing.Bitmap
            Get
                Return Img("it")
            End Get
        End Property

        Friend ReadOnly Property plug_connect() As System.Drawing.Bitmap
            Get
                Return Img("plug_connect")
            End Get
        End Property

        Friend ReadOnly Property plug_disconnect_slash() As System.Drawing.Bitmap
            Get
                Return Img("plug_disconnect_slash")
            End Get
        End Property
    End Module
End Namespace
