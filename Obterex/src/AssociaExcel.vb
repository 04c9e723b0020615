''' <summary>
''' The field that ties a row of an imported Excel sheet to an athlete already in the race.
''' </summary>
Public Enum AssociaExcel
    Id
    Pettorale
    NomeCompleto
    Tessera
    WRE
End Enum
