''' <summary>
''' Which stored card readout of an athlete FrmControlloSI's Selezione menu applies: the first or
''' second card, the relay card, or the backup of the first or second card.
''' </summary>
Public Enum CardMode
    Card
    Card2
    CardRelay
    CardOld
    Card2Old
End Enum
