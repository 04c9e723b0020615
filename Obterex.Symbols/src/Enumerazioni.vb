''' <summary>
''' Two enums of numeric codes in the 10001–10012 range. TypeArrivo.CambioCartaFettucciato reuses
''' TypeIstruzioniSpeciali.CambioCarta, so both names hold 10007.
''' </summary>
Public Enum TypeArrivo
    CambioCarta = 10006
    CambioCartaFettucciato = TypeIstruzioniSpeciali.CambioCarta
    ArrivoFettucciato = 10008
    ArrivoAImbuto = 10009
    ArrivoNonFettucciato = 10010
End Enum
Public Enum TypeIstruzioniSpeciali
    Fettucciato = 10001
    Fettucciato2Punti = 10002
    Attraversamento = 10011
    PassaggioObbligato = 10012
    CambioCarta = 10007
End Enum
