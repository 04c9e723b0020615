' Prints the split-time receipt for one timing-card read: on a narrow roll (80 mm, or 58 mm when
' F58 is set) or on an A5 sheet, plus a compact list of all reads. Stampa copies its arguments
' into fields, picks a PrintPage handler and prints. The handler then reads only those fields and
' draws, in order, the header, the athlete block, one row or cell per punch, the finish, the
' status and the footer extras. Times of day go through GetFormato12 onto a 12-hour clock, and a
' later reading that compares smaller than an earlier one gets 12 hours added. UpdatePartenza,
' CaricaSITempi and GetErroriPunti write into the shared Atleta object, so their call order
' decides which start and punch data later steps see.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Utils
Imports Obterex.Engine.Compare
Imports Evnovo.Image

''' <summary>
''' Each print's data lives in instance fields rather than in handler parameters, so Stampa or
''' StampaClassifica must fill them before PrintDocument raises PrintPage.
''' </summary>
Public Class StampaSplit

  Public Const CONTROLLO_EXTRA As Boolean = True

  ''' <summary>
  ''' Vertical step between text rows in the roll layouts, in millimetres, because every handler
  ''' sets the page unit to millimetres first.
  ''' </summary>
  Private ROW_H As Single = 3.0F

  ''' <summary>
  ''' Athlete matched to the card read through the race; stays Nothing when no race is loaded or no
  ''' match exists, and most drawing paths test for that.
  ''' </summary>
  Private Atleta As DatiAtleta = Nothing
  ''' <summary>
  ''' Raw data of the card read being printed; every layout reads punches, start, finish and battery
  ''' values from it.
  ''' </summary>
  Private Tempi As DatiSITempi = Nothing
  Private DefaultPrint As PrinterSettings = Nothing
  Private FormatoA5 As Boolean = False
  ''' <summary>
  ''' Reference start time of day for the race; printed start, finish and split times are offsets
  ''' from this value.
  ''' </summary>
  Private TempoPartenza As TimeSpan

  Private FileGara As New FileReader
  Private Impostazioni As Opzioni
  ''' <summary>
  ''' Card numbers that get the "TEST" banner instead of the missing-data notice.
  ''' </summary>
  Private TestCards As New List(Of Integer)
  Private Logo As Image
  Private QR As Image
  ''' <summary>
  ''' Status category decided by the caller; it selects the status text and which error details are
  ''' printed.
  ''' </summary>
  Private Situazione As SituazioneType
  ''' <summary>
  ''' Ranking text; when not empty it is appended in parentheses to the classified status.
  ''' </summary>
  Private Posizione As String
  Private StampaLoStesso As Boolean = False
  Private F58 As Boolean = False

  ''' <summary>
  ''' When True and the athlete's category is recreational, the roll layout leaves out the status
  ''' text and the error lines.
  ''' </summary>
  Private StampaOkLudico As Boolean = False

  ''' <summary>
  ''' Read from the engine singleton on every access rather than cached, so it reflects the race
  ''' loaded at print time and may be Nothing.
  ''' </summary>
  Private ReadOnly Property Gara As DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  ''' <summary>
  ''' Stores the card read, the options and the images in fields, then prints one page
  ''' synchronously: formato80 selects the roll handler, otherwise the A5 handler is used, and
  ''' format58 narrows the roll layout. HasMorePages is never set, so each call yields a single
  ''' page.
  ''' </summary>
  Public Sub Stampa(dt As DatiSITempi, setting As PrinterSettings, partenza As TimeSpan, fileGara As FileReader, opzioni As Opzioni, testCards As List(Of Integer), logo As Image, qr As Image, situazione As SituazioneType, strPosizione As String, formato80 As Boolean, format58 As Boolean, stampaLoStesso As Boolean)

    ' The athlete lookup uses the dt argument directly. With no race loaded the field keeps its
    ' previous value, which is Nothing on a fresh instance.
    If Gara IsNot Nothing Then Atleta = Gara.GetAtletaFromScarico(dt)

    Tempi = dt
    DefaultPrint = setting
    FormatoA5 = FormatoA5
    TempoPartenza = partenza
    Me.FileGara = fileGara
    Impostazioni = opzioni
    Me.TestCards = testCards
    Me.Logo = logo
    Me.Situazione = situazione
    Posizione = strPosizione
    Me.QR = qr
    Me.StampaLoStesso = stampaLoStesso
    F58 = format58

    ' A new PrintDocument per call, so only the handler attached here runs for this job; Print
    ' raises PrintPage on the current thread.
    Dim doc As New PrintDocument
    If formato80 Then
      AddHandler doc.PrintPage, AddressOf Me.OnPrintPageMini
    Else
      AddHandler doc.PrintPage, AddressOf Me.OnPrintPageA5
    End If

    doc.PrinterSettings = DefaultPrint
    doc.Print()

  End Sub

  ''' <summary>
  ''' Prints a compact list of every enabled read in the race file, using the OnClassificaMini
  ''' handler and the given printer settings.
  ''' </summary>
  Public Sub StampaClassifica(setting As PrinterSettings, fileGara As FileReader)

    DefaultPrint = setting
    Me.FileGara = fileGara
    QR = QR

    Dim doc As New PrintDocument
    AddHandler doc.PrintPage, AddressOf Me.OnClassificaMini
    doc.PrinterSettings = DefaultPrint
    doc.Print()

  End Sub

  ''' <summary>
  ''' Builds the roll receipt top to bottom. offsetY is a running vertical cursor in millimetres;
  ''' the helpers take it ByRef and advance it by what they draw, so the order of calls sets the
  ''' order on paper.
  ''' </summary>
  Private Sub OnPrintPageMini(sender As Object, e As PrintPageEventArgs)

    ' Must come before any drawing: all coordinates, font sizes and ROW_H below are read as
    ' millimetres.
    e.Graphics.PageUnit = GraphicsUnit.Millimeter

    ' Rettangolo Atleta - ARIAL
    Dim offsetY As Single = 5
    Dim IsAtleta As Boolean
    Dim ErroreTempi As Boolean = False
    Dim StampaErrore As Boolean = False
    Dim isLudico As Boolean = False

    Const MARGIN_X As Integer = 5
    Dim ColBase As Integer = MARGIN_X
    ' Left margin for the 58 mm roll is 2 mm instead of 5 mm; the column offsets below are
    ' relative to this base.
    If F58 Then ColBase = 2

    Dim fontI5 As New Font("Arial", 3.52F, FontStyle.Regular, GraphicsUnit.Millimeter)
    ' IIf returns Object, so CType converts the chosen size to Single; the 58 mm roll gets the
    ' smaller 2.6 mm text.
    Dim fontI6 As New Font("Arial", CType(IIf(F58, 2.6, 3), Single), FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontB6 As New Font("Arial", 3.0F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontI65 As New Font("Arial", 2.3F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontI65N As New Font("Arial", 2.3F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontI7 As New Font("Arial", 2.6F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontIt As New Font("Arial", 2.47F, FontStyle.Italic, GraphicsUnit.Millimeter)
    Dim fontIt75 As New Font("Arial", 2.2F, FontStyle.Italic, GraphicsUnit.Millimeter)
    Dim tempoPartenzaGara As TimeSpan = TempoPartenza

    ' Athlete data is used only when a race file is in use; otherwise the page falls back to times
    ' read straight off the card, with no athlete block.
    If FileGara.UsaFileObterex Then

      IsAtleta = (Atleta IsNot Nothing)
      ' True when a race is in use but no athlete matched the card; it drives the "data not
      ' present" notice in the header.
      ErroreTempi = Not IsAtleta

      If IsAtleta AndAlso Impostazioni.StampaStimaErrore Then

        ' CalcolaTempiErrori works on the athlete's own split arrays, so they are filled from the
        ' card first when the athlete has no punches loaded yet.
        If Atleta.NumeroPunti <= 0 Then CaricaSITempi(Atleta, Tempi, tempoPartenzaGara)

        ' The return value decides whether the error-estimate column is printed in the split
        ' table.
        StampaErrore = Atleta.CalcolaTempiErrori(Gara, Impostazioni.MinAtletiStima) ' stima degli errori

      Else

        StampaErrore = False

      End If

      isLudico = CategoriaLudica(Atleta)
      ' Recreational categories print nothing when the option is off: the handler returns before
      ' drawing, so the page stays blank.
      If Not Impostazioni.StampaLudico AndAlso isLudico Then Exit Sub
      ' Recreational categories never show error estimates, even when they were computed above.
      If isLudico Then StampaErrore = False

    Else
      IsAtleta = False
    End If

    Dim Logo2 As Image = Nothing
    If Impostazioni.UsaLogo Then Logo2 = Me.Logo

    ' Advances offsetY past the logo (when present), the title and, if a race exists, the
    ' description and date rows.
    StampaIntestazioneMini(e.Graphics, Gara, Logo2, offsetY)
    offsetY += ROW_H

    ' Both header variants call UpdatePartenza, which rewrites Atleta.TempoPartenza; the start,
    ' finish and split times below depend on that update, so the header must come first.
    If F58 Then
      IntestazioneAtleta58(e, tempoPartenzaGara, offsetY, fontIt75, fontI65N, fontI7, IsAtleta, ErroreTempi)
    Else
      IntestazioneAtleta80(e, tempoPartenzaGara, offsetY, fontI65N, fontI7, IsAtleta, ErroreTempi)
    End If

    If IsAtleta Then
      e.Graphics.DrawString(Impostazioni.Traduci("Partenza"), fontI65N, System.Drawing.Brushes.Black, ColBase, offsetY)
      e.Graphics.DrawString(Impostazioni.Traduci("Arrivo"), fontI65N, System.Drawing.Brushes.Black, ColBase + 15, offsetY)
      e.Graphics.DrawString(Impostazioni.Traduci("Tempo"), fontI65N, System.Drawing.Brushes.Black, ColBase + 30, offsetY)
      ' The points column sits at a fixed 50 mm rather than relative to ColBase, so it does not
      ' move for the 58 mm roll.
      If Gara.TipoGara = TypeGara.Score Then e.Graphics.DrawString(Impostazioni.Traduci("Punti"), fontI65N, System.Drawing.Brushes.Black, 50, offsetY)

      offsetY += ROW_H

      ' The athlete start is printed as an offset from the race start; milliseconds are shown only
      ' when not zero.
      e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza, Atleta.TempoPartenza.Milliseconds <> 0), fontI7, System.Drawing.Brushes.Black, ColBase + 1, offsetY)
      e.Graphics.DrawString(GetTempoArrivo(tempoPartenzaGara, Tempi), fontI7, System.Drawing.Brushes.Black, ColBase + 16, offsetY)
      ' Net time equals the raw finish minus the capped crossing time, so the headline time
      ' matches the last line of the split table.
      Dim tempo As TimeSpan = GetFinalTime(tempoPartenzaGara, Atleta, Tempi)

      Dim tempoAtt As TimeSpan = GetTempoAttraversamenti(Atleta, Tempi)
      If tempoAtt.TotalSeconds <> 0 Then tempo -= tempoAtt
      e.Graphics.DrawString(Utils.Instance.TsToString(tempo, tempo.Milliseconds <> 0), fontI7, System.Drawing.Brushes.Black, ColBase + 31, offsetY)
      If Gara.TipoGara = TypeGara.Score Then e.Graphics.DrawString(String.Format("{0}", Tempi.Punti), fontI7, System.Drawing.Brushes.Black, 51, offsetY)
    Else
      ' No athlete: start, finish and time come from the card alone, with no points column.
      e.Graphics.DrawString(Impostazioni.Traduci("Partenza"), fontI65N, System.Drawing.Brushes.Black, ColBase, offsetY)
      e.Graphics.DrawString(Impostazioni.Traduci("Arrivo"), fontI65N, System.Drawing.Brushes.Black, ColBase + 15, offsetY)
      e.Graphics.DrawString(Impostazioni.Traduci("Tempo"), fontI65N, System.Drawing.Brushes.Black, ColBase + 30, offsetY)
      offsetY += ROW_H

      e.Graphics.DrawString(GetTempoPartenzaSenzaGara(tempoPartenzaGara, Tempi), fontI7, System.Drawing.Brushes.Black, ColBase + 1, offsetY)
      e.Graphics.DrawString(GetTempoArrivo(tempoPartenzaGara, Tempi), fontI7, System.Drawing.Brushes.Black, ColBase + 16, offsetY)

      Dim tempo As TimeSpan = GetFinalTimeSenzaGara(Tempi)
      e.Graphics.DrawString(Utils.Instance.TsToString(tempo, tempo.Milliseconds <> 0), fontI7, System.Drawing.Brushes.Black, ColBase + 31, offsetY)
    End If
    ' Two row steps leave one blank row between the summary and the split table.
    offsetY += ROW_H


    offsetY += ROW_H

    ' Trail races print answers per station instead of punch splits; every other race type gets
    ' the split table.
    If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Trail Then
      StampaRisposteTrail(e, fontIt75, fontI6, offsetY, ColBase, False)
    Else
      Dim bol As Boolean = True
      StampaTempiMini(e, fontIt75, fontI65, fontI65N, fontB6, fontI6, offsetY, ColBase, StampaErrore, IsAtleta, isLudico, tempoPartenzaGara)
    End If

    ' In races with several courses, an athlete with no course assigned gets a warning below the
    ' table.
    If Gara IsNot Nothing AndAlso Gara.MultiPercorso Then
      If Atleta IsNot Nothing AndAlso String.IsNullOrEmpty(Atleta.Percorso) Then
        offsetY += 5
        e.Graphics.DrawString(Impostazioni.Traduzioni("MANCA ABBINAMENTO PERCORSO"), fontI5, System.Drawing.Brushes.Black, ColBase, offsetY)
        offsetY += ROW_H
      End If
    End If

    ' For relay legs after the first, a zero start that is not a mass start means the start time
    ' is absent, so a warning is printed.
    If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Staffetta Then
      If Atleta IsNot Nothing AndAlso Atleta.Frazione > 1 Then
        If Atleta.TempoPartenza.TotalSeconds = 0 AndAlso Not Atleta.StaffettaLancio Then
          offsetY += 5
          e.Graphics.DrawString(Impostazioni.Traduzioni("TEMPO PARTENZA NON PRESENTE."), fontI5, System.Drawing.Brushes.Black, ColBase, offsetY)
          offsetY += ROW_H
        End If
      End If
    End If

    ' BATTERIA SIAC
    If Impostazioni.StampaBatteria Then
      offsetY += ROW_H
      StampaBattery(e.Graphics, Tempi, 0, offsetY)
    End If

    offsetY += ROW_H

    ' Pie' di pagina
    StampaPieDiPaginaMini(e.Graphics, offsetY, fontI65N, fontIt)
    offsetY += ROW_H

    If Utils.Instance.IsMVP(Tempi.Callero) Then

    End If

    ' Data compleanno
    StampaCompleanno(e.Graphics, Atleta, offsetY)

    ' StampaMessaggio moves offsetY past the message, so the QR code below is drawn underneath it.
    If Impostazioni.UseMsgCustom Then
      StampaMessaggio(e.Graphics, 0, offsetY, Impostazioni.MsgCustom, Impostazioni.MsgFontSize, Impostazioni.MsgFont, Impostazioni.MsgFontStyle)
    End If

    If Impostazioni.UsaQR Then
      ' Any error while drawing the image is swallowed so the rest of the page still prints.
      Try
        If QR IsNot Nothing Then
          ' Pixels times 25.4 divided by dots per inch gives millimetres; for example 300 px at 96
          ' dpi is about 79.4 mm, drawn at half that size.
          Dim width As Single = (QR.Width * 25.4F) / QR.HorizontalResolution
          Dim height As Single = (QR.Height * 25.4F) / QR.VerticalResolution
          e.Graphics.DrawImage(QR, 0, offsetY, width / 2, height / 2)
        End If
      Catch ex As Exception

      End Try
    End If

  End Sub

  ''' <summary>
  ''' Draws the split table: a header row, one row per extended punch and a finish row, then
  ''' crossings, the status and the error details. The font parameters are positional, so their
  ''' names do not match the caller's: fontB8 receives the caller's fontB6 and fontN8 its fontI6.
  ''' </summary>
  Private Sub StampaTempiMini(e As PrintPageEventArgs, fontI5 As Font, fontB6 As Font, fontN6 As Font, fontB8 As Font, fontN8 As Font, ByRef offsetY As Single, marginX As Single, stampaStima As Boolean, blnAtleta As Boolean, ludico As Boolean, tempoPartenzaGara As TimeSpan)


    Dim offsetX1 As Integer = 5
    Dim offsetX2 As Integer = 21
    Dim offsetX3 As Integer = 36
    Dim offsetX4 As Integer = 52

    ' Narrower column positions for the 58 mm roll; the estimate column is never drawn there.
    If F58 Then
      offsetX1 = 2
      offsetX2 = 16
      offsetX3 = 31
      offsetX4 = 52
    End If

    e.Graphics.DrawString(Impostazioni.Traduci("Punto"), fontI5, System.Drawing.Brushes.Black, offsetX1, offsetY)
    e.Graphics.DrawString(Impostazioni.Traduci("Intermedio"), fontI5, System.Drawing.Brushes.Black, offsetX2, offsetY)
    e.Graphics.DrawString(Impostazioni.Traduci("Progressivo"), fontI5, System.Drawing.Brushes.Black, offsetX3, offsetY)
    If stampaStima AndAlso Not F58 Then e.Graphics.DrawString(Impostazioni.Traduci("Stima Errore(s)"), fontI5, System.Drawing.Brushes.Black, offsetX4, offsetY)
    offsetY += ROW_H

    Dim numPuntiValidi As Integer = Tempi.NumeroPunzonatureEx
    Dim tempoPrecedente As New TimeSpan(0, 0, 0)
    Dim tempoIntermedio As TimeSpan

    ' Largest progressive time seen; if it is later than the finish time, the status text reports
    ' an incorrect finish time.
    Dim partenzaMassimaSquadra As New TimeSpan(0, 0, 0)
    ' Row number that counts only Ok and Missing entries; for the states Ok, Extra, Ok the rows
    ' show 01, "--", 02.
    Dim cong As Integer = 0

    For idx As Integer = 0 To Tempi.NumeroPunzonatureEx - 1

      Dim Stato As TypeSequenza = Tempi.StatoSequenzaEx(idx)
      Select Case Stato
        Case TypeSequenza.Ok
          cong += 1
          e.Graphics.DrawString(String.Format("{0:D2} ({1})", cong, Tempi.CodicePuntoEx(idx)), fontB8, System.Drawing.Brushes.Black, offsetX1, offsetY)
        Case TypeSequenza.Missing
          cong += 1
          e.Graphics.DrawString(String.Format("{0:D2} ({1})", cong, Tempi.CodicePuntoEx(idx)), fontN8, System.Drawing.Brushes.Black, offsetX1, offsetY)
        Case TypeSequenza.Invalid
          ' Only placeholder {1} is used, so the code is shown after a fixed marker and the
          ' counter is not printed.
          e.Graphics.DrawString(String.Format("!! ({1})", cong, Tempi.CodicePuntoEx(idx)), fontN8, System.Drawing.Brushes.Black, offsetX1, offsetY)
        Case TypeSequenza.Extra
          e.Graphics.DrawString(String.Format("-- ({1})", cong, Tempi.CodicePuntoEx(idx)), fontN8, System.Drawing.Brushes.Black, offsetX1, offsetY)
        Case TypeSequenza.Duplicate
          e.Graphics.DrawString(String.Format("-D ({1})", cong, Tempi.CodicePuntoEx(idx)), fontN8, System.Drawing.Brushes.Black, offsetX1, offsetY)
      End Select

      Dim tempoProgressivo As TimeSpan
      If blnAtleta Then
        ' With an athlete, the progressive time is measured from the athlete's own start, using
        ' the extended punch list.
        tempoProgressivo = GetSITime(tempoPartenzaGara, Tempi, Atleta, idx, True)
        If tempoProgressivo > partenzaMassimaSquadra Then partenzaMassimaSquadra = tempoProgressivo
      Else
        ' Without an athlete and with no start punch, the split value is used as stored; otherwise
        ' it is measured from the card's start time.
        If Tempi.MancaStart Then
          tempoProgressivo = Tempi.TempoSplitEx(idx)
        Else
          tempoProgressivo = GetSITimeSenzaGara(Tempi, idx)
        End If
      End If

      Dim differenza As TimeSpan
      ' A Missing entry has no punch time, so it neither gives a split nor moves tempoPrecedente;
      ' with Ok at 5:00, Missing, Ok at 12:00, the second Ok shows a 7:00 split.
      If Stato <> TypeSequenza.Missing Then
        differenza = tempoProgressivo - tempoPrecedente
        tempoPrecedente = tempoProgressivo
      End If

      Select Case Stato
        Case TypeSequenza.Ok
          ' Hours are folded into minutes, so a 1:05:10 split prints as 65:10; the days component
          ' is ignored.
          e.Graphics.DrawString(String.Format("{0:D2}:{1:D2}", differenza.Hours * 60 + differenza.Minutes, differenza.Seconds), fontB8, System.Drawing.Brushes.Black, offsetX2 + 1, offsetY)
          e.Graphics.DrawString(Utils.Instance.TsToString(tempoProgressivo), fontB8, System.Drawing.Brushes.Black, offsetX3, offsetY)
          ' The estimate is printed only when the array covers this index; the "###" format prints
          ' nothing for zero.
          If stampaStima AndAlso Not F58 AndAlso Atleta.TempiErrore IsNot Nothing AndAlso idx < Atleta.TempiErrore.Length Then
            e.Graphics.DrawString(String.Format("{0:###}", Atleta.TempiErrore(idx)), fontN8, System.Drawing.Brushes.Black, offsetX4 + 3, offsetY)
          End If
        Case TypeSequenza.Extra, TypeSequenza.Invalid, TypeSequenza.Duplicate
          e.Graphics.DrawString(String.Format("{0:D2}:{1:D2}", differenza.Hours * 60 + differenza.Minutes, differenza.Seconds), fontN8, System.Drawing.Brushes.Black, offsetX2 + 1, offsetY)
          e.Graphics.DrawString(Utils.Instance.TsToString(tempoProgressivo), fontN8, System.Drawing.Brushes.Black, offsetX3, offsetY)
        Case TypeSequenza.Missing
          ' A missing control shows "??" in the split column and leaves the progressive column
          ' empty.
          e.Graphics.DrawString(String.Format("??"), fontN8, System.Drawing.Brushes.Black, offsetX2 + 1, offsetY)
      End Select
      offsetY += ROW_H
    Next

    'Arrivo
    Dim TimeFinishSquadraBig As Boolean = False
    Dim tempoFinale As TimeSpan
    If blnAtleta Then
      tempoFinale = GetFinalTime(tempoPartenzaGara, Atleta, Tempi)
      ' Any punch later than the computed finish marks the finish time as inconsistent for
      ' GetTestoSituazione.
      If partenzaMassimaSquadra > tempoFinale Then TimeFinishSquadraBig = True
    Else

      If Tempi.MancaStart Then
        tempoFinale = Tempi.TempoArrivoSportIdent
      Else
        tempoFinale = GetFinalTimeSenzaGara(Tempi)
      End If

    End If
    e.Graphics.DrawString(Utils.Instance.TsToString(tempoFinale, tempoFinale.Milliseconds <> 0), fontB8, System.Drawing.Brushes.Black, offsetX3, offsetY)

    ' The finish split is measured from the last punch that was not Missing.
    Dim differenzaArrivo As TimeSpan = tempoFinale - tempoPrecedente

    Dim milliDiff As String = ""

    If differenzaArrivo.Milliseconds <> 0 Then
      ' VB's "/" divides in floating point, so 870 ms gives 8.7, floored to 8, shown as ",8"
      ' (tenths only).
      Dim mill As Integer = CType(Math.Floor(differenzaArrivo.Milliseconds / 100), Integer)
      milliDiff = String.Format(",{0}", mill)
    End If

    e.Graphics.DrawString(String.Format("{0:D2}:{1:D2}{2}", differenzaArrivo.Hours * 60 + differenzaArrivo.Minutes, differenzaArrivo.Seconds, milliDiff), fontB8, System.Drawing.Brushes.Black, offsetX2 + 1, offsetY)

    Dim tempoAttraversamenti As TimeSpan = GetTempoAttraversamenti(Atleta, Tempi)

    ' Crossing time is shown as a deduction, followed by the net final time on its own row.
    If tempoAttraversamenti.TotalSeconds <> 0 Then
      offsetY += ROW_H
      e.Graphics.DrawString(Impostazioni.Traduci("Attraversamenti"), fontN6, System.Drawing.Brushes.Black, offsetX1, offsetY)
      e.Graphics.DrawString(String.Format("    -{0:D2}.{1:D2}", Math.Abs(tempoAttraversamenti.Hours * 60 + tempoAttraversamenti.Minutes), Math.Abs(tempoAttraversamenti.Seconds)), fontB8, System.Drawing.Brushes.Black, offsetX3, offsetY)
      offsetY += ROW_H
      tempoFinale = tempoFinale - tempoAttraversamenti
      e.Graphics.DrawString(Utils.Instance.TsToString(tempoFinale, tempoFinale.Milliseconds <> 0), fontB8, System.Drawing.Brushes.Black, offsetX3, offsetY)
    End If

    'Stampa Situazione

    offsetY += ROW_H
    offsetY += ROW_H

    Dim stringaErrore As String = GetStringaErrore(Tempi)

    Dim stringaSituazione As String = Impostazioni.Traduzioni("Situazione") & ": "
    e.Graphics.DrawString(stringaSituazione, fontN8, System.Drawing.Brushes.Black, marginX, offsetY)
    ' The label width is measured so that on the 80 mm roll the status text starts just after it;
    ' on 58 mm the text goes on the next row instead.
    Dim sz As SizeF = e.Graphics.MeasureString(stringaSituazione, fontN8)

    If F58 Then
      offsetY += ROW_H
      e.Graphics.DrawString(GetTestoSituazione(Situazione, ludico, TimeFinishSquadraBig), fontB6, System.Drawing.Brushes.Black, marginX, offsetY)
    Else
      ' Empty branch: no status text for recreational categories when StampaOkLudico is set.
      If StampaOkLudico AndAlso ludico Then
      Else
        e.Graphics.DrawString(GetTestoSituazione(Situazione, ludico, TimeFinishSquadraBig), fontB8, System.Drawing.Brushes.Black, sz.Width + 7, offsetY)
      End If

    End If

    offsetY += ROW_H
    ' Recreational categories with StampaOkLudico end here, without error details.
    If StampaOkLudico AndAlso ludico Then Exit Sub

    ' stringa errore (per il momento solo per l'OK) 
    Select Case Situazione
      Case SituazioneType.SituazioneCLA
        If Not String.IsNullOrEmpty(stringaErrore) Then
          e.Graphics.DrawString(stringaErrore, fontN6, System.Drawing.Brushes.Black, marginX, offsetY)
          offsetY += ROW_H
        End If
    End Select

    ' GetErroriPunti overwrites the athlete's punch codes and count with the card's plain punch
    ' list before building its message.
    Dim errPunt As String = GetErroriPunti(Situazione, Atleta, Tempi)
    If Not String.IsNullOrEmpty(errPunt) Then
      e.Graphics.DrawString(errPunt, fontN6, System.Drawing.Brushes.Black, marginX, offsetY)
      offsetY += ROW_H
    End If

  End Sub

  ''' <summary>
  ''' Variant of StampaTempiMini that numbers every punch by index and appends "!!" when
  ''' VerificaPunto rejects it, instead of using the sequence state; every row moves
  ''' tempoPrecedente, including unmatched ones.
  ''' </summary>
  Private Sub StampaTempiMiniOld(e As PrintPageEventArgs, fontI5 As Font, fontB6 As Font, fontN6 As Font, fontB8 As Font, fontN8 As Font, ByRef offsetY As Single, marginX As Single, stampaStima As Boolean, blnAtleta As Boolean, ludico As Boolean, tempoPartenzaGara As TimeSpan)


    Dim offsetX1 As Integer = 5
    Dim offsetX2 As Integer = 21
    Dim offsetX3 As Integer = 36
    Dim offsetX4 As Integer = 52

    If F58 Then
      offsetX1 = 2
      offsetX2 = 16
      offsetX3 = 31
      offsetX4 = 52
    End If

    e.Graphics.DrawString(Impostazioni.Traduci("Punto"), fontI5, System.Drawing.Brushes.Black, offsetX1, offsetY)
    e.Graphics.DrawString(Impostazioni.Traduci("Intermedio"), fontI5, System.Drawing.Brushes.Black, offsetX2, offsetY)
    e.Graphics.DrawString(Impostazioni.Traduci("Progressivo"), fontI5, System.Drawing.Brushes.Black, offsetX3, offsetY)
    If stampaStima AndAlso Not F58 Then e.Graphics.DrawString(Impostazioni.Traduci("Stima Errore(s)"), fontI5, System.Drawing.Brushes.Black, offsetX4, offsetY)
    offsetY += ROW_H

    Dim numPuntiValidi As Integer = Tempi.NumeroPunzonatureEx
    Dim tempoPrecedente As New TimeSpan(0, 0, 0)
    Dim tempoIntermedio As TimeSpan

    Dim partenzaMassimaSquadra As New TimeSpan(0, 0, 0)

    For idx As Integer = 0 To Tempi.NumeroPunzonatureEx - 1

      Dim isPuntoValido As Boolean = VerificaPunto(idx, Tempi, Atleta)
      ' For recreational categories with StampaOkLudico, every punch is shown as valid.
      If ludico AndAlso StampaOkLudico Then isPuntoValido = True

      e.Graphics.DrawString(String.Format("{0:D2} ({1}){2}", idx + 1, Tempi.CodicePuntoEx(idx), IIf(isPuntoValido, "", "!!")), fontN8, System.Drawing.Brushes.Black, offsetX1, offsetY)

      Dim tempoProgressivo As TimeSpan
      If blnAtleta Then
        tempoProgressivo = GetSITime(tempoPartenzaGara, Tempi, Atleta, idx, True)
        If tempoProgressivo > partenzaMassimaSquadra Then partenzaMassimaSquadra = tempoProgressivo
      Else

        If Tempi.MancaStart Then
          tempoProgressivo = Tempi.TempoSplitEx(idx)
        Else
          tempoProgressivo = GetSITimeSenzaGara(Tempi, idx)
        End If

      End If

      ' Punto progressivo

      Dim differenza As TimeSpan = tempoProgressivo - tempoPrecedente
      tempoPrecedente = tempoProgressivo

      e.Graphics.DrawString(String.Format("{0:D2}:{1:D2}", differenza.Hours * 60 + differenza.Minutes, differenza.Seconds), fontN8, System.Drawing.Brushes.Black, offsetX2 + 1, offsetY)
      e.Graphics.DrawString(Utils.Instance.TsToString(tempoProgressivo), fontN8, System.Drawing.Brushes.Black, offsetX3, offsetY)
      If stampaStima AndAlso Not F58 AndAlso Atleta.TempiErrore IsNot Nothing AndAlso idx < Atleta.TempiErrore.Length Then
        e.Graphics.DrawString(String.Format("{0:###}", Atleta.TempiErrore(idx)), fontN8, System.Drawing.Brushes.Black, offsetX4 + 3, offsetY)
      End If
      offsetY += ROW_H
    Next

    'Arrivo
    Dim TimeFinishSquadraBig As Boolean = False
    Dim tempoFinale As TimeSpan
    If blnAtleta Then
      tempoFinale = GetFinalTime(tempoPartenzaGara, Atleta, Tempi)
      If partenzaMassimaSquadra > tempoFinale Then TimeFinishSquadraBig = True
    Else

      If Tempi.MancaStart Then
        tempoFinale = Tempi.TempoArrivoSportIdent
      Else
        tempoFinale = GetFinalTimeSenzaGara(Tempi)
      End If

    End If
    e.Graphics.DrawString(Utils.Instance.TsToString(tempoFinale, tempoFinale.Milliseconds <> 0), fontN8, System.Drawing.Brushes.Black, offsetX3, offsetY)

    Dim differenzaArrivo As TimeSpan = tempoFinale - tempoPrecedente

    Dim milliDiff As String = ""

    If differenzaArrivo.Milliseconds <> 0 Then
      Dim mill As Integer = CType(Math.Floor(differenzaArrivo.Milliseconds / 100), Integer)
      milliDiff = String.Format(",{0}", mill)
    End If

    e.Graphics.DrawString(String.Format("{0:D2}:{1:D2}{2}", differenzaArrivo.Hours * 60 + differenzaArrivo.Minutes, differenzaArrivo.Seconds, milliDiff), fontN8, System.Drawing.Brushes.Black, offsetX2 + 1, offsetY)

    'Stampa Situazione

    offsetY += ROW_H
    offsetY += ROW_H

    Dim stringaErrore As String = GetStringaErrore(Tempi)

    Dim stringaSituazione As String = Impostazioni.Traduzioni("Situazione") & ": "
    e.Graphics.DrawString(stringaSituazione, fontN8, System.Drawing.Brushes.Black, marginX, offsetY)
    Dim sz As SizeF = e.Graphics.MeasureString(stringaSituazione, fontN8)

    If F58 Then
      offsetY += ROW_H
      e.Graphics.DrawString(GetTestoSituazione(Situazione, ludico, TimeFinishSquadraBig), fontB6, System.Drawing.Brushes.Black, marginX, offsetY)
    Else
      If StampaOkLudico AndAlso ludico Then
      Else
        e.Graphics.DrawString(GetTestoSituazione(Situazione, ludico, TimeFinishSquadraBig), fontB8, System.Drawing.Brushes.Black, sz.Width + 7, offsetY)
      End If

    End If

    offsetY += ROW_H
    If StampaOkLudico AndAlso ludico Then Exit Sub

    ' stringa errore (per il momento solo per l'OK) 
    Select Case Situazione
      Case SituazioneType.SituazioneCLA
        If Not String.IsNullOrEmpty(stringaErrore) Then
          e.Graphics.DrawString(stringaErrore, fontN6, System.Drawing.Brushes.Black, marginX, offsetY)
          offsetY += ROW_H
        End If
    End Select

    Dim errPunt As String = GetErroriPunti(Situazione, Atleta, Tempi)
    If Not String.IsNullOrEmpty(errPunt) Then
      e.Graphics.DrawString(errPunt, fontN6, System.Drawing.Brushes.Black, marginX, offsetY)
      offsetY += ROW_H
    End If

  End Sub

  ''' <summary>
  ''' Prints trail answers per station: the station name, the given answer or the timed value, and
  ''' optionally the correct answer. It returns without drawing when there is no athlete, when the
  ''' option is off, or when the race is time-only. a5 overrides the roll column positions.
  ''' </summary>
  Private Sub StampaRisposteTrail(e As PrintPageEventArgs, fontI5 As Font, fontN8 As Font, ByRef offsetY As Single, marginX As Single, a5 As Boolean)

    If Atleta Is Nothing Then Exit Sub
    If Not Impostazioni.StampaRisposteTrail Then Exit Sub
    If Gara.TrailSoloTempo Then Exit Sub

    Dim offsetX1 As Integer = 5
    Dim offsetX2 As Integer = 21
    Dim offsetX3 As Integer = 36
    Dim offsetX4 As Integer = 50

    If F58 Then
      offsetX1 = 2
      offsetX2 = 12
      offsetX3 = 22
      offsetX4 = 32
    End If

    If a5 Then
      offsetX1 = 30
      offsetX2 = 50
      offsetX3 = 70
      offsetX4 = 90
    End If


    e.Graphics.DrawString(Impostazioni.Traduci("Punto"), fontI5, System.Drawing.Brushes.Black, offsetX1, offsetY)
    e.Graphics.DrawString(Impostazioni.Traduci("Risposta"), fontI5, System.Drawing.Brushes.Black, offsetX2, offsetY)
    e.Graphics.DrawString(Impostazioni.Traduci("Tempo"), fontI5, System.Drawing.Brushes.Black, offsetX3, offsetY)
    If Impostazioni.StampaRisposteCorretteTrail Then e.Graphics.DrawString(Impostazioni.Traduci("Corretta"), fontI5, System.Drawing.Brushes.Black, offsetX4, offsetY)

    offsetY += ROW_H

    ' Without a course there are no stations to list, so a warning replaces the rows.
    Dim percorso As DatiPercorso = Gara.GetPercorso(Atleta)

    If percorso Is Nothing Then
      e.Graphics.DrawString(Impostazioni.Traduci("MANCA ABBINAMENTO PERCORSO"), fontN8, System.Drawing.Brushes.Black, marginX, offsetY)
      Exit Sub
    End If

    ' Loads the athlete's trail points before the list is fetched; Atleta.PuntiTrail is then
    ' indexed in parallel with listaTrail, so both must have the same order and length.
    Atleta.CaricaPuntiTrail(percorso, Tempi, Gara)

    Dim listaTrail As List(Of DatiPuntoPercorsoTrail) = percorso.GetPuntiTrail(Gara, Atleta)

    For idx As Integer = 0 To listaTrail.Count - 1

      Dim puntoT As DatiPuntoPercorsoTrail = listaTrail(idx)
      Dim punto As DatiPuntoTrail = Atleta.PuntiTrail(idx)


      e.Graphics.DrawString(puntoT.Nome, fontN8, System.Drawing.Brushes.Black, offsetX1, offsetY)

      If puntoT.ATempo Then

        ' A non-positive time means no answer: the answer column gets one dash per character of
        ' the correct answer (for example "AB" gives "--") and the time column gets "--".
        If punto.Tempo <= 0 Then
          Dim txt As String = ""
          For idx2 As Integer = 0 To puntoT.Corretto.Length - 1
            txt &= "-"
          Next
          e.Graphics.DrawString(txt, fontN8, System.Drawing.Brushes.Black, offsetX2, offsetY)
          e.Graphics.DrawString(String.Format("--", punto.Tempo / 10), fontN8, System.Drawing.Brushes.Black, offsetX3, offsetY)
        Else
          ' The stored time is divided by 10 and shown with at most one decimal, so 125 prints as
          ' "12.5".
          e.Graphics.DrawString(String.Format("{0:0.#}", punto.Tempo / 10), fontN8, System.Drawing.Brushes.Black, offsetX3, offsetY)
        End If
      Else
        e.Graphics.DrawString(punto.Risposta, fontN8, System.Drawing.Brushes.Black, offsetX2, offsetY)
      End If


      If Impostazioni.StampaRisposteCorretteTrail Then e.Graphics.DrawString(puntoT.Corretto, fontN8, System.Drawing.Brushes.Black, offsetX4, offsetY)

      offsetY += ROW_H
    Next

  End Sub

  ''' <summary>
  ''' Header for the 80 mm roll: card number, bib and name on one row, club and category on the
  ''' next. It calls UpdatePartenza first, because later steps read Atleta.TempoPartenza.
  ''' </summary>
  Private Sub IntestazioneAtleta80(e As PrintPageEventArgs, tempoPartenzaGara As TimeSpan, ByRef offsetY As Single, fontN6 As Font, fontB7 As Font, blnAtleta As Boolean, stampaErrore As Boolean)

    e.Graphics.DrawString(Impostazioni.Traduci("Card"), fontN6, System.Drawing.Brushes.Black, 5, offsetY)
    UpdatePartenza(Tempi, Atleta, tempoPartenzaGara)

    If blnAtleta Then
      e.Graphics.DrawString(Impostazioni.Traduci("Pett."), fontN6, System.Drawing.Brushes.Black, 17, offsetY)
      e.Graphics.DrawString(Impostazioni.Traduci("Nome"), fontN6, System.Drawing.Brushes.Black, 24, offsetY)
    End If

    offsetY += ROW_H

    e.Graphics.DrawString(String.Format("{0}", Tempi.Callero), fontB7, System.Drawing.Brushes.Black, 6, offsetY)
    If blnAtleta Then
      ' TroncaStringa limits the text by measured width in millimetres (7 mm for the bib, 50 mm
      ' for the name) so that columns do not overlap.
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, String.Format("{0}", Atleta.Pettorale), 7), fontB7, System.Drawing.Brushes.Black, 18, offsetY)
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, Atleta.GetNome(), 50), fontB7, System.Drawing.Brushes.Black, 25, offsetY)
    End If

    ' The caller passes ErroreTempi here, which is True only when no athlete matched. The notice
    ' at x 21 therefore never shares the row with the bib and name, which are drawn only when an
    ' athlete exists.
    If stampaErrore Then
      If TestCards.Contains(Tempi.Callero) Then
        e.Graphics.DrawString("TEST TEST TEST TEST", fontN6, System.Drawing.Brushes.Black, 21, offsetY)
      Else
        e.Graphics.DrawString(Impostazioni.Traduci("Dati non presenti - passare in postazione computer"), fontN6, System.Drawing.Brushes.Black, 21, offsetY)
      End If
    End If

    offsetY += 2.8

    If blnAtleta Then
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontN6, Impostazioni.Traduci("Società"), 40), fontN6, System.Drawing.Brushes.Black, 5, offsetY)
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontN6, Impostazioni.Traduci("Categoria"), 25), fontN6, System.Drawing.Brushes.Black, 46, offsetY)
      offsetY += ROW_H

      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, Atleta.Societa, 40), fontB7, System.Drawing.Brushes.Black, 6, offsetY)
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, Atleta.Categoria, 25), fontB7, System.Drawing.Brushes.Black, 47, offsetY)
      offsetY += 2.8
    End If

  End Sub

  ''' <summary>
  ''' Header for the 58 mm roll: each label and each value gets its own row at the narrow margin,
  ''' and UpdatePartenza runs first as in the 80 mm header.
  ''' </summary>
  Private Sub IntestazioneAtleta58(e As PrintPageEventArgs, tempoPartenzaGara As TimeSpan, ByRef offsetY As Single, fontN5 As Font, fontN6 As Font, fontB7 As Font, blnAtleta As Boolean, stampaErrore As Boolean)

    e.Graphics.DrawString(Impostazioni.Traduci("Card"), fontN6, System.Drawing.Brushes.Black, 2, offsetY)
    UpdatePartenza(Tempi, Atleta, tempoPartenzaGara)
    If blnAtleta Then
      e.Graphics.DrawString(Impostazioni.Traduci("Pett."), fontN6, System.Drawing.Brushes.Black, 17, offsetY)
    End If
    offsetY += ROW_H

    e.Graphics.DrawString(String.Format("{0}", Tempi.Callero), fontB7, System.Drawing.Brushes.Black, 3, offsetY)
    If blnAtleta Then
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, String.Format("{0}", Atleta.Pettorale), 7), fontB7, System.Drawing.Brushes.Black, 18, offsetY)
    End If
    offsetY += ROW_H

    If blnAtleta Then
      e.Graphics.DrawString(Impostazioni.Traduci("Nome"), fontN6, System.Drawing.Brushes.Black, 2, offsetY)
      offsetY += ROW_H
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, Atleta.GetNome(), 50), fontB7, System.Drawing.Brushes.Black, 3, offsetY)
    End If

    If stampaErrore Then
      If TestCards.Contains(Tempi.Callero) Then
        e.Graphics.DrawString("TEST TEST TEST TEST", fontN6, System.Drawing.Brushes.Black, 3, offsetY)
      Else
        e.Graphics.DrawString(Impostazioni.Traduci("Dati non presenti - passare in postazione computer"), fontN5, System.Drawing.Brushes.Black, 3, offsetY)
      End If
    End If
    offsetY += ROW_H

    If blnAtleta Then
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontN6, Impostazioni.Traduci("Società"), 40), fontN6, System.Drawing.Brushes.Black, 2, offsetY)
      offsetY += ROW_H

      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, Atleta.Societa, 40), fontB7, System.Drawing.Brushes.Black, 3, offsetY)
      offsetY += ROW_H

      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontN6, Impostazioni.Traduci("Categoria"), 25), fontN6, System.Drawing.Brushes.Black, 2, offsetY)
      offsetY += ROW_H

      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB7, Atleta.Categoria, 25), fontB7, System.Drawing.Brushes.Black, 3, offsetY)
      offsetY += ROW_H
    End If


  End Sub

  ''' <summary>
  ''' Fixed-position A5 layout: the header, a summary row at 23 and 26 mm, then the punches in a
  ''' grid of 14 cells per row, each 13 mm wide and 10 mm tall, followed by the finish and crossing
  ''' cells, the status block and the footer. With StampaColori on, cells and messages are coloured
  ''' instead of marked with "!!".
  ''' </summary>
  Private Sub OnPrintPageA5(sender As Object, e As PrintPageEventArgs)

    e.Graphics.PageUnit = GraphicsUnit.Millimeter
    Dim isAtleta As Boolean
    Dim colore As Integer = 0
    Dim colBg As Brush = Brushes.Black

    ' Rettangolo Atleta - ARIAL
    Dim fontI5 As New Font("Arial", 3.52F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontI55 As New Font("Arial", 3.17F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontB55 As New Font("Arial", 3.17F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontI6 As New Font("Arial", 2.82F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontB6 As New Font("Arial", 2.82F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontI65 As New Font("Arial", 2.11F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontI65N As New Font("Arial", 2.33F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontI7 As New Font("Arial", 2.11F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontB7 As New Font("Arial", 2.11F, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Millimeter)
    Dim fontI8 As New Font("Arial", 2.11F, FontStyle.Italic, GraphicsUnit.Millimeter)
    Dim fontI9 As New Font("Arial", 2.47F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontB9 As New Font("Arial", 2.47F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontIt9 As New Font("Arial", 2.47F, FontStyle.Italic, GraphicsUnit.Millimeter)
    Dim fontIt75 As New Font("Arial", 1.76F, FontStyle.Italic, GraphicsUnit.Millimeter)
    Dim tempoPartenzaGara As TimeSpan = TempoPartenza

    Dim ErroreTempi As Boolean = False
    Dim StampaErrore As Boolean = False
    Dim isLudico As Boolean = False

    If FileGara.UsaFileObterex Then

      isAtleta = (Atleta IsNot Nothing)
      ErroreTempi = Not isAtleta

      If isAtleta AndAlso Impostazioni.StampaStimaErrore Then

        If Atleta.NumeroPunti <= 0 Then CaricaSITempi(Atleta, Tempi, tempoPartenzaGara)

        StampaErrore = Atleta.CalcolaTempiErrori(Gara, Impostazioni.MinAtletiStima) ' stima degli errori

      Else

        StampaErrore = False

      End If

      isLudico = CategoriaLudica(Atleta)
      ' As on the roll, recreational categories print nothing when the option is off; unlike the
      ' roll, their error estimates are not switched off here.
      If Not Impostazioni.StampaLudico AndAlso isLudico Then Exit Sub

    Else
      isAtleta = False
    End If
    StampaIntestazione(e.Graphics, Gara, If(Impostazioni.UsaLogo, Logo, Nothing))

    ' Recomputes the athlete start before any times are drawn, because GetFinalTime and GetSITime
    ' read it.
    UpdatePartenza(Tempi, Atleta, tempoPartenzaGara)
    e.Graphics.DrawString(Impostazioni.Traduci("Card"), fontI9, System.Drawing.Brushes.Black, 12, 23)
    If isAtleta Then
      e.Graphics.DrawString(Impostazioni.Traduci("Pett."), fontI9, System.Drawing.Brushes.Black, 25, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Nome"), fontI9, System.Drawing.Brushes.Black, 35, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Società"), fontI9, System.Drawing.Brushes.Black, 75, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Categoria"), fontI9, System.Drawing.Brushes.Black, 115, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Partenza"), fontI9, System.Drawing.Brushes.Black, 137, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Arrivo"), fontI9, System.Drawing.Brushes.Black, 151, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Tempo"), fontI9, System.Drawing.Brushes.Black, 166, 23)
      If Gara.TipoGara = TypeGara.Score Then e.Graphics.DrawString(Impostazioni.Traduci("Punti"), fontI9, System.Drawing.Brushes.Black, 180, 23)
    Else
      e.Graphics.DrawString(Impostazioni.Traduci("Partenza"), fontI9, System.Drawing.Brushes.Black, 137, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Arrivo"), fontI9, System.Drawing.Brushes.Black, 151, 23)
      e.Graphics.DrawString(Impostazioni.Traduci("Tempo"), fontI9, System.Drawing.Brushes.Black, 165, 23)
    End If

    e.Graphics.DrawString(String.Format("{0}", Tempi.Callero), fontB6, System.Drawing.Brushes.Black, 13, 26)
    If isAtleta Then
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB6, Atleta.Pettorale.ToString, 8), fontB6, System.Drawing.Brushes.Black, 26, 26)
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB6, Atleta.GetNome(), 40), fontB6, System.Drawing.Brushes.Black, 36, 26)
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB6, Atleta.Societa, 40), fontB6, System.Drawing.Brushes.Black, 76, 26)
      e.Graphics.DrawString(TroncaStringa(e.Graphics, fontB6, Atleta.Categoria, 22), fontB6, System.Drawing.Brushes.Black, 116, 26)
      e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza, Atleta.TempoPartenza.Milliseconds <> 0), fontB6, System.Drawing.Brushes.Black, 138, 26)

      e.Graphics.DrawString(GetTempoArrivo(tempoPartenzaGara, Tempi), fontB6, System.Drawing.Brushes.Black, 152, 26)
      Dim tempoFinale As TimeSpan = GetFinalTime(tempoPartenzaGara, Atleta, Tempi)

      Dim tempoAtt As TimeSpan = GetTempoAttraversamenti(Atleta, Tempi)
      If tempoAtt.TotalSeconds <> 0 Then tempoFinale -= tempoAtt

      e.Graphics.DrawString(Utils.Instance.TsToString(tempoFinale, tempoFinale.Milliseconds <> 0), fontB6, System.Drawing.Brushes.Black, 167, 26)
      If Gara.TipoGara = TypeGara.Score Then e.Graphics.DrawString(String.Format("{0}", Tempi.Punti), fontB6, System.Drawing.Brushes.Black, 181, 26)
    Else
      e.Graphics.DrawString(GetTempoPartenzaSenzaGara(tempoPartenzaGara, Tempi), fontB6, System.Drawing.Brushes.Black, 138, 26)
      e.Graphics.DrawString(GetTempoArrivo(tempoPartenzaGara, Tempi), fontB6, System.Drawing.Brushes.Black, 152, 26)
      Dim tempoFinale As TimeSpan = GetFinalTimeSenzaGara(Tempi)
      e.Graphics.DrawString(Utils.Instance.TsToString(tempoFinale, tempoFinale.Milliseconds <> 0), fontB6, System.Drawing.Brushes.Black, 166, 26)
    End If

    ' ErroreTempi is True only when a race is in use and no athlete matched.
    If ErroreTempi Then
      If TestCards.Contains(Tempi.Callero) Then
        e.Graphics.DrawString("TEST TEST TEST TEST", fontB7, If(Impostazioni.StampaColori, Brushes.Red, Brushes.Black), 35, 29)
      Else
        e.Graphics.DrawString(Impostazioni.Traduci("Dati non presenti - passare in postazione computer"), fontB7, If(Impostazioni.StampaColori, Brushes.Red, Brushes.Black), 35, 29)
      End If
    End If

    If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Trail Then

      ' A literal 35 is passed to the ByRef offsetY, so the advance made inside is discarded; 15
      ' is the margin used only for the course warning.
      StampaRisposteTrail(e, fontIt9, fontI55, 35, 15, True)

    Else

      Dim OffsetX As Integer
      Dim OffsetY As Integer

      Dim PartenzaAtleta, Progressivo, TempoIntermedio As TimeSpan
      Dim txt As String = IIf(Impostazioni.StampaColori, "", "!!")

      Dim TempoPrecedente As New TimeSpan(0, 0, 0)
      Dim TempoArrivoMassimo As New TimeSpan(0, 0, 0)
      Dim conta As Integer = 0
      For idx As Integer = 0 To Tempi.NumeroPunzonatureEx - 1

        ' Grid cell position: idx 0 is at (15, 35), idx 13 at (184, 35) and idx 14 wraps to (15,
        ' 45); Ceiling((idx+1)/14) selects the row.
        OffsetX = 15 + (idx Mod 14) * 13
        OffsetY = CInt(25 + 10 * Math.Ceiling((idx + 1) / 14))
        Dim isPuntoValido As Boolean = VerificaPunto(idx, Tempi, Atleta)
        colBg = Brushes.Black
        ' The cell colour comes from VerificaPunto's course check, independent of the sequence
        ' state that selects the label text.
        If Impostazioni.StampaColori Then
          colBg = IIf(isPuntoValido, Brushes.Green, Brushes.Red)
        End If

        Dim Stato As TypeSequenza = Tempi.StatoSequenzaEx(idx)
        Dim StampaDif As Boolean = True
        Select Case Stato
          Case TypeSequenza.Ok
            conta += 1
            e.Graphics.DrawString(String.Format("{0:D2} ({1})", conta, Tempi.CodicePuntoEx(idx)), fontB9, colBg, OffsetX, OffsetY)
          Case TypeSequenza.Missing
            conta += 1
            e.Graphics.DrawString(String.Format("{0:D2} ({1})", conta, Tempi.CodicePuntoEx(idx)), fontI9, colBg, OffsetX, OffsetY)
          Case TypeSequenza.Invalid
            e.Graphics.DrawString(String.Format("!! ({1})", conta, Tempi.CodicePuntoEx(idx)), fontI9, colBg, OffsetX, OffsetY)
          Case TypeSequenza.Extra
            e.Graphics.DrawString(String.Format("-- ({1})", conta, Tempi.CodicePuntoEx(idx)), fontI9, colBg, OffsetX, OffsetY)
          Case TypeSequenza.Duplicate
            e.Graphics.DrawString(String.Format("-D ({1})", conta, Tempi.CodicePuntoEx(idx)), fontI9, colBg, OffsetX, OffsetY)
        End Select

        If isAtleta Then
          PartenzaAtleta = GetSITime(tempoPartenzaGara, Tempi, Atleta, idx, True)
          If PartenzaAtleta > TempoArrivoMassimo Then TempoArrivoMassimo = PartenzaAtleta
        Else

          If Tempi.MancaStart Then
            PartenzaAtleta = Tempi.TempoSplitEx(idx)
          Else
            PartenzaAtleta = GetSITimeSenzaGara(Tempi, idx)
          End If
        End If

        Dim DiffSplit As TimeSpan

        ' Missing cells do not move TempoPrecedente, so the next split is measured from the last
        ' real punch.
        If Stato <> TypeSequenza.Missing Then
          DiffSplit = PartenzaAtleta - TempoPrecedente
          TempoPrecedente = PartenzaAtleta
        End If

        Dim milliDiff As String = ""

        If DiffSplit.Milliseconds <> 0 Then
          Dim mill As Integer = CType(Math.Floor(DiffSplit.Milliseconds / 100), Integer)
          milliDiff = String.Format(",{0}", mill)
        End If

        Select Case Stato
          Case TypeSequenza.Ok
            Dim StringaTemp As String = String.Format("{0:D2}:{1:D2}{2}", DiffSplit.Hours * 60 + DiffSplit.Minutes, DiffSplit.Seconds, milliDiff)
            ' Inside a cell: the split at +2.8 mm, the progressive time at +5 mm and the error
            ' estimate at +7.2 mm.
            e.Graphics.DrawString(StringaTemp, fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 2.8)
            e.Graphics.DrawString(Utils.Instance.TsToString(PartenzaAtleta, PartenzaAtleta.Milliseconds <> 0), fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 5)

            If StampaErrore AndAlso Atleta.TempiErrore IsNot Nothing AndAlso idx < Atleta.TempiErrore.Length Then
              ' Only positive estimates are printed, prefixed "ER", in orange when colours are on.
              If Atleta.TempiErrore(idx) > 0 Then
                e.Graphics.DrawString(String.Format("ER {0:###}", Atleta.TempiErrore(idx)), fontI8, If(Impostazioni.StampaColori, Brushes.Orange, Brushes.Black), OffsetX + 2, OffsetY + 7.2)
              End If
            End If

          Case TypeSequenza.Extra, TypeSequenza.Invalid, TypeSequenza.Duplicate
            Dim StringaTemp As String = String.Format("{0:D2}:{1:D2}{2}", DiffSplit.Hours * 60 + DiffSplit.Minutes, DiffSplit.Seconds, milliDiff)
            e.Graphics.DrawString(StringaTemp, fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 2.8)
            e.Graphics.DrawString(Utils.Instance.TsToString(PartenzaAtleta, PartenzaAtleta.Milliseconds <> 0), fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 5)
          Case TypeSequenza.Missing
            Dim StringaTemp As String = String.Format("??", DiffSplit.Hours * 60 + DiffSplit.Minutes, DiffSplit.Seconds, milliDiff)
            e.Graphics.DrawString(StringaTemp, fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 2.8)
        End Select

      Next

      ' ARRIVO
      OffsetX = 15 + (Tempi.NumeroPunzonatureEx Mod 14) * 13
      OffsetY = CInt(25 + 10 * Math.Ceiling((Tempi.NumeroPunzonatureEx + 1) / 14))

      Dim TimeFinishSquadraBig As Boolean = False
      If isAtleta Then
        PartenzaAtleta = GetFinalTime(tempoPartenzaGara, Atleta, Tempi)
        If TempoArrivoMassimo > PartenzaAtleta Then TimeFinishSquadraBig = True
      Else
        If Tempi.MancaStart Then
          PartenzaAtleta = Tempi.TempoArrivoSportIdent
        Else
          PartenzaAtleta = GetFinalTimeSenzaGara(Tempi)
        End If
      End If

      ' True means the finish punch is treated as absent, drawn red or as "FINISH!!". It starts
      ' from MancaFinish; a configured finish control uses the negation of PuntoValido, and the
      ' alternate finishes use their own missing flags.
      Dim isPuntoFinishValido As Boolean = Tempi.MancaFinish
      If Gara IsNot Nothing Then
        If Gara.UsaPuntoFinish Then
          isPuntoFinishValido = Not PuntoValido(Tempi, Gara.PuntoFinish)
        ElseIf Gara.UsaFinish2 Then
          isPuntoFinishValido = Tempi.MancaFinish2
        ElseIf Gara.UsaFinish3 Then
          isPuntoFinishValido = Tempi.MancaFinish3
        End If
      End If
      Dim colDD As Brush = Brushes.Black
      Dim stringaFinish As String = "FINISH"
      If Impostazioni.StampaColori Then
        colDD = IIf(isPuntoFinishValido, Brushes.Red, Brushes.Green)
      Else
        If isPuntoFinishValido Then stringaFinish = "FINISH!!"
      End If

      e.Graphics.DrawString(stringaFinish, fontB9, colDD, OffsetX, OffsetY)

      e.Graphics.DrawString(Utils.Instance.TsToString(PartenzaAtleta, PartenzaAtleta.Milliseconds <> 0), fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 5)
      Dim differenza As TimeSpan

      ' The finish split is measured from the last punch that was not Missing.
      differenza = PartenzaAtleta - TempoPrecedente

      Dim milliDiffArrivo As String = ""

      If differenza.Milliseconds <> 0 Then
        Dim mill As Integer = CType(Math.Floor(differenza.Milliseconds / 100), Integer)
        milliDiffArrivo = String.Format(",{0}", mill)
      End If

      Dim stringaDiff As String = String.Format("{0:D2}:{1:D2}{2}", differenza.Hours * 60 + differenza.Minutes, differenza.Seconds, milliDiffArrivo)
      e.Graphics.DrawString(stringaDiff, fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 2.8)

      Dim tempoAttraversamenti As TimeSpan = GetTempoAttraversamenti(Atleta, Tempi)

      ' Crossings occupy the slot after the finish cell, shown as a deduction.
      If tempoAttraversamenti.TotalSeconds <> 0 Then

        OffsetX = 15 + ((Tempi.NumeroPunzonatureEx + 1) Mod 14) * 13
        OffsetY = CInt(25 + 10 * Math.Ceiling((Tempi.NumeroPunzonatureEx + 2) / 14))

        e.Graphics.DrawString(Impostazioni.Traduzioni("Attraversamenti").ToUpperInvariant, fontI7, If(Impostazioni.StampaColori, Brushes.Green, Brushes.Black), OffsetX, OffsetY)
        e.Graphics.DrawString(String.Format("-{0:D2}:{1:D2}", tempoAttraversamenti.Hours * 60 + tempoAttraversamenti.Minutes, tempoAttraversamenti.Seconds), fontI65N, Brushes.Black, OffsetX + 2, OffsetY + 2.8)

      End If

      ' The status block goes one grid row below the last cell and never lower than 125 mm, so it
      ' stays above the footer at 138 mm.
      OffsetX = 15
      OffsetY += 10
      If OffsetY > 125 Then OffsetY = 125

      Dim stringaErrore As String = GetStringaErrore(Tempi)

      ' Status text is built inline here. Unlike the roll, the missing start or finish text is
      ' printed for the missing-punch and wrong-punch statuses, and the position is added to the
      ' classified text.
      Select Case Situazione
        Case SituazioneType.SituazioneCLA

          Dim posiz As String = ""
          If Not String.IsNullOrEmpty(Posizione) Then
            posiz = String.Format(" ({0})", Posizione)
          End If
          e.Graphics.DrawString(Impostazioni.Traduzioni("Situazione") & ": ", fontI55, Brushes.Black, OffsetX, OffsetY)
          colDD = IIf(Impostazioni.StampaColori, Brushes.Green, Brushes.Black)
          If isLudico Then
            e.Graphics.DrawString(Impostazioni.Traduzioni("Percorso Corretto"), fontB55, colDD, OffsetX, OffsetY + 4)
          ElseIf TimeFinishSquadraBig AndAlso Gara IsNot Nothing AndAlso Gara.ControlloTempoFinish Then
            e.Graphics.DrawString(Impostazioni.Traduzioni("Tempo finish non corretto"), fontB55, colDD, OffsetX, OffsetY + 4)
          Else
            e.Graphics.DrawString(Impostazioni.Traduzioni("CL - Classificato") & posiz, fontB55, colDD, OffsetX, OffsetY + 4)
          End If

        Case SituazioneType.SituazioneMAN

          e.Graphics.DrawString(Impostazioni.Traduzioni("Situazione") & ": ", fontI55, Brushes.Black, OffsetX, OffsetY)
          colDD = IIf(Impostazioni.StampaColori, Brushes.Red, Brushes.Black)
          e.Graphics.DrawString(Impostazioni.Traduzioni("PM - Punzonatura Mancante"), fontB55, colDD, OffsetX, OffsetY + 4)
          If Not String.IsNullOrEmpty(stringaErrore) Then e.Graphics.DrawString(stringaErrore, fontI55, Brushes.Black, 15, OffsetY + 8)

        Case SituazioneType.SituazioneERR

          e.Graphics.DrawString(Impostazioni.Traduzioni("Situazione") & ": ", fontI55, Brushes.Black, OffsetX, OffsetY)
          colDD = IIf(Impostazioni.StampaColori, Brushes.Red, Brushes.Black)
          e.Graphics.DrawString(Impostazioni.Traduzioni("PE - Punzonatura Errata"), fontB55, colDD, OffsetX, OffsetY + 4)
          If Not String.IsNullOrEmpty(stringaErrore) Then e.Graphics.DrawString(stringaErrore, fontI55, Brushes.Black, 15, OffsetY + 8)

      End Select

      ' Course and relay-start warnings go at x 120 mm on the same row as the error text.
      If Gara IsNot Nothing AndAlso Gara.MultiPercorso Then
        If Atleta IsNot Nothing AndAlso String.IsNullOrEmpty(Atleta.Percorso) Then
          colDD = IIf(Impostazioni.StampaColori, Brushes.Red, Brushes.Black)
          e.Graphics.DrawString(Impostazioni.Traduci("MANCA ABBINAMENTO PERCORSO"), fontI5, colDD, 120, OffsetY + 8)
        End If
      End If

      If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Staffetta Then
        If Atleta IsNot Nothing AndAlso Atleta.Frazione > 1 AndAlso Atleta.TempoPartenza.TotalSeconds = 0 AndAlso Not Atleta.StaffettaLancio Then
          colDD = IIf(Impostazioni.StampaColori, Brushes.Red, Brushes.Black)
          e.Graphics.DrawString(Impostazioni.Traduci("TEMPO PARTENZA NON PRESENTE"), fontI5, colDD, 120, OffsetY + 8)
        End If
      End If

      ' Lists the discarded, invalid or missing controls 12 mm below the status label.
      Dim stringaErrPunti As String = GetErroriPunti(Situazione, Atleta, Tempi)
      If Not String.IsNullOrEmpty(stringaErrPunti) Then
        e.Graphics.DrawString(stringaErrPunti, fontI65, Brushes.Black, 15, OffsetY + 12)
      End If

    End If

    ' Pie di pagina
    StampaPieDiPagina(e.Graphics, fontIt9)

    ' StampaBattery shifts x by another 10 mm unless F58 is set, so the block starts at 170 mm on
    ' a normal A5 print.
    If Impostazioni.StampaBatteria Then StampaBattery(e.Graphics, Tempi, 160, 118)
    StampaCompleanno(e.Graphics, Atleta, 118)

    If Impostazioni.UseMsgCustom Then
      StampaMessaggio(e.Graphics, 15, 98, Impostazioni.MsgCustom, Impostazioni.MsgFontSize, Impostazioni.MsgFont, Impostazioni.MsgFontStyle)
    End If

    If Impostazioni.UsaQR Then
      Try
        If QR IsNot Nothing Then
          Dim width As Single = (QR.Width * 25.4F) / QR.HorizontalResolution
          Dim height As Single = (QR.Height * 25.4F) / QR.VerticalResolution
          ' 210 by 148 mm is the A5 sheet in landscape; the code is drawn at half its physical
          ' size, 15 mm in from the right and bottom edges.
          e.Graphics.DrawImage(QR, 210 - width / 2 - 15, 148 - height / 2 - 15, width / 2, height / 2)
        End If
      Catch ex As Exception

      End Try
    End If

  End Sub

  ''' <summary>
  ''' Lists every enabled read: a sequence number, the card number, the final time and the status,
  ''' in Courier New so the columns line up. Reads with no status and no finish punch are marked
  ''' "MAN" on the shared objects in FileGara.Dati, so the change outlives the print. All rows go on
  ''' one page, 3 mm apart.
  ''' </summary>
  Private Sub OnClassificaMini(sender As Object, e As PrintPageEventArgs)

    Dim allSquadre As New List(Of DatiSITempi)
    For Each s In FileGara.Dati
      If Not s.Disable Then

        If String.IsNullOrEmpty(s.Stato) Then
          If s.MancaFinish Then s.Stato = "MAN"
        End If

        allSquadre.Add(s)
      End If
    Next

    ' Ordering is whatever OrdinaSITEmpi defines; the sequence numbers follow that order.
    allSquadre.Sort(New OrdinaSITEmpi)

    e.Graphics.PageUnit = GraphicsUnit.Millimeter
    Dim fontN = New Font("Courier New", 2.82F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim offsetY As Integer = 5
    Dim num As Integer = 1
    For Each s In allSquadre
      e.Graphics.DrawString(String.Format("{0:D3}", num), fontN, System.Drawing.Brushes.Black, 5, offsetY)
      e.Graphics.DrawString(String.Format("{0}", s.Callero), fontN, System.Drawing.Brushes.Black, 12, offsetY)
      e.Graphics.DrawString(Utils.Instance.TsToString(s.TempoFinale), fontN, System.Drawing.Brushes.Black, 27, offsetY)
      e.Graphics.DrawString(s.Stato, fontN, System.Drawing.Brushes.Black, 46, offsetY)
      offsetY += 3
      num += 1
    Next

  End Sub

#Region " FUNZIONI per i Tempi "

  ''' <summary>
  ''' Fills the athlete's split arrays from the extended punch list. The start punch source follows
  ''' race options in priority order: start control, second start, third start, first punch, then
  ''' the card's own start. Example: race start 9:00 and card start 14:30, normalised to 2:30, is
  ''' below 9:00, so 12 hours are added and the offset is 5:30.
  ''' </summary>
  Private Sub CaricaSITempi(atleta As DatiAtleta, tempi As DatiSITempi, ByRef TempoPartenzaGara As TimeSpan)

    If atleta Is Nothing Then Exit Sub

    atleta.ResetPuntiSplit()

    Dim Appo As TimeSpan
    If Gara.UsaPuntoStart Then
      atleta.TempoPartenzaSportIdent = GetFormato12(GetTempo(tempi, Gara.PuntoStart))
    ElseIf Gara.UsaStart2 Then
      atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenza2)
    ElseIf Gara.UsaStart3 Then
      atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenza3)
    ElseIf Gara.UsaPrimoPuntoStart AndAlso tempi.NumeroPunzonature > 0 Then
      atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoSplit(0))
    Else
      atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenzaSportident)
    End If

    ' La partenza è prima della mezzanotte, quindi:
    If Gara.TipoTempoPartenza = TypePartenza.Sportident OrElse (Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia And Not tempi.MancaStart) Then
      Appo = atleta.TempoPartenzaSportIdent
      If Appo < TempoPartenzaGara Then Appo += New TimeSpan(12, 0, 0)
      atleta.TempoPartenza = Appo - TempoPartenzaGara
    End If

    For i = 0 To tempi.NumeroPunzonatureEx - 1

      atleta.CodicePunto(i) = tempi.CodicePuntoEx(i)
      ' Each split is measured from the athlete's absolute start (race start plus offset), which
      ' is why TempoPartenza must be set before this loop.
      atleta.TempoSplit(i) = CalcolaIntermedio(tempi.TempoSplitEx(i), TempoPartenzaGara, atleta.TempoPartenza)

    Next i

    ' Set last; a card with no punches leaves it at zero, so the page handlers reload the data on
    ' every print.
    atleta.NumeroPunti = tempi.NumeroPunzonatureEx

  End Sub


  ' Dall'atleta
  Private Function CategoriaLudica(atleta As DatiAtleta) As Boolean
    If atleta Is Nothing Then Return False
    Dim cat As DatiCategoria = Gara.GetCategoria(atleta.Categoria)
    If cat Is Nothing Then Return False
    Return cat.Ludico
  End Function

