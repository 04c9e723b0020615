''' <summary>
''' Which nation code frmNazioniIso lists; the values follow the items of its code combo.
''' </summary>
Public Enum CodiceNazione
    IOF = 0
    IOC = 1
    ISO = 2
End Enum
