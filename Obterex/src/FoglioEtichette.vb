' Describes a sheet layout for printing: its name, side and top margins, horizontal and vertical
' spacing, item width and height in millimetres, and how many items fit across and down. The
' layout is read from one et XML element and written back to one. It is also copied into
' Prints.STD.FoglioEtichette, the type the printing code works with.
Imports System.Xml

Public Class FoglioEtichette
    Public Nome As String
    Public Numero As Integer
    Public IntMargineLAT As Integer
    Public IntMargineSUP As Integer
    Public IntSpazioORI As Integer
    Public IntSpazioVER As Integer
    Public IntLarghezza As Integer
    Public IntAltezza As Integer
    Public IntNumeroORI As Integer
    Public IntNumeroVER As Integer

    Public Sub New()

    End Sub
    ''' <summary>
    ''' A Nothing node leaves every field at its default value, and each attribute is read with a
    ''' fallback of an empty name or 0.
    ''' </summary>
    Public Sub New(node As XmlNode)
        If node Is Nothing Then Exit Sub

        Nome = Evnovo.Xml.XmlLib.GetAttr(node, "name", "")
        IntAltezza = Evnovo.Xml.XmlLib.GetAttr(node, "al", 0)
        IntLarghezza = Evnovo.Xml.XmlLib.GetAttr(node, "la", 0)
        IntMargineLAT = Evnovo.Xml.XmlLib.GetAttr(node, "ml", 0)
        IntMargineSUP = Evnovo.Xml.XmlLib.GetAttr(node, "ms", 0)
        IntSpazioORI = Evnovo.Xml.XmlLib.GetAttr(node, "so", 0)
        IntSpazioVER = Evnovo.Xml.XmlLib.GetAttr(node, "sv", 0)
        IntNumeroORI = Evnovo.Xml.XmlLib.GetAttr(node, "no", 0)
        IntNumeroVER = Evnovo.Xml.XmlLib.GetAttr(node, "nv", 0)

    End Sub

    Public Function ToXml() As String
        ' The attribute names match those the XmlNode constructor reads, so the output loads back
        ' into an equal layout. Only Nome needs escaping because every other value is an integer.
        ' Numero is not written.
        Return String.Format("<et name=""{0}"" ms=""{1}"" ml=""{2}"" so=""{3}"" sv=""{4}"" al=""{5}"" la=""{6}"" no=""{7}"" nv=""{8}"" />", System.Security.SecurityElement.Escape(Nome), IntMargineSUP, IntMargineLAT, IntSpazioORI, IntSpazioVER, IntAltezza, IntLarghezza, IntNumeroORI, IntNumeroVER)
    End Function

    Public Overrides Function ToString() As String
        Return String.Format("{0}  {1}x{2} (mm)", Nome, IntLarghezza, IntAltezza)
    End Function

    ''' <summary>
    ''' Copies the layout field by field into the printing type; Numero is carried over here
    ''' although the XML form does not hold it.
    ''' </summary>
    Public Function ToCS() As Prints.STD.FoglioEtichette
        Dim f As New Prints.STD.FoglioEtichette
        f.IntAltezza = IntAltezza
        f.Nome = Nome
        f.Numero = Numero
        f.IntMargineLAT = IntMargineLAT
        f.IntMargineSUP = IntMargineSUP
        f.IntSpazioORI = IntSpazioORI
        f.IntSpazioVER = IntSpazioVER
        f.IntLarghezza = IntLarghezza
        f.IntAltezza = IntAltezza
        f.IntNumeroORI = IntNumeroORI
        f.IntNumeroVER = IntNumeroVER
        Return f
    End Function
End Class
