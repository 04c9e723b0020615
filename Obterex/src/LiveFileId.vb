''' <summary>
''' Numbers eight identifiers with explicit consecutive values from 1 to 8.
''' </summary>
Public Enum LiveFileId
    Griglie = 1
    Classifica = 2
    PuntiRadio = 3
    StartListXml = 4
    StartListCsv = 5
    StartListCsv2 = 6
    StartListCsv3 = 7
    Monitor = 8
End Enum
