' Automatically assigns start minutes to the race's courses and then clock times to each course's
' categories, working on the race held by MyEngine.Instance. AssegnaTempoPercorsiAuto writes
' MinPartenza on each course, and AssegnaTempiCategorieAuto reads it as the first category's
' minute, so run them in that order. HFonts measures text for bib printing through an off-screen
' drawing surface and owns its fonts until Dispose. StampaPettorale holds the bib print layout and
' copies it into the Prints.STD type.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class GriglieHelper
  Public Shared Sub AssegnaTempoPercorsiAuto(paridispari As Boolean, minuti As Integer)
    ' IIf picks the cycle length. With paridispari set, minuti is ignored and courses alternate
    ' between minute 0 and minute 1.
    AssegnaTempoPercorsiAuto(IIf(paridispari, 2, minuti))
  End Sub
  Public Shared Sub AssegnaTempoPercorsiAuto(minuti As Integer)
    'partenze di minuti uno dopo l'altro. 1-2-3-4 per 1 minuto
    'partenze di minuti pari e dispari, 10 percorsi, 2 minuti a partire
    '1/3/5/7/9 1 --- 2/4/6/8/10 3
    'partenze ogni 2 minuti e pari dispari con 10 percorsi
    '1/5/9 1 --- 2/6/10 3 --- 3/7 5  --- 4/8 7
    Dim DctPercorsiPerPartenza As New Dictionary(Of Integer, List(Of DatiPercorso))

    ' Groups courses by their first control point, so courses sharing a start location sit
    ' together. Courses with no points all go under key 0.
    For Each Percorso In MyEngine.Instance.Gara.Percorsi.Values
      Dim Key As Integer = 0
      If Percorso.NumeroPunti > 0 Then
        Key = Percorso.SequenzaPunti(0)
      End If
      If Not DctPercorsiPerPartenza.ContainsKey(Key) Then
        DctPercorsiPerPartenza(Key) = New List(Of DatiPercorso)
      End If
      DctPercorsiPerPartenza(Key).Add(Percorso)
    Next

    ' The counter keeps running across groups and wraps at minuti. With minuti 3 and four courses
    ' the minutes are 0, 1, 2, 0. With minuti 1 or less, every course gets 0.
    Dim counter As Integer = 0
    For Each Key In DctPercorsiPerPartenza.Keys
      For Each Percorso In DctPercorsiPerPartenza(Key)
        Percorso.MinPartenza = counter
        counter += 1
        If counter >= minuti Then
          counter = 0
        End If
      Next
    Next
  End Sub
  Public Shared Sub AssegnaTempiCategorieAuto(usa30sec as Boolean)
    For Each percorso In MyEngine.Instance.Gara.Percorsi.Values
      AssegnaTempiCategorieAuto(percorso, usa30sec)
    Next

  End Sub
  ''' <summary>
  ''' Lays the categories of one course end to end, starting at the course's MinPartenza. Ora starts
  ''' at 0, so times are offsets from the race start rather than wall-clock times.
  ''' </summary>
  Public Shared Sub AssegnaTempiCategorieAuto(percorso as datipercorso, usa30sec as Boolean)

    Dim Categorie As New List(Of DatiCategoria)

    ' A category belongs to the course when its Percorso string equals the course Nome.
    For Each Cat In MyEngine.Instance.Gara.Categorie.Values
      If Cat.Percorso = percorso.Nome then
        Categorie.Add(Cat)
      end if
    Next

    ' The sort order set by OrdinaCategorie is the order in which categories get start slots.
    Categorie.Sort(new Compare.OrdinaCategorie)

    Dim Ora As Integer = 0
    Dim Minuto As Integer = percorso.MinPartenza
    For Each categoria In Categorie
      categoria.Ora = Ora
      categoria.Min = Minuto
      Dim intervallo as double = categoria.Intervallo
      If usa30sec Then intervallo = .5
      ' Each slot uses one interval: reserved vacancies at the start and end plus registered
      ' athletes.
      Dim Numeri As Integer = categoria.Vacanti + categoria.VacantiFine + MyEngine.Instance.Gara.GetAtletiIscritti(categoria)
      ' Ceiling puts the next category on a whole minute. For example, at minute 58 with interval
      ' 0.5 and 7 slots, 58 + 3.5 = 61.5 rounds up to 62, and the loop below turns that into Ora
      ' 1, Min 2.
      Minuto = CInt(Math.Ceiling(Minuto + intervallo * Numeri))
      Do While Minuto > 59
        Minuto -= 60
        Ora += 1
      Loop
    Next
  End Sub
  Public Shared Sub DistribuisciAtletiCategorieAuto(minuti As Integer)
    Dim listaminuti As New List(Of DatiPercorso)
    For counter As Integer = 0 To minuti - 1
      For Each percorso In MyEngine.Instance.Gara.Percorsi.Values
        If (percorso.MinPartenza ^ counter) = 0 Then

        End If
      Next
    Next
  End Sub
