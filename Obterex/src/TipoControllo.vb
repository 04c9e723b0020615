''' <summary>
''' Explicit values skip 1 and 5, so each member's number is fixed whatever the declaration order.
''' </summary>
Public Enum TipoControllo
    Pettorale = 0
    TempoPartenzaSocieta = 2
    CalleRoDoppie = 3
    CategoriaNonValida = 4
    AtletiGiaIscritti = 6
    PrimoPunto = 7
    Percorsi = 8
    TempoPartenza = 9
    LimitiCategoria = 10
    MaxIscrizioni = 11
    SprintRelay = 12
    Omonimi = 13
    Certificati = 14
End Enum
