Namespace PDF
    ''' <summary>
    ''' The prints frmMain.StampaPDF makes.
    ''' </summary>
    Public Enum TipoStampaPDF
        Griglia
        Griglia2
        GrigliaCategorie
        ListaIscritti
        GrigliaOriginale
        GrigliaSocieta
        ClassificaFinale
        ClassicaSplint
        ClassificaSocieta
        BusteSocieta
        BusteSocietaQuota
    End Enum
End Namespace
