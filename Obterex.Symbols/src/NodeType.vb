''' <summary>
''' Kind of a row of a description sheet, as 011 compares it with DatiPunto.Type: Code is a control
''' with its code, the only kind that is checked against a course's punching sequence.
''' </summary>
Public Enum NodeType
    Code = Obterex.Engine.Enums.TypePunto.Normal
End Enum
