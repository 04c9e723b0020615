''' <summary>
''' Declares three enumerations with explicit values from 0, so their numbers stay fixed if members
''' are reordered.
''' </summary>
Public Enum TipoErrore
    Warning = 0
    Errore = 1
    Info = 2

End Enum


Public Enum ModalitaCaricaSI
    SoloNonCaricati = 0
    CaricaAtleta = 1
    RicaricaTutto = 2
    RicaricaLista = 3
End Enum

Public Enum TipoAnalisiSI
    ControlloNormale = 0
    EliminarePunzonatureDoppie = 1
    ControllareStazioniNonFunzionanti = 2
End Enum
