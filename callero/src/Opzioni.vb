''' <summary>
''' The settings of this program that the reader's Opzioni (012) does not hold: the status view, the
''' custom images, the layout, the test window and the CSV export.
''' </summary>
Partial Public Class Opzioni
    <Engine.Attributes.SaveXmlAttribute> Public Property FontMessaggio As Integer = 20
    <Engine.Attributes.SaveXmlAttribute> Public Property Stazione As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Semaforo As Boolean = True
    <Engine.Attributes.SaveXmlAttribute> Public Property Personalizza As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Img1 As String = ""
    <Engine.Attributes.SaveXmlAttribute> Public Property Img2 As String = ""
    <Engine.Attributes.SaveXmlAttribute> Public Property Img3 As String = ""
    <Engine.Attributes.SaveXmlAttribute> Public Property FinestraTest As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property Deaflympics As Boolean
    ''' <summary>Percent of the window height for the status image (5-70) and for the message (5-20).</summary>
    <Engine.Attributes.SaveXmlAttribute> Public Property SpazioSemaforo As Integer = 50
    <Engine.Attributes.SaveXmlAttribute> Public Property SpazioMessaggio As Integer = 20
    <Engine.Attributes.SaveXmlAttribute> Public Property MostraReset As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property ExportCSV As Boolean
    <Engine.Attributes.SaveXmlAttribute> Public Property FileCSV As String = ""
End Class