End Class
Public Class GriglieValueChanged
  Inherits SourceGrid.Cells.Controllers.ControllerBase
  Public Grid As SourceGrid.Grid
  Public Overrides Sub OnValueChanged(ByVal sender As SourceGrid.CellContext, ByVal e As System.EventArgs)
    MyBase.OnValueChanged(sender, e)

    Try
      Select Case sender.Position.Column
        Case 6
        Case 2
        Case 3
        Case 4
        Case 5
      End Select
    Catch ex As Exception
    End Try
  End Sub

  Public Sub New(grid As SourceGrid.Grid)
    Me.Grid = grid
  End Sub
End Class
Public Class HFonts
  Private Const H_NUMERO As Single = 562
  Private Const W_NUMERO As Single = 793
  Private fonts As New Dictionary(Of FontStampaPettorale, Font)
  ''' <summary>
  ''' The bitmap exists only to provide a Graphics, whose DPI drives both measurement and Convert.
  ''' </summary>
  Private B As New Bitmap(800, 100)
  Private G As Graphics = Graphics.FromImage(B)

  ''' <summary>
  ''' Replaces any font already stored for tipo, disposing the old one first.
  ''' </summary>
  Public Sub AggiungiFont(tipo As FontStampaPettorale, nomefont As String, size As Single, bold As Boolean)
    Dim vecchio As Font = Nothing
    If fonts.TryGetValue(tipo, vecchio) AndAlso vecchio IsNot Nothing Then vecchio.Dispose()
    Dim base As New Font(nomefont, size)
    ' FontChangeBold may return the same object or a new one.
    fonts(tipo) = Microsoft.VisualBasic.Compatibility.VB6.Support.FontChangeBold(base, bold)
    ' The base font is disposed only when a different font was stored. Otherwise the stored font
    ' itself would be destroyed.
    If fonts(tipo) IsNot base Then base.Dispose()
  End Sub

  ''' <summary>
  ''' Measures in device pixels of the scratch Graphics, then scales height and width by fixed
  ''' factors. Throws if no font was added for tipo.
  ''' </summary>
  Public Function GetSize(text As String, tipo As FontStampaPettorale) As SizeF
    Dim x As SizeF = G.MeasureString(text, fonts(tipo))
    x.Height = 0.026423487544483985 * x.Height
    x.Width = 0.026481714F * x.Width
    Return x
  End Function

  Public Function Convert(value As Single) As Single
    ' Turns pixels into centimetres: divide by dots per inch to get inches, then multiply by 2.54.
    Return 2.54 * (value / G.DpiX)
  End Function

  ''' <summary>
  ''' After this call, GetSize and Convert fail because G is Nothing. AggiungiFont can still add
  ''' fonts, but nothing can measure them.
  ''' </summary>
  Public Sub Dispose()
    If G IsNot Nothing Then
      G.Dispose()
      G = Nothing
    End If
    If B IsNot Nothing Then
      B.Dispose()
      B = Nothing
    End If
    For Each f In fonts.Values
      If f IsNot Nothing Then f.Dispose()
    Next
    fonts.Clear()
  End Sub
End Class

Public Class PettoraliStaffetta
  Public Base As Integer
  ''' <summary>
  ''' Courses keyed by an integer alongside a shared Base number. No rule linking the two is
  ''' enforced here.
  ''' </summary>
  Public Percorsi As New Dictionary(Of Integer, datipercorso)
End Class
''' <summary>
''' Holds a source and destination category name plus two integer bounds, which default to 1 and
''' 100. Nothing checks that Start is not above Finish.
''' </summary>
Public Class RegolaIscrizioni
  Private _CategoriaSorgente As String
  Private _CategoriaDestinazione As String
  Private _Start As Integer = 1
  Private _Finish As Integer = 100

  Public Property CategoriaSorgente() As String
    Get
      Return _CategoriaSorgente
    End Get
    Set(ByVal value As String)
      _CategoriaSorgente = value
    End Set
  End Property

  Public Property CategoriaDestinazione() As String
    Get
      Return _CategoriaDestinazione
    End Get
    Set(ByVal value As String)
      _CategoriaDestinazione = value
    End Set
  End Property

  Public Property Start() As Integer
    Get
      Return _Start
    End Get
    Set(ByVal value As Integer)
      _Start = value
    End Set
  End Property

  Public Property Finish() As Integer
    Get
      Return _Finish
    End Get
    Set(ByVal value As Integer)
      _Finish = value
    End Set
  End Property