#End Region


  ''' <summary>
  ''' Roll header: an optional 36 by 9 mm logo that moves the cursor down 11 mm, then the title and,
  ''' when a race exists, the description and the date with the month name in the current culture.
  ''' If drawing the logo fails, the cursor is not advanced for it.
  ''' </summary>
  Private Sub StampaIntestazioneMini(g As Graphics, gara As DatiGara, logo As Image, ByRef offsetY As Single)
    Dim ColBase As Integer = If(F58, 2, 5)
    ' Rettangolo Atleta - ARIAL
    Try
      If logo IsNot Nothing Then
        g.DrawImage(logo, 5, 5, 36, 9)
        offsetY += 11
      End If
    Catch ex As Exception

    End Try
    Dim fontI5 As Font = New Font("Arial", 3.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontI6 As Font = New Font("Arial", CType(IIf(F58, 2.82, 3.17), Single), FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontB6 As Font = New Font("Arial", CType(IIf(F58, 2, 3.17), Single), FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontIt6 As Font = New Font("Arial", 2.82F, FontStyle.Italic, GraphicsUnit.Millimeter)

    Dim str As String = My.Forms.FrmMain.Impostazioni.Traduci("INTERTEMPI")
    g.DrawString(str, fontI5, Brushes.Black, ColBase, offsetY)
    offsetY += 3.7

    If gara IsNot Nothing Then
      g.DrawString(gara.DescrizioneGara, fontB6, Brushes.Black, ColBase, offsetY)
      offsetY += 3.5
      str = String.Format("{0}: {1}", My.Forms.FrmMain.Impostazioni.Traduci("Data"), String.Format("{0:dd MMMM yyyy}", gara.DataGara))
      g.DrawString(str, fontIt6, Brushes.Black, ColBase, offsetY)
      offsetY += 3.3
    End If
  End Sub


  ''' <summary>
  ''' A5 header at fixed millimetre positions: a rule at 21 mm from x 10 to 200, with the print
  ''' timestamp right-aligned to end at 198 mm by measuring its width; the logo goes at the top
  ''' right.
  ''' </summary>
  Public Sub StampaIntestazione(g As Graphics, gara As DatiGara, logo As Image)

    ' Rettangolo Atleta - ARIAL
    Dim fontI5 As Font = New Font("Arial", 3.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontI65 As Font = New Font("Arial", 4.23F, FontStyle.Bold, GraphicsUnit.Millimeter)
    Dim fontI7 As Font = New Font("Arial", 2.46F, FontStyle.Regular, GraphicsUnit.Millimeter)
    Dim fontIt9 As Font = New Font("Arial", 1.76F, FontStyle.Italic, GraphicsUnit.Millimeter)

    Dim str As String = My.Forms.FrmMain.Impostazioni.Traduci("INTERTEMPI")
    g.DrawString(str, fontI5, Brushes.Black, 10, 10)

    If gara IsNot Nothing Then
      g.DrawString(gara.DescrizioneGara, fontI65, IIf(My.Forms.FrmMain.Impostazioni.StampaColori, Brushes.Blue, Brushes.Black), 10, 13)
      str = String.Format("{0}: {1}", My.Forms.FrmMain.Impostazioni.Traduci("Data"), String.Format("{0:dd MMMM yyyy}", gara.DataGara))
      g.DrawString(str, fontI7, Brushes.Black, 10, 18)
    End If
    Dim pen As New Pen(Color.Black, 0.2F)
    g.DrawLine(pen, 10, 21, 200, 21)

    str = String.Format("{0}: {1}", My.Forms.FrmMain.Impostazioni.Traduci("Stampa"), Now.ToString("G"))
    Dim mis As SizeF = g.MeasureString(str, fontIt9)
    g.DrawString(str, fontIt9, Brushes.Black, 198 - mis.Width, 21.2F)

    Try
      If logo IsNot Nothing Then g.DrawImage(logo, 160, 10, 36, 9)
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Recomputes Atleta.TempoPartenza as the start punch time minus the race start. It does nothing
  ''' without a race file or race, for grid starts, and for mixed grid starts with no start punch.
  ''' Example: race start 9:00 and start punch 9:05:30 give 0:05:30; results of 12 hours or more
  ''' lose 12 hours.
  ''' </summary>
  Private Sub UpdatePartenza(tempi As DatiSITempi, atleta As DatiAtleta, tempoPartenzaGara As TimeSpan)

    If Not FileGara.UsaFileObterex Then Exit Sub
    If Gara Is Nothing Then Exit Sub
    If Gara.TipoTempoPartenza = TypePartenza.Griglia Then Exit Sub
    If Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia AndAlso tempi.MancaStart Then Exit Sub

    Dim tempoPartenza As TimeSpan = tempi.TempoPartenzaSportident
    If Gara IsNot Nothing Then

      If Gara.UsaPuntoStart Then
        tempoPartenza = GetTempo(tempi, Gara.PuntoStart)
      ElseIf Gara.UsaStart2 Then
        tempoPartenza = tempi.TempoPartenza2
      ElseIf Gara.UsaStart3 Then
        tempoPartenza = tempi.TempoPartenza3
      ElseIf Gara.UsaPrimoPuntoStart AndAlso tempi.NumeroPunzonature > 0 Then
        tempoPartenza = tempi.TempoSplit(0)
      End If

    End If

    ' La partenza è prima della mezzanotte, quindi:
    If tempoPartenza < Gara.TempoPartenzaSportIdent Then tempoPartenza = New TimeSpan(tempoPartenza.Hours + 12, tempoPartenza.Minutes, tempoPartenza.Seconds)

    If atleta IsNot Nothing Then
      atleta.TempoPartenza = tempoPartenza - tempoPartenzaGara
      If atleta.TempoPartenza.Hours >= 12 Then atleta.TempoPartenza -= New TimeSpan(12, 0, 0)
    End If

  End Sub

  ''' <summary>
  ''' Removes one character at a time from the right, measuring again each time, until the drawn
  ''' width fits lunghezza millimetres; a string that already fits is returned unchanged.
  ''' </summary>
  Private Function TroncaStringa(g As Graphics, font As Font, strTemp As String, lunghezza As Single) As String

    Dim lastChar As Integer = Len(strTemp)
    Dim testa As SizeF = g.MeasureString(strTemp, font)

    While testa.Width > lunghezza
      lastChar = lastChar - 1
      strTemp = Left(strTemp, lastChar)
      testa = g.MeasureString(strTemp, font)
    End While

    Return Left(strTemp, lastChar)

  End Function

  ''' <summary>
  ''' Returns the finish time as an offset from the race start, or "--:--:--" when there is no
  ''' finish punch. The source follows race options: finish control, second finish, third finish,
  ''' last punch, else the card finish. Example: race start 9:00 and arrival 13:15:20 read as
  ''' 1:15:20 gets 12 hours added, giving 4:15:20.
  ''' </summary>
  Private Function GetTempoArrivo(tempoPartenzaGara As TimeSpan, tempi As DatiSITempi) As String

    If tempi.MancaFinish Then
      Return "--:--:--"
    End If

    Dim TempoArrivo As TimeSpan = GetFormato12(tempi.TempoArrivoSportIdent)
    If Gara IsNot Nothing Then

      If Gara.UsaPuntoFinish Then
        TempoArrivo = GetTempo(tempi, Gara.PuntoFinish)
      ElseIf Gara.UsaFinish2 Then
        TempoArrivo = GetFormato12(tempi.TempoArrivo2)
      ElseIf Gara.UsaFinish3 Then
        TempoArrivo = GetFormato12(tempi.TempoArrivo3)
      ElseIf Gara.UsaUltimoPuntoFinish AndAlso tempi.NumeroPunzonature > 0 Then
        TempoArrivo = tempi.TempoSplit(tempi.NumeroPunzonature - 1)
      End If

    End If

    ' Arrivo prima della mezzanotte, quindi:
    If TempoArrivo < tempoPartenzaGara Then TempoArrivo = TempoArrivo.Add(New TimeSpan(12, 0, 0))

    Dim TempoFinale As TimeSpan = TempoArrivo - tempoPartenzaGara
    Return Utils.Instance.TsToString(TempoFinale, TempoFinale.Milliseconds <> 0)

  End Function

  Private Sub StampaPieDiPaginaMini(g As Graphics, ByRef offsetY As Single, fontN6 As Font, fontI7 As Font)

    'Rettangolo Pie di Pagina - ARIAL

    g.DrawString("Stampa: " & Now.ToString("G"), fontN6, Brushes.Black, If(F58, 2, 5), offsetY)
    offsetY += ROW_H

    If F58 Then
      g.DrawString("Obterex Reader 4.2.3", fontI7, Brushes.Black, 2, offsetY)
      offsetY += ROW_H
      g.DrawString(COPYRIGHT2(), fontI7, Brushes.Black, 12, offsetY)
    Else
      g.DrawString("Obterex Reader 4.2.3" & COPYRIGHT2(), fontI7, Brushes.Black, If(F58, 2, 5), offsetY)
    End If

    offsetY += ROW_H
    g.DrawString("http://www.timing-vendor.example", fontI7, Brushes.Black, If(F58, 22, 5), offsetY)
    offsetY += ROW_H


  End Sub

  ''' <summary>
  ''' Single-line A5 footer at a fixed 138 mm.
  ''' </summary>
  Public Sub StampaPieDiPagina(g As Graphics, fontI7 As Font)

    'Rettangolo Pie di Pagina - ARIAL
    g.DrawString("Obterex Reader 4.2.3" & COPYRIGHT2() & "   http://www.timing-vendor.example", fontI7, Brushes.Black, 15, 138)

  End Sub


  ''' <summary>
  ''' Draws a gift image and a greeting only when the birth day and month match today, the birth
  ''' year is not the current year, and the date is not 1 January. The cursor moves 15 mm only when
  ''' drawing succeeds.
  ''' </summary>
  Private Sub StampaCompleanno(g As Graphics, atleta As DatiAtleta, ByRef offsetY As Single)

    If atleta Is Nothing Then Exit Sub
    Dim adesso As DateTime = DateTime.Now
    If atleta.Data.Year = adesso.Year Then Exit Sub ' Ha meno di un anno.
    If atleta.Data.Day <> adesso.Day Then Exit Sub
    If atleta.Data.Month <> adesso.Month Then Exit Sub
    If atleta.Data.Day = 1 AndAlso atleta.Data.Month = 1 Then Exit Sub
    Try

      Dim img As Image = ImgLib.GetResImage(GetType(FrmMain).Assembly, "Obterex.CReader.Regalo.png")
      g.DrawImage(img, 5, offsetY, 15, 15)

      Dim font As New Font("Arial", 5.29F, FontStyle.Regular, GraphicsUnit.Millimeter)
      g.DrawString(My.Forms.FrmMain.Impostazioni.Traduci("Buon Compleanno!"), font, Brushes.Black, 20, offsetY + 5)
      offsetY += 15
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Battery block: skipped with no card data or a non-positive voltage. It draws the level image
  ''' chosen by the level's numeric value, the voltage and date, then a low-battery warning or the
  ''' age check, and advances offsetY by 10 mm plus any warning row. Drawing errors are swallowed.
  ''' </summary>
  Private Sub StampaBattery(g As Graphics, tempi As DatiSITempi, offsetX As Single, ByRef offsetY As Single)

    If tempi Is Nothing Then Exit Sub
    If tempi.BatteryVolt <= 0 Then Exit Sub
    If Not F58 Then offsetX += 10
    Dim sval As SiacBattery = Utils.Instance.GetSiacBattery(tempi.BatteryVolt)
    Try
      Dim image As Image = ImgLib.GetResImage(GetType(FrmMain).Assembly, String.Format("Obterex.CReader.Battery{0}.png", CInt(sval)))
      g.DrawImage(image, offsetX + 20, offsetY, 12, (12 * 0.55F))

      Dim font As New Font("Arial", 4, FontStyle.Regular, GraphicsUnit.Millimeter)
      g.DrawString("SIAC", font, Brushes.Black, offsetX, offsetY)

      font = New Font("Arial", 2, FontStyle.Italic, GraphicsUnit.Millimeter)
      g.DrawString(String.Format("{0}V {1}", tempi.BatteryVolt, Utils.Instance.FormatBatteryDate(tempi.BatteryDate)), font, Brushes.Black, offsetX, offsetY + 4.2)

      ' Aggiunta del 22/7/2019
      If CInt(sval) <= 1 Then ' Batteria in esaurimento o quasi scarica!
        offsetY += 8
        font = New Font("Arial", 2.8, FontStyle.Bold, GraphicsUnit.Millimeter)
        Dim txt As String = ""
        If sval = SiacBattery.Low Then
          txt = "BATTERIA SCARICA DA SOSTITUIRE!"
        ElseIf sval = SiacBattery.Medium Then
          txt = "BATTERIA IN ESAURIMENTO"
        End If

        g.DrawString(My.Forms.FrmMain.Impostazioni.Traduci(txt), font, Brushes.Black, offsetX, offsetY)
      Else
        ' Controllo sulla data della batteria.
        CheckBatteryDate(g, tempi, offsetX, offsetY)
      End If

      offsetY += 10

    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Suggests battery replacement by age: a converted year of 2000 or earlier is ignored; older
  ''' than four years gives the four-year message, otherwise older than three years gives the
  ''' three-year one, so at most one line is printed.
  ''' </summary>
  Private Sub CheckBatteryDate(g As Graphics, tempi As DatiSITempi, offsetX As Single, ByRef offsetY As Single)
    Dim dateCreazione As DateTime = ConvertBatteryDate(tempi.BatteryDate)
    If dateCreazione.Year <= 2000 Then Exit Sub
    Dim data4Anni As DateTime = dateCreazione.AddYears(4)
    ' Se la data "data4Anni" è minore della data attuale:
    If data4Anni < DateTime.Now Then
      offsetY += 8
      Dim font As New Font("Arial", 2.2, FontStyle.Bold, GraphicsUnit.Millimeter)
      g.DrawString(My.Forms.FrmMain.Impostazioni.Traduci("CONSIGLIATA SOSTITUZIONE BATTERIA (> 4 ANNI)"), font, Brushes.Black, offsetX, offsetY)
    Else
      Dim data3Anni As DateTime = dateCreazione.AddYears(3)
      If data3Anni < DateTime.Now Then
        offsetY += 8
        Dim font As New Font("Arial", 2.2, FontStyle.Bold, GraphicsUnit.Millimeter)
        g.DrawString(My.Forms.FrmMain.Impostazioni.Traduci("CONSIGLIATA SOSTITUZIONE BATTERIA (> 3 ANNI)"), font, Brushes.Black, offsetX, offsetY)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Custom message: a ROW_H step rounded to whole millimetres, then the text with its point size
  ''' turned into millimetres (12 pt times 0.352778 is about 4.23 mm), then the measured height,
  ''' also rounded.
  ''' </summary>
  Private Sub StampaMessaggio(g As Graphics, x As Integer, ByRef offsetY As Single, text As String, size As Single, fontname As String, style As FontStyle)

    offsetY += CInt(ROW_H)

    Dim font As New Font(fontname, size * 0.352778, style, GraphicsUnit.Millimeter)
    g.DrawString(text, font, Brushes.Black, x, offsetY)
    Dim mis As SizeF = g.MeasureString(text, font)
    offsetY += CInt(mis.Height)

  End Sub


  ''' <summary>
  ''' Split time of a punch measured from the athlete's absolute start, both on the 12-hour clock.
  ''' Example: race start 9:00 and offset 0:10 give 9:10; a punch at 13:05 becomes 1:05, is below
  ''' 9:10, gets 12 hours added and yields 3:55.
  ''' </summary>
  Private Function CalcolaIntermedio(Tempo As TimeSpan, PartenzaGara As TimeSpan, ByRef PartenzaAtleta As TimeSpan) As TimeSpan
    Dim App As TimeSpan = PartenzaGara + PartenzaAtleta

    App = GetFormato12(App)
    Tempo = GetFormato12(Tempo)

    If App > Tempo Then Tempo += New TimeSpan(12, 0, 0)

    Return Tempo - App
  End Function


  ''' <summary>
  ''' Reduces times of 12 hours or more by 12, keeping milliseconds, so 14:30:05.2 becomes
  ''' 2:30:05.2. Only the hour component is compared, and the days are set to zero in that branch.
  ''' </summary>
  Private Function GetFormato12(ByRef tempo As TimeSpan) As TimeSpan

    Return If(12 <= tempo.Hours, New TimeSpan(0, tempo.Hours - 12, tempo.Minutes, tempo.Seconds, tempo.Milliseconds), tempo)

  End Function

  ''' <summary>
  ''' Total neutralised crossing time for the athlete's course, each crossing capped at its
  ''' TempoMax. Trail races count every crossing; others count only those ContieneAttraversamento
  ''' matches. Example: measured 3:00 and 8:00 with a 5:00 cap each give 8:00. It is zero with no
  ''' athlete, race or course.
  ''' </summary>
  Private Function GetTempoAttraversamenti(atleta As DatiAtleta, tempi As DatiSITempi) As TimeSpan

    Dim tempoTotale As New TimeSpan(0, 0, 0)
    If atleta Is Nothing Then Return tempoTotale
    If Gara Is Nothing Then Return tempoTotale
    Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
    If percorso Is Nothing Then Return tempoTotale

    For Each att As DatiAttraversamento In Gara.Attraversamenti
      If Gara.TipoGara = TypeGara.Trail OrElse ContieneAttraversamento(att, percorso) Then
        Dim tempo As TimeSpan = TempoAttraversamento(att, tempi)
        If tempo < att.TempoMax Then
          tempoTotale += tempo
        Else
          tempoTotale += att.TempoMax
        End If
      End If
    Next

    Return tempoTotale

  End Function


  ''' <summary>
  ''' Progressive time of one punch from the athlete's start (race start plus offset), both on the
  ''' 12-hour clock; ex selects the extended punch arrays. The local named tempoArrivo holds that
  ''' start.
  ''' </summary>
  Private Function GetSITime(ByRef tempoPartenzaGara As TimeSpan, tempi As DatiSITempi, atleta As DatiAtleta, indexPunto As Integer, Optional ex As Boolean = False) As TimeSpan

    Dim tempoArrivo As TimeSpan
    Dim TempoPartenzaAtleta As TimeSpan = tempoPartenzaGara + atleta.TempoPartenza

    tempoArrivo = GetFormato12(TempoPartenzaAtleta)
    Dim tempoSplit As TimeSpan = If(ex, GetFormato12(tempi.TempoSplitEx(indexPunto)), GetFormato12(tempi.TempoSplit(indexPunto)))

    If tempoArrivo > tempoSplit Then tempoSplit = tempoSplit.Add(New TimeSpan(12, 0, 0))

    Return tempoSplit - tempoArrivo
  End Function

  ''' <summary>
  ''' Same as GetSITime without an athlete: the punch time minus the card's own start, with the
  ''' 12-hour wrap.
  ''' </summary>
  Private Function GetSITimeSenzaGara(tempi As DatiSITempi, indexPunto As Integer) As TimeSpan

    Dim TempoPartenzaAtleta As TimeSpan = GetFormato12(tempi.TempoPartenzaSportident)
    Dim tempoSplit As TimeSpan = GetFormato12(tempi.TempoSplitEx(indexPunto))
    If TempoPartenzaAtleta > tempoSplit Then tempoSplit = tempoSplit.Add(New TimeSpan(12, 0, 0))

    Return tempoSplit - TempoPartenzaAtleta

  End Function

  ''' <summary>
  ''' Builds text such as " - Manca Finish - Manca Start"; each part appears only when the race uses
  ''' punched timing for that end and the card lacks the punch. It is empty with no race.
  ''' </summary>
  Private Function GetStringaErrore(tempi As DatiSITempi) As String

    Dim stringaErrore As String = ""
    If Gara IsNot Nothing Then

      If Gara.TipoTempoFine = TypeTempoFine.SportIdent AndAlso tempi.MancaFinish Then
        stringaErrore &= " - " & LM.T("Manca Finish")
      End If

      If Gara.TipoTempoPartenza = TypePartenza.Sportident AndAlso tempi.MancaStart Then
        stringaErrore &= " - " & LM.T("Manca Start")
      End If

    End If
    Return stringaErrore

  End Function

  ''' <summary>
  ''' Selects on the Situazione field; both callers pass that same field as the first argument. For
  ''' a classified status, recreational wins over the finish check, which applies only when the race
  ''' enables ControlloTempoFinish; any other status gives an empty string.
  ''' </summary>
  Private Function GetTestoSituazione(situazuione As SituazioneType, ludico As Boolean, controlloFinish As Boolean) As String

    Select Case Situazione
      Case SituazioneType.SituazioneCLA

        Dim posiz As String = ""
        If Not String.IsNullOrEmpty(Posizione) Then
          posiz = String.Format(" ({0})", Posizione)
        End If

        If ludico Then
          Return Impostazioni.Traduzioni("Percorso Corretto")
        ElseIf controlloFinish AndAlso Gara IsNot Nothing AndAlso Gara.ControlloTempoFinish Then
          Return Impostazioni.Traduzioni("Tempo finish non corretto")
        Else
          Return Impostazioni.Traduzioni("CL - Classificato") & posiz
        End If

      Case SituazioneType.SituazioneMAN
        Return Impostazioni.Traduzioni("PM - Punzonatura Mancante")

      Case SituazioneType.SituazioneERR
        Return Impostazioni.Traduzioni("PE - Punzonatura Errata")
    End Select

    Return ""
  End Function

  ''' <summary>
  ''' Describes control errors for normal and relay races only, and returns an empty string
  ''' otherwise or without an athlete or course. It first copies the card's plain punch list into
  ''' the athlete, replacing the extended data loaded earlier. Classified reads list the discarded
  ''' controls; wrong-punch and missing-punch reads list the invalid and then the missing codes.
  ''' </summary>
  Private Function GetErroriPunti(situazione As SituazioneType, atleta As DatiAtleta, tempi As DatiSITempi) As String

    If Gara Is Nothing Then Return ""
    If Not (Gara.TipoGara = TypeGara.Normale OrElse Gara.TipoGara = TypeGara.Staffetta) Then Return ""
    If atleta Is Nothing Then Return ""

    Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
    If percorso Is Nothing Then Return ""

    ' Carico i punti dell'atleta per gestire gli errori!

    For i = 0 To tempi.NumeroPunzonature - 1
      atleta.CodicePunto(i) = tempi.CodicePunto(i)
    Next i

    atleta.NumeroPunti = tempi.NumeroPunzonature


    Select Case situazione

      Case SituazioneType.SituazioneCLA

        Dim listaPuntiErrati As List(Of Integer) = Gara.PuntiErrati(atleta, percorso)
        Return Gara.MessaggioPunti(listaPuntiErrati, Impostazioni.Traduci("Scartati"))

      Case SituazioneType.SituazioneERR

        Dim ErrSeq As Boolean = True
        Return GetListaPuntiErroriMessage(tempi)

      Case SituazioneType.SituazioneMAN

        Dim ManPunti As Boolean = True
        Return GetListaPuntiErroriMessage(tempi)

    End Select

    Return ""
  End Function

  ''' <summary>
  ''' Invalid codes come first, followed by two spaces, then the missing codes; each part appears
  ''' only when its list is not empty.
  ''' </summary>
  Private Function GetListaPuntiErroriMessage(tempi As DatiSITempi) As String

    Dim ret As String = ""
    Dim listaErr As List(Of Integer) = GetListaPuntiErrori(tempi, TypeSequenza.Invalid)
    If listaErr.Count > 0 Then
      ret = Gara.MessaggioPunti(listaErr, Impostazioni.Traduzioni("Sequenza non valida"))
      ret &= "  "
    End If

    listaErr = GetListaPuntiErrori(tempi, TypeSequenza.Missing)
    If listaErr.Count > 0 Then
      ret &= Gara.MessaggioPunti(listaErr, Impostazioni.Traduzioni("Manca"))
      ret &= " "
    End If

    Return ret

  End Function

  ''' <summary>
  ''' Collects the codes whose sequence state equals type, in card order, keeping duplicates.
  ''' </summary>
  Private Function GetListaPuntiErrori(tempi As DatiSITempi, type As TypeSequenza) As List(Of Integer)
    Dim lista As New List(Of Integer)
    For ind = 0 To tempi.NumeroPunzonatureEx - 1
      If tempi.StatoSequenzaEx(ind) = type Then lista.Add(tempi.CodicePuntoEx(ind))
    Next
    Return lista
  End Function

  ''' <summary>
  ''' Returns True when there is nothing to compare against (no athlete, race or course). Both
  ''' length checks run before the race-type switch, so an index at or beyond the course length is
  ''' False even in Score races. Example: course 31,32,33 with punches 31,33 at index 1: normal
  ''' races compare 33 with 32 and return False, while score races find 33 in the course and return
  ''' True.
  ''' </summary>
  Private Function VerificaPunto(indexPunto As Integer, tempi As DatiSITempi, atleta As DatiAtleta) As Boolean

    If atleta Is Nothing Then Return True
    If Gara Is Nothing Then Return True
    Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
    If percorso Is Nothing Then Return True

    If tempi.CodicePuntoEx.Length <= indexPunto Then Return False
    If percorso.SequenzaPunti.Length <= indexPunto Then Return False
    Select Case Gara.TipoGara
      Case TypeGara.Normale, TypeGara.Staffetta
        Return (tempi.CodicePuntoEx(indexPunto) = percorso.SequenzaPunti(indexPunto))

      Case TypeGara.Score, TypeGara.SequenzaLibera
        Dim codicePunto As Integer = tempi.CodicePuntoEx(indexPunto)
        For idx As Integer = 0 To percorso.NumeroPunti - 1
          If percorso.SequenzaPunti(idx) = codicePunto Then Return True
        Next
        Return False

      Case Else
        Return True
    End Select

  End Function

  ''' <summary>
  ''' Card start time as an offset from the race start, or "--:--:--" when there is no start punch;
  ''' same 12-hour wrap as GetTempoArrivo.
  ''' </summary>
  Private Function GetTempoPartenzaSenzaGara(tempoPartenzaGara As TimeSpan, tempi As DatiSITempi) As String

    If tempi.MancaStart Then Return "--:--:--"
    Dim TempoPartenza As TimeSpan = GetFormato12(tempi.TempoPartenzaSportident)
    If TempoPartenza < tempoPartenzaGara Then TempoPartenza = TempoPartenza.Add(New TimeSpan(12, 0, 0))
    Dim TempoFinale As TimeSpan = TempoPartenza - tempoPartenzaGara
    Return Utils.Instance.TsToString(TempoFinale, TempoFinale.Milliseconds <> 0)
  End Function

  ''' <summary>
  ''' Elapsed race time: arrival (chosen by the same priority as GetTempoArrivo) minus the athlete's
  ''' absolute start. Unlike GetTempoArrivo it does not check MancaFinish. Example: race start 10:00
  ''' and offset 3:00 give 13:00, reduced to 1:00; arrival 14:20 becomes 2:20, so the result is
  ''' 1:20.
  ''' </summary>
  Private Function GetFinalTime(ByRef tempoPartenzaGara As TimeSpan, atleta As DatiAtleta, tempi As DatiSITempi) As TimeSpan

    Dim PartenzaAtleta As TimeSpan = tempoPartenzaGara + atleta.TempoPartenza
    Dim ArrivoAtleta As TimeSpan = tempi.TempoArrivoSportIdent
    If Gara IsNot Nothing Then

      If Gara.UsaPuntoFinish Then
        ArrivoAtleta = GetTempo(tempi, Gara.PuntoFinish)
      ElseIf Gara.UsaFinish2 Then
        ArrivoAtleta = tempi.TempoArrivo2
      ElseIf Gara.UsaFinish3 Then
        ArrivoAtleta = tempi.TempoArrivo3
      ElseIf Gara.UsaUltimoPuntoFinish AndAlso tempi.NumeroPunzonature > 0 Then
        ArrivoAtleta = tempi.TempoSplit(tempi.NumeroPunzonature - 1)
      End If

    End If

    ' Arrivo prima della mezzanotte, quindi:

    If PartenzaAtleta.Hours >= 12 Then

      PartenzaAtleta = PartenzaAtleta - New TimeSpan(12, 0, 0)

    End If

    Dim ArrivoFormatoGiusto As TimeSpan = GetFormato12(ArrivoAtleta)

    If ArrivoFormatoGiusto < PartenzaAtleta Then

      ArrivoFormatoGiusto += New TimeSpan(12, 0, 0)

    End If

    Return ArrivoFormatoGiusto - PartenzaAtleta

  End Function

  ''' <summary>
  ''' Elapsed time from card data only: zero when there is no finish punch; the file's race start
  ''' replaces the missing start; the arrival gets 12 hours added when it falls before the start.
  ''' </summary>
  Private Function GetFinalTimeSenzaGara(tempi As DatiSITempi) As TimeSpan

    If tempi.MancaFinish Then
      Return New TimeSpan(0, 0, 0)
    End If
    Dim PartenzaAtleta As TimeSpan
    If tempi.MancaStart Then
      PartenzaAtleta = FileGara.TempoPartenza
    Else
      PartenzaAtleta = tempi.TempoPartenzaSportident
    End If
    PartenzaAtleta = GetFormato12(PartenzaAtleta)
    Dim ArrivoAtleta As TimeSpan = GetFormato12(tempi.TempoArrivoSportIdent)
    If ArrivoAtleta < PartenzaAtleta Then

      ArrivoAtleta += New TimeSpan(12, 0, 0)

    End If

    Dim TempoFinale As TimeSpan = ArrivoAtleta - PartenzaAtleta

    Return TempoFinale
  End Function

  ''' <summary>
  ''' Decides whether a crossing applies to a course. In AnnullaTratta mode each control only has to
  ''' reach its Passaggio-th occurrence anywhere; the start-anchored case needs only the second
  ''' control and the finish-anchored case only the first. Otherwise the course must begin with the
  ''' second control, end with the first, or contain the pair first→second adjacently for the
  ''' Passaggio-th time. Example: course 31,40,31,40 with Passaggio 2 matches at the second pair.
  ''' </summary>
  Private Function ContieneAttraversamento(att As DatiAttraversamento, percorso As DatiPercorso) As Boolean

    If att.AnnullaTratta Then
      ' ----------------------------------------------------------------------------------------------------
      ' ANNULLA TRATTA
      ' ----------------------------------------------------------------------------------------------------
      Dim p1 As Boolean = False
      Dim p2 As Boolean = False
      Dim numP1 As Integer = 0
      Dim numP2 As Integer = 0
      For idx As Integer = 0 To percorso.NumeroPunti - 1
        If percorso.SequenzaPunti(idx) = att.Punto1Ex Then
          numP1 += 1
          If numP1 = att.Passaggio Then p1 = True
        End If
        If percorso.SequenzaPunti(idx) = att.Punto2Ex Then
          numP2 += 1
          If numP2 = att.Passaggio Then p2 = True
        End If
      Next
      If att.Punto1Start Then
        Return p2
      ElseIf att.Punto2Finish Then
        Return p1
      Else
        Return p1 And p2
      End If
    Else
      ' ----------------------------------------------------------------------------------------------------
      ' NON ANNULLA TRATTA
      ' ----------------------------------------------------------------------------------------------------
      If att.Punto1Start Then
        ' Parte dal punto2
        If (percorso.NumeroPunti > 0) AndAlso (percorso.SequenzaPunti(0) = att.Punto2Ex) Then Return True
        Return False
      ElseIf att.Punto2Finish Then
        ' Finisce al punto1
        If (percorso.NumeroPunti > 0) AndAlso (percorso.SequenzaPunti(percorso.NumeroPunti - 1) = att.Punto1Ex) Then Return True
        Return False
      Else
        'A-B passa B "nCount" volte
        Dim nPaaaage As Integer = 0
        For idx As Integer = 0 To percorso.NumeroPunti - 1
          If percorso.SequenzaPunti(idx) = att.Punto1Ex Then
            If idx + 1 < percorso.NumeroPunti AndAlso percorso.SequenzaPunti(idx + 1) = att.Punto2Ex Then
              nPaaaage += 1
              If nPaaaage = att.Passaggio Then Return True
            End If
          End If
        Next
        Return False
      End If
    End If
  End Function

  ''' <summary>
  ''' Dispatches on AnnullaTratta, mirroring the two modes of ContieneAttraversamento.
  ''' </summary>
  Private Function TempoAttraversamento(att As DatiAttraversamento, tempi As DatiSITempi) As TimeSpan

    If att.AnnullaTratta Then
      ' ----------------------------------------------------------------------------------------------------
      ' ANNULLA TRATTA
      ' ----------------------------------------------------------------------------------------------------
      Return TempoAttraversamentoAT(att, tempi)

    Else
      ' ----------------------------------------------------------------------------------------------------
      ' NON ANNULLA TRATTA
      ' ----------------------------------------------------------------------------------------------------

      Return TempoAttraversamentoNT(att, tempi)
    End If
  End Function

  ''' <summary>
  ''' Finds the Passaggio-th occurrence of each control independently in the extended punches; once
  ''' an index is found, that control stops counting. A start-anchored crossing takes the second
  ''' control's split, a finish-anchored one the final time minus the first control's split;
  ''' otherwise it takes the difference of the two splits, or zero when either control is not found.
  ''' </summary>
  Private Function TempoAttraversamentoAT(att As DatiAttraversamento, tempi As DatiSITempi) As TimeSpan
    Dim indicePunto1 As Integer = -1
    Dim indicePunto2 As Integer = -1
    Dim nP1 As Integer = 0
    Dim nP2 As Integer = 0

    For idx As Integer = 0 To tempi.NumeroPunzonatureEx - 1
      If tempi.CodicePuntoEx(idx) = att.Punto1Ex AndAlso indicePunto1 < 0 Then
        nP1 += 1
        If nP1 = att.Passaggio Then indicePunto1 = idx
      End If
      If tempi.CodicePuntoEx(idx) = att.Punto2Ex AndAlso indicePunto2 < 0 Then
        nP2 += 1
        If nP2 = att.Passaggio Then indicePunto2 = idx
      End If
    Next

    If att.Punto1Start AndAlso indicePunto2 >= 0 Then
      Return tempi.TempoSplitEx(indicePunto2)
    ElseIf att.Punto2Finish AndAlso indicePunto1 >= 0 Then
      Return tempi.TempoFinale - tempi.TempoSplitEx(indicePunto1)
    ElseIf (indicePunto1 >= 0) AndAlso (indicePunto2 >= 0) Then
      Return tempi.TempoSplitEx(indicePunto2) - tempi.TempoSplitEx(indicePunto1)
    Else
      Return New TimeSpan(0, 0, 0)
    End If
  End Function

  ''' <summary>
  ''' Adjacent-pair mode: a first punch equal to the second control gives its split; a last punch
  ''' equal to the first control gives the final time minus that split. Otherwise it takes the split
  ''' difference of the Passaggio-th adjacent first→second pair, or zero when there is no such pair.
  ''' </summary>
  Private Function TempoAttraversamentoNT(att As DatiAttraversamento, tempi As DatiSITempi) As TimeSpan
    ' Parte dal punto2
    If att.Punto1Start AndAlso (tempi.NumeroPunzonatureEx > 0) AndAlso (tempi.CodicePuntoEx(0) = att.Punto2Ex) Then Return tempi.TempoSplitEx(0)

    Dim maxIndex As Integer = tempi.NumeroPunzonatureEx - 1
    ' Finisce al punto1
    If att.Punto2Finish AndAlso (tempi.NumeroPunzonatureEx > 0) AndAlso (tempi.CodicePuntoEx(maxIndex) = att.Punto1Ex) Then Return tempi.TempoFinale - tempi.TempoSplitEx(maxIndex)

    'A-B passa B "nCount" volte
    Dim nPaaaage As Integer = 0
    For idx As Integer = 0 To maxIndex
      If tempi.CodicePuntoEx(idx) = att.Punto1Ex Then
        If idx < maxIndex AndAlso tempi.CodicePuntoEx(idx + 1) = att.Punto2Ex Then
          nPaaaage += 1
          If nPaaaage = att.Passaggio Then Return tempi.TempoSplitEx(idx + 1) - tempi.TempoSplitEx(idx)
        End If
      End If
    Next
    Return New TimeSpan(0, 0, 0)
  End Function

End Class
