Option Strict On
Option Explicit On
Option Infer Off

''' <summary>
''' Conversion helpers between twips, millimetres and points. The `/` operator here always divides
''' as Double, so nothing is truncated before the scaling step.
''' </summary>
Module mdlconversioni
    ''' <summary>
    ''' 567 is 1440 / 2.54 (566.93) rounded, so cm-based and inch-based results differ slightly.
    ''' TwipsFromMm(25) gives CInt(2.5 * 567) = CInt(1417.5) = 1418, because CInt rounds halves to
    ''' even.
    ''' </summary>
    Public Const TwipsPerCm As Short = 567 '  Number of twips in a cm.
    Public Const TwipsPerInch As Short = 1440 '  Number of twips in an inch.
    ''' <summary>
    ''' TwipsFromPoints(12) gives 12 / 72 * 1440, about 240 (20 twips per point); the ratio is a
    ''' Double before CDec, so tiny residues can remain.
    ''' </summary>
    Public Const PointsPerInch As Short = 72  '  Number of points in an inch.
    '   Function MmFromTwips
    Public Function MmFromTwips(ByVal Twips As Integer) As Integer
        '     DESCRIPTION:   Returns the number of millimetres in the given number of twips.
        '     PARAMETERS:    Twips  Integer containing the number of twips to
        '                           convert to mm.
        '     RETURNS        Integer containing the number of mm that is equivalent
        '                           to Twips.
        Return CInt((Twips / TwipsPerCm) * 10)
    End Function

    '   Function TwipsFromMm
    Public Function TwipsFromMm(ByVal Millimetri As Integer) As Integer
        '     DESCRIPTION:   Returns the number of twips in the given number of Millimetri.
        '     PARAMETERS:    Millimetri  Integer containing the number of Millimetri to
        '                           convert to twips.
        '     RETURNS        Integer containing the number of twips that is equivalent
        '                           to Millimetri.
        Return CInt((Millimetri / 10) * TwipsPerCm)
    End Function

    '   Function TwipsFromPoints
    Public Function TwipsFromPoints(ByVal Punti As Integer) As Decimal
        '     DESCRIPTION:   Returns the number of twips in the given number of points.
        '     PARAMETERS:    Punti  Integer containing the number of points to
        '                           convert to twips.
        '     RETURNS        Decimal containing the number of twips that is equivalent
        '                           to Punti.
        Return CDec(Punti / PointsPerInch) * TwipsPerInch
    End Function
End Module
