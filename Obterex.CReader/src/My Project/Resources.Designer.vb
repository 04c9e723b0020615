Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The program's images (Resources.resx), read by name from the resources embedded as
    ''' Obterex.CReader.Resources.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Obterex.CReader.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property Application() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Application", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Apri() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Apri", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Attivazione() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Attivazione", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CalleroNol() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CalleroNol", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Categorie() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Categorie", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Checkered_Flag_128() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Checkered_Flag_128", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Equipment() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Equipment", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Esci() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Esci", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property HelpSymbol() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("HelpSymbol", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LearnJoy() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LearnJoy", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LogoObterex() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LogoObterex", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Modulo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Modulo", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Nuovo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Nuovo", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Obterex16x16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Obterex16x16", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Obterex32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Obterex32x32", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Print() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Print", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SFR32x32() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SFR32x32", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Standby() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Standby", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cmdOK16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cmdOK16", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plugconnect() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plugconnect", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property plugdisconnect() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("plugdisconnect", Culture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
