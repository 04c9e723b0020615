' Turns numeric codes into display text. GetDescription looks up an Italian phrase for an id in
' the private GetDescriptionEx table and passes it to MyEngine.Instance.LMD.T.
' GetDescriptionSpecial picks a phrase from a DatiPunto's ImgA and, for most of its cases, fills
' it with the point's Dim1 value. Both methods read MyEngine.Instance.LMD on every call, so the
' engine instance must exist first. The class keeps no state of its own, so the methods can be
' called in any order.
Option Explicit On
Option Strict On
Imports Obterex.Engine.Dati

Public Class Description

  ''' <summary>
  ''' The id is resolved to text first, and that text is what goes to T, including the empty string
  ''' for an unknown id. Callers receive whatever T returns, not the raw table entry.
  ''' </summary>
  Public Shared Function GetDescription(ByVal id As Integer) As String

    Return MyEngine.Instance.LMD.T(GetDescriptionEx(id))

  End Function

  ''' <summary>
  ''' This is a plain lookup with no arithmetic on the id. Each Case label is an exact match, so
  ''' label order, such as 904 before 901, has no effect. Several ids share text (408 and 413, 412
  ''' and 415, 611 and 612, 716 and 812), so a returned phrase cannot be traced back to a single id.
  ''' </summary>
  Private Shared Function GetDescriptionEx(ByVal id As Integer) As String

    Select Case id

      ' 0 and 1000 are listed explicitly but return the same empty string as any unmatched id.
      Case 0, 1000
        Return ""

      ' Ids 1011–1050 follow their own scheme, separate from the 80xx block below. Here 1011 is
      ' Est and 1023 is Nord-Est, whereas in the 80xx block a final digit of 1 is Est and 3 is
      ' Nord-Est.
      Case 1011 : Return "Il più a Est"
      Case 1012 : Return "Il più a Nord"
      Case 1015 : Return "Il più a Ovest"
      Case 1016 : Return "Il più a Sud"
      Case 1023 : Return "Il più a Nord-Est"
      Case 1024 : Return "Il più a Nord-Ovest"
      Case 1027 : Return "Il più a Sud-Est"
      Case 1028 : Return "Il più a Sud-Ovest"
      Case 1030 : Return "Il superiore"
      Case 1040 : Return "L'inferiore"
      Case 1050 : Return "Il centrale"

      ' From here the ids are grouped by hundreds (101–117, 201–211, and so on up to 901–904).
      ' Gaps such as 703–704 or 613–700 fall through to Case Else.
      Case 101 : Return "Scarpata"
      Case 102 : Return "Cava"
      Case 103 : Return "Terrapieno, Argine"
      Case 104 : Return "Terrazza"
      Case 105 : Return "Sperone, Naso"
      Case 106 : Return "Cresta"
      Case 107 : Return "Avvallamento"
      Case 108 : Return "Fosso"
      Case 109 : Return "Canaletta asciutta"
      Case 110 : Return "Collinetta"
      Case 111 : Return "Cocuzzolo"
      Case 112 : Return "Sella"
      Case 113 : Return "Depressione"
      Case 114 : Return "Buca"
      Case 115 : Return "Buca profonda"
      Case 116 : Return "Terreno accidentato (tane di animali)"
      Case 117 : Return "Formicaio"

      Case 201 : Return "Parete rocciosa"
      Case 202 : Return "Affioramento roccioso"
      Case 203 : Return "Grotta"
      Case 204 : Return "Masso"
      Case 205 : Return "Zona di massi"
      Case 206 : Return "Pietraia"
      Case 207 : Return "Cumulo di pietre"
      Case 208 : Return "Gola (fra pareti rocciose)"
      Case 209 : Return "Gruppo di sassi"
      Case 210 : Return "Spuntone di roccia"
      Case 211 : Return "Trincea"

      Case 301 : Return "Lago"
      Case 302 : Return "Stagno"
      Case 303 : Return "Pozza"
      Case 304 : Return "Ruscello"
      Case 305 : Return "Canale"
      Case 306 : Return "Palude"
      Case 307 : Return "Piccola palude"
      Case 308 : Return "Isola (nella palude)"
      Case 309 : Return "Punto d'acqua (pozzo, fontana)"
      Case 310 : Return "Sorgente"
      Case 311 : Return "Zona umida (rettilinea)"
      Case 312 : Return "Rigagnolo"
      Case 313 : Return "Serbatoio d'acqua, contenitore"

      Case 401 : Return "Terreno aperto, Campo (prato)"
      Case 402 : Return "Terreno semi-aperto (con sterpaglia)"
      Case 403 : Return "Angolo di bosco"
      Case 404 : Return "Radura"
      Case 405 : Return "Macchia, Cespuglio"
      Case 406 : Return "Disboscamento"
      Case 407 : Return "Limite di vegetazione"
      Case 408 : Return "Boschetto"
      Case 409 : Return "Siepe"
      Case 410 : Return "Siepe (naturale)"
      Case 411 : Return "Albero isolato"
      Case 412 : Return "Ceppo, radice"
      Case 413 : Return "Boschetto"
      Case 414 : Return "Albero Isolato"
      Case 415 : Return "Ceppo, radice"

      Case 501 : Return "Strada"
      Case 502 : Return "Sentiero"
      Case 503 : Return "Corridoio (Taglio nel bosco)"
      Case 504 : Return "Muro"
      Case 505 : Return "Recinzione"
      Case 506 : Return "Ponticello"
      Case 507 : Return "Edificio"
      Case 508 : Return "Rudere"
      Case 509 : Return "Torre"
      Case 510 : Return "Linea elettrica"
      Case 511 : Return "Traliccio, Palo linea elettrica"
      Case 512 : Return "Tunnel, sottopassaggio"
      Case 513 : Return "Punto di passaggio"
      Case 514 : Return "Pave'"
      Case 515 : Return "Condotto"
      Case 516 : Return "Cippo"
      Case 517 : Return "Mangiatoia"
      Case 518 : Return "Scala"
      Case 519 : Return "Piattaforma di caccia"
      Case 520 : Return "Carbonaia, Piazzola"
      Case 521 : Return "Monumento o Statua"
      Case 522 : Return "Porticato"
      Case 523 : Return "Area proibita, Aiuola"
      Case 524 : Return "Ferrovia"

      Case 611 : Return "Oggetto particolare"
      Case 612 : Return "Oggetto particolare"

      Case 701 : Return "Incrocio - Intersezione"
      Case 702 : Return "Bivio - Giunzione"
      Case 705 : Return "Poco accentuato"
      Case 706 : Return "Profondo"
      Case 707 : Return "Presenza di sterpaglia"
      Case 708 : Return "Aperto"
      Case 709 : Return "Pietroso"
      Case 710 : Return "Paludoso"
      Case 711 : Return "Sabbioso"
      Case 712 : Return "Conifera, Aghiforme"
      Case 713 : Return "Decidua, Caducifoglia"
      Case 714 : Return "Crollato, Demolito"
      Case 715 : Return "Basso"
      Case 716 : Return "Curva"

      Case 904 : Return "Pronto soccorso"
      Case 901 : Return "Ristoro"
      Case 903 : Return "Controllo di gara"
      Case 902 : Return "Posto di Trasmissione"

      ' In each ten-block from 8011 to 8108 the last digit follows the same direction order: 8012,
      ' 8022 and 8102 all end in Nord, and 8017, 8047 and 8107 all end in Sud-Est. 8071 and
      ' 8081–8088 are not listed and return the empty string.
      Case 8011 : Return "Lato Est"
      Case 8012 : Return "Lato Nord"
      Case 8013 : Return "Lato Nord-Est"
      Case 8014 : Return "Lato Nord-Ovest"
      Case 8015 : Return "Lato Ovest"
      Case 8016 : Return "Lato Sud"
      Case 8017 : Return "Lato Sud-Est"
      Case 8018 : Return "Lato Sud-Ovest"
      Case 8021 : Return "Bordo Est"
      Case 8022 : Return "Bordo Nord"
      Case 8023 : Return "Bordo Nord-Est"
      Case 8024 : Return "Bordo Nord-Ovest"
      Case 8025 : Return "Bordo Ovest"
      Case 8026 : Return "Bordo Sud"
      Case 8027 : Return "Bordo Sud-Est"
      Case 8028 : Return "Bordo Sud-Ovest"
      Case 8031 : Return "Angolo Est (interno)"
      Case 8032 : Return "Angolo Nord (interno)"
      Case 8033 : Return "Angolo Nord-Est (interno)"
      Case 8034 : Return "Angolo Nord-Ovest (interno)"
      Case 8035 : Return "Angolo Ovest (interno)"
      Case 8036 : Return "Angolo Sud (interno)"
      Case 8037 : Return "Angolo Sud-Est (interno)"
      Case 8038 : Return "Angolo Sud-Ovest (interno)"
      Case 8041 : Return "Angolo Est"
      Case 8042 : Return "Angolo Nord"
      Case 8043 : Return "Angolo Nord-Est"
      Case 8044 : Return "Angolo Nord-Ovest"
      Case 8045 : Return "Angolo Ovest"
      Case 8046 : Return "Angolo Sud"
      Case 8047 : Return "Angolo Sud-Est"
      Case 8048 : Return "Angolo Sud-Ovest"
      Case 8051 : Return "Punta Est"
      Case 8052 : Return "Punta Nord"
      Case 8053 : Return "Punta Nord-Est"
      Case 8054 : Return "Punta Nord-Ovest"
      Case 8055 : Return "Punta Ovest"
      Case 8056 : Return "Punta Sud"
      Case 8057 : Return "Punta Sud-Est"
      Case 8058 : Return "Punta Sud-Ovest"
      Case 8061 : Return "Parte Est"
      Case 8062 : Return "Parte Nord"
      Case 8063 : Return "Parte Nord-Est"
      Case 8064 : Return "Parte Nord-Ovest"
      Case 8065 : Return "Parte Ovest"
      Case 8066 : Return "Parte Sud"
      Case 8067 : Return "Parte Sud-Est"
      Case 8068 : Return "Parte Sud-Ovest"
      Case 8091 : Return "Piede Est"
      Case 8092 : Return "Piede Nord"
      Case 8093 : Return "Piede Nord-Est"
      Case 8094 : Return "Piede Nord-Ovest"
      Case 8095 : Return "Piede Ovest"
      Case 8096 : Return "Piede Sud"
      Case 8097 : Return "Piede Sud-Est"
      Case 8098 : Return "Piede Sud-Ovest"
      Case 8101 : Return "Estremità Est"
      Case 8102 : Return "Estremità Nord"
      Case 8103 : Return "Estremità Nord-Est"
      Case 8104 : Return "Estremità Nord-Ovest"
      Case 8105 : Return "Estremità Ovest"
      Case 8106 : Return "Estremità Sud"
      Case 8107 : Return "Estremità Sud-Est"
      Case 8108 : Return "Estremità Sud-Ovest"
      ' The three-digit ids 808–813 and the 807x entries sit inside this block. 810 is absent, so
      ' it returns empty.
      Case 808 : Return "Sopra (l'oggetto)"
      Case 809 : Return "Al piede (direzione non precisata)"
      Case 811 : Return "Tra (i due oggetti)"
      Case 812 : Return "Curva"
      Case 813 : Return "Sotto (l'oggetto)"
      Case 8072 : Return "Parte Superiore (sopra)"
      Case 8076 : Return "Parte Inferiore (sotto)"

      ' Any id not listed ends here, including negatives and gaps within a group.
      Case Else
        Return ""

    End Select

  End Function

  ''' <summary>
  ''' Unlike GetDescription, this returns an empty string without calling T when ImgA matches no
  ''' case, e.g. 10003–10005 or anything outside 10001–10013. punto must not be Nothing. Dim1 must
  ''' also be set for every case that calls Contains on it.
  ''' </summary>
  Public Shared Function GetDescriptionSpecial(ByVal punto As DatiPunto) As String

    Dim descr As String = ""
    ' LMD is read into a local even when ImgA matches no case and T is never called.
    Dim LMD As Evnovo.Langs.LangsManager = MyEngine.Instance.LMD

    Select Case punto.ImgA

      Case 10001
        ' The second argument adds a unit only when Dim1 lacks the letter m. Dim1 "50" gives "50"
        ' and " m", while "50 m" gives "50 m" and an empty suffix. Contains is case-sensitive, so
        ' "50M" still receives " m".
        descr = LMD.T("Tratto fettucciato {0}{1}", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))
      Case 10002
        ' 10002 and 10006 build identical text in separate Case blocks, so editing one leaves the
        ' other unchanged.
        descr = LMD.T("Tratto fettucciato {0}{1} tra i due punti", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))
      Case 10006
        descr = LMD.T("Tratto fettucciato {0}{1} tra i due punti", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))
      Case 10007
        descr = LMD.T("Tratto fettucciato {0}{1} (Cambio Carta)", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))

      ' 10008, 10009 and 10010 all produce the same text from Dim1.
      Case 10008 : descr = LMD.T("{0}{1} ultimo punto-arrivo", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))
      Case 10009 : descr = LMD.T("{0}{1} ultimo punto-arrivo", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))
      Case 10010 : descr = LMD.T("{0}{1} ultimo punto-arrivo", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))

      ' These two phrases take no format arguments, so Dim1 is not read here and may be Nothing.
      Case 10011 : descr = LMD.T("Attraversamento obbligatorio")
      Case 10012 : descr = LMD.T("Passaggio obbligatorio (in area proibita)")
      Case 10013 : descr = LMD.T("Distanza triangolo partenza {0}{1}", punto.Dim1, IIf(punto.Dim1.Contains("m"), "", " m"))

    End Select

    Return descr

  End Function


End Class
