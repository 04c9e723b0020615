' Translates the localized column labels chosen for an Excel export into numeric column ids, and
' checks a list of chosen labels to decide whether per-race start times or arrival data are to be
' exported. Every label except "Id" is compared against the LM.T translation of its key, so a
' match needs the label to be in the same language as these lookups. Per-race labels are
' recognized only on the main race, with one label per race in the project and an id built from a
' base constant plus the race number.
Imports System.Collections.Generic
Imports Evnovo.Nations
Imports Obterex.Engine
Imports SourceGrid
Imports Obterex.Engine.Classifiche
Imports Obterex.Engine.Dati
Imports NPOI.XSSF.UserModel
Imports NPOI.SS.UserModel
Imports Evnovo.Vb
Imports Obterex.Impex
Imports Obterex.Prints

Partial Class ExpXls

    ''' <summary>
    ''' Returns the column id for a label, or 0 when nothing matches; the fixed labels are checked
    ''' first, then the numbered per-race labels.
    ''' </summary>
    Public Function GetidColonna(key As String) As Integer

        ' Cases are tried in order, so if two keys translate to the same text the earlier Case
        ' wins and the later one can never be reached.
        Select Case key

            Case LM.T("Pettorale") : Return COL_PETTORALE
            Case LM.T("Cognome") : Return COL_COGNOME
            Case LM.T("Nome") : Return COL_NOME
            Case LM.T("Nome Completo") : Return COL_NOME_COMPLETO
            Case LM.T("Data") : Return COL_DATA
            Case LM.T("Anno") : Return COL_ANNO
            Case LM.T("Tessera") : Return COL_TESSERA
            Case LM.T("Callero") : Return COL_CALLERO
            Case LM.T("Nazione") : Return COL_NAZIONE ' ex Codice Callero

            Case LM.T("CodiceSocietà") : Return COL_CODICESOCIETA
            Case LM.T("NazioneSocietà") : Return COL_NAZIONESOCIETA
            Case LM.T("Società") : Return COL_SOCIETA
            Case LM.T("Categoria") : Return COL_CATEGORIA
            Case LM.T("Percorso") : Return COL_PERCORSO

            Case LM.T("Situazione") : Return COL_SITUAZIONE
            Case LM.T("TempoPartenza") : Return COL_TEMPOPARTENZA
            Case LM.T("TempoArrivo") : Return COL_TEMPOARRIVO
            Case LM.T("TempoTotale") : Return COL_TEMPOTOTALE
            Case LM.T("TempoTotale (Solo CL)") : Return COL_TEMPOTOTALE_SOLO_CL
            Case LM.T("TempoTotale (CL) o Situazione") : Return COL_TEMPOTOTALE_CL_SIT
            Case LM.T("Posizione") : Return COL_POSIZIONE
            Case LM.T("Posizione (Solo CL)") : Return COL_POSIZIONE_SOLO_CL
            Case LM.T("Posizione (CL) o Situazione") : Return COL_POSIZIONE_CL_SIT
            Case LM.T("Punti") : Return COL_PUNTI
            Case LM.T("Score") : Return COL_SCORE
            Case LM.T("Frazione") : Return COL_FRAZIONE
            Case LM.T("WRE Id") : Return COL_WRE_ID
            Case LM.T("M/F") : Return COL_M_F
            Case LM.T("Ago/NoAgo") : Return COL_AGO_NOAGO
            Case LM.T("TempoCheck") : Return COL_TEMPO_CHECK
            Case LM.T("TempoClear") : Return COL_TEMPO_CLEAR
            Case LM.T("P/T") : Return COL_P_T
            Case LM.T("Quota") : Return COL_QUOTA
            Case LM.T("Incassato") : Return COL_INCASSATO
            Case LM.T("Pagato") : Return COL_PAGATO
            Case LM.T("NoleggioCard") : Return COL_NOLEGGIOCARD
            Case LM.T("Noleggio1") : Return COL_NOLEGGIO1
            Case LM.T("Noleggio2") : Return COL_NOLEGGIO2
            Case LM.T("Noleggio3") : Return COL_NOLEGGIO3
            Case LM.T("Numero Staffetta") : Return COL_NUMERO_STAFFETTA
            Case LM.T("RFID") : Return COL_RFID
            Case LM.T(KEY_CAT_ACCORPATA) : Return COL_CATEGORIA_ACCORPATA
            Case LM.T(KEY_POS_ACCORPATA) : Return COL_POSIZIONE_ACCORPATA
            Case LM.T(KEY_POS_CL_ACCORPATA) : Return COL_POSIZIONE_ACCORPATA_SOLO_CL
            Case LM.T(KEY_POS_SIT_ACCORPATA) : Return COL_POSIZIONE_ACCORPATA_SITUAZIONE
            Case LM.T(KEY_PT_ACCORPATA) : Return COL_PUNTI_ACCORPATA
            Case LM.T("Mail") : Return COL_MAIL
            Case LM.T("Telefono") : Return COL_TELEFONO
            ' Matched as a literal, untranslated string, unlike every other label in this Select.
            Case "Id" : Return COL_ID
            Case LM.T("Qualificazione") : Return COL_QUALIFICAZIONE
            Case LM.T("Gruppo Griglia") : Return COL_GRUPPO_GRIGLIA
            Case LM.T("GPS") : Return COL_GPS
            Case LM.T("Callero2") : Return COL_CALLERO2
            Case LM.T("Ordine in griglia") : Return COL_ORDINE_GRIGLIA
            Case LM.T("TempoTrail") : Return COL_TEMPO_TRAIL
            Case LM.T("PuntiTrail") : Return COL_PUNTI_TRAIL
            Case LM.T("ErroriTrail") : Return COL_ERRORI_TRAIL
            Case LM.T("VarianteTrail") : Return COL_VARIANTE_TRAIL
            ' A VB Case never falls through, so each empty column Case returns COL_COLONNA_VUOTA
            ' itself.
            Case LM.T("{Colonna Vuota 1}") : Return COL_COLONNA_VUOTA ' Inserita solo per evitare che al subentro le colonne vuote devono necessariamente essere inserite con lo stesso indice
            Case LM.T("{Colonna Vuota 2}") : Return COL_COLONNA_VUOTA ' Inserita solo per evitare che al subentro le colonne vuote devono necessariamente essere inserite con lo stesso indice
            Case LM.T("{Colonna Vuota 3}") : Return COL_COLONNA_VUOTA ' Inserita solo per evitare che al subentro le colonne vuote devono necessariamente essere inserite con lo stesso indice
            Case LM.T("{Colonna Vuota 4}") : Return COL_COLONNA_VUOTA ' Inserita solo per evitare che al subentro le colonne vuote devono necessariamente essere inserite con lo stesso indice
        End Select

        ' Per-race columns are looked up only on the main race; on any other race these labels go
        ' on to the 0 result.
        If Gara.IsMain Then

            Dim count = MyEngine.Instance.Progetto.Gare.Count
            ' Races are numbered from 1 to the project's race count. Example: with 3 races and key
            ' equal to the translation of "Situazione Gara 2", the loop reaches i = 2 and returns
            ' COL_SITUAZIONE_GARA + 2.
            For i = 1 To count
                If key = LM.T("Iscrizione Gara {0}", i) Then
                    Return COL_ISCRIZIONE_GARA + i
                ElseIf key = LM.T("Situazione Gara {0}", i) Then
                    Return COL_SITUAZIONE_GARA + i
                ElseIf key = LM.T("TempoPartenza Gara {0}", i) Then
                    Return COL_TEMPOPARTENZA_GARA + i
                ElseIf key = LM.T("TempoTotale Gara {0}", i) Then
                    Return COL_TEMPOTOTALE_GARA + i
                End If
            Next

        End If

        ' Reached for unknown labels, for per-race labels outside the main race, and for a race
        ' number above the current race count.
        Return 0
    End Function


    ''' <summary>
    ''' True only on the main race when at least one "TempoPartenza Gara {i}" label, for i from 1 to
    ''' the race count, is among the chosen columns; the loop stops at the first match.
    ''' </summary>
    Private Function EsportaTempiPartenzaMD(colonne As List(Of String)) As Boolean
        If Not Gara.IsMain Then Return False
        Dim count = MyEngine.Instance.Progetto.Gare.Count
        For i = 1 To count
            Dim k_tempoPartenza = LM.T("TempoPartenza Gara {0}", i)
            If colonne.Contains(k_tempoPartenza) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' True on the main race when any per-race situation or total-time column is chosen, or when
    ''' any of the general time, situation or position columns listed below is chosen; always False
    ''' outside the main race.
    ''' </summary>
    Private Function EsportaTempiArrivoMD(colonne As List(Of String)) As Boolean
        If Not Gara.IsMain Then Return False
        Dim count = MyEngine.Instance.Progetto.Gare.Count
        For i = 1 To count
            Dim k_situazione = LM.T("Situazione Gara {0}", i)
            Dim k_tempoTotale = LM.T("TempoTotale Gara {0}", i)
            ' Either the situation or the total time of a single race is enough to return True.
            If colonne.Contains(k_situazione) OrElse colonne.Contains(k_tempoTotale) Then
                Return True
            End If
        Next

        ' Verifica se devo osservare le multi-gara
        If (Not Gara.IsMain) Then Return False
        ' Colonne tempo multigara
        Dim k_MGTempo As New List(Of String)
        ' General result columns that also count as arrival data when exporting from the main
        ' race; they are compared by translated text, using the same keys that GetidColonna maps
        ' to its time, situation and position ids.
        k_MGTempo.Add(LM.T("Situazione"))
        k_MGTempo.Add(LM.T("TempoTotale"))
        k_MGTempo.Add(LM.T("TempoTotale (Solo CL)"))
        k_MGTempo.Add(LM.T("TempoTotale (CL) o Situazione"))
        k_MGTempo.Add(LM.T("Posizione"))
        k_MGTempo.Add(LM.T("Posizione (Solo CL)"))
        k_MGTempo.Add(LM.T("Posizione (CL) o Situazione"))

        ' The first chosen label found in this list ends the check with True; if none is found the
        ' result is False.
        For Each lbl As String In k_MGTempo
            If colonne.Contains(lbl) Then
                Return True
            End If
        Next
        Return False
    End Function


End Class
