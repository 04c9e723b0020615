''' <summary>
''' A user control that draws a station picture from a fixed 607×378 layout and scales it to
''' whatever size the control has. GetDimStazione finds the largest centred rectangle with that
''' aspect ratio, and SetStationPosition maps each picture's design coordinates into it. On every
''' resize, SpostaOggetti repositions the card, the two LED slots and the arrows. The card's in or
''' out position is kept in blnIn. The Mostra and Nascondi methods only toggle visibility, so that
''' one LED colour and at most one arrow show at a time.
''' </summary>
Friend Class UCStation

  ''' <summary>
  ''' Reference size of the design; every other constant is a pixel coordinate or size in this
  ''' 607×378 frame.
  ''' </summary>
  Private Const W_STATION As Integer = 607
  Private Const H_STATION As Integer = 378

  '-------------------------------------
  Private Const W_CARD As Integer = 192
  Private Const H_CARD As Integer = 137
  Private Const X_CARD As Integer = 81
  Private Const Y_CARD As Integer = 3
  Private Const W_CARD_OUT As Integer = 192
  Private Const H_CARD_OUT As Integer = 137
  ''' <summary>
  ''' Only the horizontal position changes when the card is out; the card's top and size stay the
  ''' same as when it is in.
  ''' </summary>
  Private Const X_CARD_OUT As Integer = 20
  Private Const Y_CARD_OUT As Integer = 3
  '-------------------------
  Private Const W_ARROW As Integer = 104
  Private Const H_ARROW As Integer = 81
  Private Const X_ARROW As Integer = 51
  Private Const Y_ARROW As Integer = 151
  '-------------------------
  Private Const W_LED1 As Integer = 22
  Private Const H_LED1 As Integer = 21
  Private Const X_LED1 As Integer = 235
  Private Const Y_LED1 As Integer = 168
  '-------------------------
  Private Const W_LED2 As Integer = 22
  Private Const H_LED2 As Integer = 21
  Private Const X_LED2 As Integer = 435
  Private Const Y_LED2 As Integer = 147
  '-----------------------

  Private LedGiallo As New List(Of PictureBox)
  Private LedVerde As New List(Of PictureBox)
  Private LedRosso As New List(Of PictureBox)

  Private dimStation As Rectangle
  Private dimCard As Rectangle
  Private dimLed() As Rectangle = New Rectangle(1) {}
  Private dimFreccia As Rectangle

  ''' <summary>
  ''' Set only at the end of the constructor, so resize events raised before the LED lists are
  ''' filled cannot index an empty list.
  ''' </summary>
  Private FormInizializzato As Boolean = False

  ''' <summary>
  ''' Nonzero means the card is in; CardIn assigns True, which converts to -1.
  ''' </summary>
  Public blnIn As Short


  Public Sub SpostaOggetti()
    If Not FormInizializzato Then Exit Sub

    Dim station As Rectangle = GetDimStazione()
    SetStationPosition(Card, station, If(blnIn <> 0, X_CARD, X_CARD_OUT), Y_CARD, W_CARD, H_CARD)

    ' The three colours of each slot share one rectangle and sit on top of each other, so only
    ' their visibility tells them apart.
    SetStationPosition(LedGiallo(0), station, X_LED1, Y_LED1, W_LED1, H_LED1)
    SetStationPosition(LedRosso(0), station, X_LED1, Y_LED1, W_LED1, H_LED1)
    SetStationPosition(LedVerde(0), station, X_LED1, Y_LED1, W_LED1, H_LED1)

    SetStationPosition(LedGiallo(1), station, X_LED2, Y_LED2, W_LED2, H_LED2)
    SetStationPosition(LedRosso(1), station, X_LED2, Y_LED2, W_LED2, H_LED2)
    SetStationPosition(LedVerde(1), station, X_LED2, Y_LED2, W_LED2, H_LED2)

    SetStationPosition(FrecciaUP, station, X_ARROW, Y_ARROW, W_ARROW, H_ARROW)
    SetStationPosition(FrecciaDOWN, station, X_ARROW, Y_ARROW, W_ARROW, H_ARROW)

  End Sub

  Private Sub SetStationPosition(pic As PictureBox, station As Rectangle, x As Integer, y As Integer, w As Integer, h As Integer)
    ' The division yields a Double that is converted back to Integer; for example, a station 1214
    ' wide gives x=81 → 162 pixels.
    pic.Left = station.X + station.Width * x / W_STATION
    pic.Top = station.Y + station.Height * y / H_STATION
    pic.Width = station.Width * w / W_STATION
    pic.Height = station.Height * h / H_STATION
  End Sub

  Public Sub MostraLedRosso()
    For n As Short = 0 To 1
      LedRosso(n).Visible = True
      LedVerde(n).Visible = False
      LedGiallo(n).Visible = False
    Next n
  End Sub

  Public Sub MostraLedVerde()
    For n As Short = 0 To 1
      LedRosso(n).Visible = False
      LedVerde(n).Visible = True
      LedGiallo(n).Visible = False
    Next n
  End Sub

  Public Sub MostraLedGiallo()
    For n As Short = 0 To 1
      LedRosso(n).Visible = False
      LedVerde(n).Visible = False
      LedGiallo(n).Visible = True
    Next n
  End Sub

  Public Function GetDimStazione() As Rectangle
    Dim form As Double = Me.Height / Me.Width
    Dim image As Double = H_STATION / W_STATION

    Dim dim0 As Rectangle

    ' If the design is taller than the control in proportion, it fills the height and is centred
    ' horizontally; otherwise it fills the width and is centred vertically.
    If image > form Then
      dim0.Height = Me.Height
      ' For an 800×400 control, form=0.5 and image≈0.623, giving width ≈642 and X=79.
      dim0.Width = Me.Height / image
      dim0.X = (Me.Width - dim0.Width) / 2
      dim0.Y = 0
    Else
      dim0.Height = Me.Height * image
      dim0.Width = Me.Width
      dim0.X = 0
      dim0.Y = (Me.Height - dim0.Height) / 2
    End If

    Return dim0
  End Function

  Public Sub CardIn()
    If Card IsNot Nothing Then SetStationPosition(Card, GetDimStazione(), X_CARD, Y_CARD, W_CARD, H_CARD)

    blnIn = True
  End Sub

  Public Sub CardOut()
    If Card IsNot Nothing Then SetStationPosition(Card, GetDimStazione(), X_CARD_OUT, Y_CARD, W_CARD, H_CARD)

    blnIn = False
  End Sub

  Public Sub MostraFrecciaUP()
    FrecciaUP.Visible = True
    FrecciaDOWN.Visible = False
  End Sub

  Public Sub MostraFrecciaDOWN()
    FrecciaUP.Visible = False
    FrecciaDOWN.Visible = True
  End Sub

  Public Sub NascondiFreccia()
    FrecciaUP.Visible = False
    FrecciaDOWN.Visible = False
  End Sub
    
  Private Sub UserControl_Initialize()
    NascondiFreccia()
    CardOut()
  End Sub

  Private Sub UCStation_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
    SpostaOggetti()
  End Sub

  Public Sub New()
    InitializeComponent()

    ' Index 0 is the first LED slot and index 1 the second, matching the layout in SpostaOggetti.
    LedGiallo.Add(_LedGiallo_0)
    LedGiallo.Add(_LedGiallo_1)
    LedRosso.Add(_LedRosso_0)
    LedRosso.Add(_LedRosso_1)
    LedVerde.Add(_LedVerde_0)
    LedVerde.Add(_LedVerde_1)

    UserControl_Initialize()
    ' From here on, resizes move the pictures, because every list used by SpostaOggetti now has
    ' both entries.
    FormInizializzato = True
  End Sub

  Private Sub UCStation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

  End Sub
End Class

Public Enum ModSincronizzazione
  Disabilitato = 0
  Scarico = 1
  Tempo = 2
End Enum
''' <summary>
''' Members take implicit values 0, 1 and 2 in declaration order, so reordering them changes their
''' numbers.
''' </summary>
Public Enum TipoBeep
  Noleggio
  NonTrovata
  Percorso
End Enum
