''' <summary>
''' Declares two enumerations with implicit values from 0 in declaration order, so inserting a
''' member shifts every later number.
''' </summary>
Public Enum TipoEsportaIof30
    Result
    ResultTeam
    StartList
    StartListRelay
    ResultAccorpate
    ResultEventor
    StartListEventor
    Knockout
    ResultTeamNC
    ''' <summary>
    ''' Last member, so its implicit value is 9.
    ''' </summary>
    StartListPartenza
End Enum

Public Enum TipoEsportaPdf
    GriglieStaffette
    GriglieAccorpate
    GriglieAccorpateSenza
    StaffetteSocieta
    ClassificaAccorpate
    ClassificaSocieta
    ClassificaStaffette
    ClassificaSocietaNazGSS
    ClassificaSocietaRegGSS


End Enum
