''' <summary>
''' Declares one enumeration of twenty members numbered implicitly from 0, so ClassificaSocieta is 0
''' and PiazzamentiJWOC 19; inserting anywhere but the end renumbers later members.
''' </summary>
Public Enum TipoEsportaXls

    ClassificaSocieta
    ClassificaSocietaNazGSS
    ClassificaSocietaRegGSS
    ClassificaFiso
    ClassificaTempoMD
    ClassificaPuntiMD
    ClassificaPuntiCircuitoMD
    Sottoclassifiche
    ClassificaWRE
    ClassificaSocietaMD
    ElencoSocieta
    ElencoSocietaMD
    ClassificaTL
    ClassificaTLDB
    ClassificaAccorpata
    ClassificaAccorpataScore
    ClassificaPercorsi
    PercorsiStaffetta
    ClassificaTPLP
    PiazzamentiJWOC
End Enum