End Class

''' <summary>
''' Sizes and colours are plain integers and font names are strings. Nothing here converts or
''' validates them.
''' </summary>
Public Structure StampaPettorale
  Public IntDimCarNumero As Integer '' dimensione carattere numero
  Public IntDimCarTempo As Integer '' dimensione carattere tempo
  Public IntDimCarNome As Integer ''dimensione carattere nome
  Public IntDimCarIntestazione As Integer ''dimensione carattere intestazione
  Public IntDimCarBarcode As Integer ''dimensione carattere barcode
  Public BlnBoldNumero As Boolean ''Carattere numero in grassetto
  Public BlnBoldTempo As Boolean ''Carattere tempo in grassetto
  Public BlnBoldNome As Boolean ''carattere nome pilota in grassetto
  Public BlnBoldIntestazione As Boolean ''carattere intestazione in grassetto
  Public StrCarNumero As String '' tipo di carattere del numero pettorale
  Public StrCarTempo As String '' tipo di carattere tempo
  Public StrCarNome As String '' tipo di carattere nome pilota
  Public StrCarIntestazione As String '' tipo di carattere intestazione
  Public StrSfondo As String '' sfondo
  Public stampaSfondo As Boolean ''Flag stampa sfondo
  Public stampaIntestazione As Boolean ''Flag stampa intestazione
  Public stampaNumero As Boolean ''Flag stampa numero pettorale
  Public stampaNome As Boolean ''Flag stampa nome pilota
  Public stampaTempo As Boolean ''Flag stampa tempo
  Public stampaCodiceSocieta As Boolean ''Flag stampa codice squadra
  Public stampaNazioneSocieta As Boolean ''Flag stampa bandiere
  Public stampaBarCode As Boolean ''Flag stampa codice a barre
  Public ColoreNumero As Integer '' colore carattere numero
  Public ColoreNome As Integer '' colore carattere nome
  Public ColoreTempo As Integer '' colore carattere tempo
  Public ColoreIntestazione As Integer '' colore carattere intestazione
  Public ColoreCodiceSocieta As Integer '' colore carattere codice squadra
  Public ColoreBarcode As Integer '' colore carattere barcode
  Public Intestazione As String ''testo intestazione

  ''' <summary>
  ''' Copies every field by value into the Prints.STD type. A field added to this structure must
  ''' also be copied here, or the copy will carry its default value.
  ''' </summary>
  Function ToCS() As Prints.STD.StampaPettorale
    Dim o As New Prints.STD.StampaPettorale
    o.IntDimCarNumero = Me.IntDimCarNumero
    o.IntDimCarTempo = Me.IntDimCarTempo
    o.IntDimCarNome = Me.IntDimCarNome
    o.IntDimCarIntestazione = Me.IntDimCarIntestazione
    o.IntDimCarBarcode = Me.IntDimCarBarcode
    o.BlnBoldNumero = Me.BlnBoldNumero
    o.BlnBoldTempo = Me.BlnBoldTempo
    o.BlnBoldNome = Me.BlnBoldNome
    o.BlnBoldIntestazione = Me.BlnBoldIntestazione
    o.StrCarNumero = Me.StrCarNumero
    o.StrCarTempo = Me.StrCarTempo
    o.StrCarNome = Me.StrCarNome
    o.StrCarIntestazione = Me.StrCarIntestazione
    o.StrSfondo = Me.StrSfondo
    o.stampaSfondo = Me.stampaSfondo
    o.stampaIntestazione = Me.stampaIntestazione
    o.stampaNumero = Me.stampaNumero
    o.stampaNome = Me.stampaNome
    o.stampaTempo = Me.stampaTempo
    o.stampaCodiceSocieta = Me.stampaCodiceSocieta
    o.stampaNazioneSocieta = Me.stampaNazioneSocieta
    o.stampaBarCode = Me.stampaBarCode
    o.ColoreNumero = Me.ColoreNumero
    o.ColoreNome = Me.ColoreNome
    o.ColoreTempo = Me.ColoreTempo
    o.ColoreIntestazione = Me.ColoreIntestazione
    o.ColoreCodiceSocieta = Me.ColoreCodiceSocieta
    o.ColoreBarcode = Me.ColoreBarcode
    o.Intestazione = Me.Intestazione
    Return o
  End Function

End Structure
