''' <summary>
''' Explicit values 0 through 3 keep each member's number fixed.
''' </summary>
Public Enum TipoStampaEtichetta
    Staffetta = 0
    CartellinoTrail = 1

    CartellinoTrailPercorso = 2
    CartellinoTrailGSS = 3
End Enum
