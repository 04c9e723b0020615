''' <summary>
''' Declares three enumerations whose members carry explicit integer values counting up from zero.
''' </summary>
Public Enum SituazioneType
    SituazioneNESSUNA = 0
    SituazioneCLA = 1
    SituazioneMAN = 2
    SituazioneERR = 3
    Annulla = 4
End Enum



Public Enum ModSincronizzazione
    Disabilitato = 0
    Scarico = 1
    Tempo = 2
End Enum

Public Enum TipoBeep
    Noleggio = 0
    NonTrovata = 1
    Percorso = 2
    Noleggio2 = 3
End Enum
