''' <summary>
''' The athlete fields an Excel sheet can carry. A field with a column in the exports has that
''' column's code (ExpXls.GetidColonna), so a column title found in a sheet gives its field; the
''' others, which no export writes, follow from 100.
''' </summary>
Public Enum Campo
    Pettorale = ExpXls.COL_PETTORALE
    Cognome = ExpXls.COL_COGNOME
    Nome = ExpXls.COL_NOME
    DataNAscita = ExpXls.COL_DATA
    AnnoNascita = ExpXls.COL_ANNO
    Tessera = ExpXls.COL_TESSERA
    CalleRo = ExpXls.COL_CALLERO
    Nazione = ExpXls.COL_NAZIONE
    CodiceSocieta = ExpXls.COL_CODICESOCIETA
    NazioneSocieta = ExpXls.COL_NAZIONESOCIETA
    Societa = ExpXls.COL_SOCIETA
    Categoria = ExpXls.COL_CATEGORIA
    Percorso = ExpXls.COL_PERCORSO
    Situazione = ExpXls.COL_SITUAZIONE
    TempoPartenza = ExpXls.COL_TEMPOPARTENZA
    TempoArrivo = ExpXls.COL_TEMPOARRIVO
    TempoTotale = ExpXls.COL_TEMPOTOTALE
    PosizioneAssoluta = ExpXls.COL_POSIZIONE
    Punti = ExpXls.COL_PUNTI
    WRE = ExpXls.COL_WRE_ID
    Sesso = ExpXls.COL_M_F
    TempoCheck = ExpXls.COL_TEMPO_CHECK
    TempoClear = ExpXls.COL_TEMPO_CLEAR
    ModGriglia = ExpXls.COL_P_T
    Quota = ExpXls.COL_QUOTA
    Pagato = ExpXls.COL_PAGATO
    Nol0 = ExpXls.COL_NOLEGGIOCARD
    Nol1 = ExpXls.COL_NOLEGGIO1
    Nol2 = ExpXls.COL_NOLEGGIO2
    Nol3 = ExpXls.COL_NOLEGGIO3
    IdCardNumber = ExpXls.COL_RFID
    Mail = ExpXls.COL_MAIL
    Telefono = ExpXls.COL_TELEFONO
    Id = ExpXls.COL_ID
    TempoQualificazione = ExpXls.COL_QUALIFICAZIONE
    GruppoGriglia = ExpXls.COL_GRUPPO_GRIGLIA
    GPS = ExpXls.COL_GPS
    CalleRo2 = ExpXls.COL_CALLERO2
    OrdineInGriglia = ExpXls.COL_ORDINE_GRIGLIA
    VarianteTrail = ExpXls.COL_VARIANTE_TRAIL
    PosizioneCategoria = 100
    SocietativaFinale
    Classifica
    DistacoSuPrimo
    DistacoSuPrecedente
    OreMinutiSecondi
    CodiceGriglia
    Passo
    Nol4
    ProvenienzaSocieta
    AtletaNelGruppo
    VoceTrackerIntermedio
    VoceTrackerFinale
    TempoTrackerIntermedio
    Ritardo
    SireaRadioSX
    SireaRadioDX
    SireaRadioSS
    TempoControllo
End Enum
