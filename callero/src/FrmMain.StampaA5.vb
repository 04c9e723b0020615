' Prints one card's split-time sheet through the VB6-compatible Printer object, using form-level
' state: Printer, Gara, Impostazioni, FileGara, imgLogo and imgQR. StampaTempiA5 draws a header, a
' card and runner line, then a grid of up to ten controls per row, a finish cell after the last
' punch, a status line, an optional QR image and a footer, and ends the document. The runner
' lookup, the start-time update and the split calculations must run in that order, because the
' later times depend on the start time fetched first.
Imports Obterex.Engine.Dati

Imports Obterex.Engine.Net
Imports Obterex.Engine.Comm
Imports Obterex.Engine
Imports Evnovo.Vb
Imports Obterex.Langs
Imports Obterex.Engine.Enums
Imports System.Drawing.Printing
Imports Obterex.Engine.Utils


Partial Friend Class FrmMain
    Inherits Form



    ''' <summary>
    ''' Prints the sheet for card callero from the punches in tempi. intPunti is printed only in
    ''' Score races and only when a runner was found. situazione chooses the status line, and
    ''' strPosizione is appended only for a classified result.
    ''' </summary>
    Public Sub StampaTempiA5(callero As Integer, tempi As DatiSITempi, situazione As SituazioneType, intPunti As Short, strPosizione As String)
        Dim MancanoCP As Boolean
        Dim RigaStampa As Short
        Dim TotaleCP As Short
        Dim NumeroRighe As Short
        Dim i As Short
        Dim j As Short
        Dim Y2 As Short
        Dim Index As Short
        Dim strMessaggio As String
        Dim PuntoSuPagina As Short
        Dim tempopartenza As TimeSpan
        Dim TempoAccumulo As TimeSpan
        Dim tmpTime As TimeSpan
        Dim PosizioneQR As Single
        Dim WidthImage As Double
        Dim HeightImage As Double
        Dim Atleta As DatiAtleta

        'calcolo se il tempo č gią stato preso
        If FileGara.UsaFileObterex Then
            Atleta = FindIndexAtleta(callero)
        End If
        ' Atleta is only looked up when the Obterex file is in use, so it stays Nothing otherwise.
        ' It also stays Nothing when no runner matches the card, and either way only the card
        ' number is printed.
        Dim esistepartenza As Boolean = Atleta IsNot Nothing

        ' Every X, Y and size from here on is in millimetres.
        Printer.ScaleMode = PowerPacks.Printing.Compatibility.VB6.ScaleModeConstants.vbMillimeters
        Printer.FontSize = 12
        Printer.FontName = "Arial"

        Stampa.StampaIntestazioneOld(Printer, Gara, IIf(Impostazioni.UsaLogo, imgLogo, Nothing))

        ' Column headings start at a fixed 34 mm, wherever the header ended.
        Printer.FontSize = 10
        Printer.CurrentY = 34
        Printer.CurrentX = 15
        Printer.Write(Impostazioni.Traduci("Card"))
        ' Without a runner only "Card" is written, and Print() ends the line.
        If esistepartenza Then
            Printer.CurrentX = 35
            Printer.Write(Stampa.TroncaStringa(Printer, Impostazioni.Traduci("Nome"), 50))
            Printer.CurrentX = 85
            Printer.Write(Stampa.TroncaStringa(Printer, Impostazioni.Traduci("Società"), 40))
            Printer.CurrentX = 125
            Printer.Write(Stampa.TroncaStringa(Printer, Impostazioni.Traduci("Categoria"), 25))
            Printer.CurrentX = 150
            Printer.Write(Impostazioni.Traduci("Partenza"))
            Printer.CurrentX = 170
            Printer.Write(Impostazioni.Traduci("Tempo"))
            If Gara.TipoGara = TypeGara.Score Then
                Printer.CurrentX = 190
                Printer.Print(Impostazioni.Traduci("Punti"))
            Else
                Printer.Print()
            End If
        Else
            Printer.Print()
        End If

        ' Fetches the start time and passes it to UpdatePartenza before Atleta.TempoPartenza is
        ' printed, and before GetFinalTime and GetSITime use it for the final and split times.
        tempopartenza = GetTempoPartenza()
        UpdatePartenza(tempi, Atleta, tempopartenza)

        Printer.CurrentX = 16
        Printer.Write(Str(callero))
        ' With no runner the card number is written without ending the line. The grid below is
        ' unaffected, because it sets CurrentY and line coordinates absolutely.
        If esistepartenza Then
            Printer.CurrentX = 36
            Printer.Write(Stampa.TroncaStringa(Printer, Atleta.GetNome(), 50))
            Printer.CurrentX = 86
            Printer.Write(Stampa.TroncaStringa(Printer, Atleta.Societa, 38))
            Printer.CurrentX = 126
            Printer.Write(Stampa.TroncaStringa(Printer, Atleta.Categoria, 25))
            Printer.CurrentX = 151
            Printer.Write(Utils.Instance.TsToString(Atleta.TempoPartenza))
            Printer.CurrentX = 171
            Printer.Write(Utils.Instance.TsToString(GetFinalTime(tempopartenza, Atleta, tempi)))
            If Gara.TipoGara = TypeGara.Score Then
                Printer.CurrentX = 191
                Printer.Print(Str(intPunti))
            Else
                Printer.Print()
            End If

        End If

        Printer.DrawWidth = 1

        Printer.FontSize = 7

        ' Each grid row is 6 mm high and starts at 45 mm. The top half holds the control code and
        ' leg time, and the bottom half holds the cumulative time.
        NumeroRighe = Stampa.GetNumeroRighe(tempi.NumeroPunzonatureEx)
        RigaStampa = 45
        TotaleCP = tempi.NumeroPunzonatureEx

        TempoAccumulo = New TimeSpan(0, 0, 0)
        For j = 1 To NumeroRighe
            For i = 0 To 9
                ' Y2 is a horizontal offset. Cell i spans 18 mm from x = i*18+15, so cell 0 covers
                ' 15–33 and cell 9 covers 177–195, matching the 195 mm right border.
                Y2 = (i * 18) + 5
                Printer.Line(False, 10 + Y2, RigaStampa, False, 10 + Y2, RigaStampa + 3, ColorTranslator.ToOle(Color.Black))
                Printer.Line(False, 15 + Y2, RigaStampa, False, 15 + Y2, RigaStampa + 3, RGB(192, 192, 192))
                Printer.Line(False, 20 + Y2, RigaStampa, False, 20 + Y2, RigaStampa + 3, RGB(192, 192, 192))
            Next i
            For i = 0 To 9
                Y2 = (i * 18) + 5
                Printer.Line(False, 10 + Y2, RigaStampa + 3, False, 10 + Y2, RigaStampa + 6, ColorTranslator.ToOle(Color.Black))
                Printer.Line(False, 15 + Y2, RigaStampa + 3, False, 15 + Y2, RigaStampa + 6, RGB(192, 192, 192))
            Next

            Printer.Line(False, 15, RigaStampa + 3, False, 195, RigaStampa + 3, RGB(128, 128, 128))

            Printer.Line(False, 15, RigaStampa, False, 195, RigaStampa, ColorTranslator.ToOle(Color.Black))
            Printer.Line(False, 15, RigaStampa + 6, False, 195, RigaStampa + 6, ColorTranslator.ToOle(Color.Black))
            Printer.Line(False, 15, RigaStampa, False, 15, RigaStampa + 6, ColorTranslator.ToOle(Color.Black))
            Printer.Line(False, 195, RigaStampa, False, 195, RigaStampa + 6, ColorTranslator.ToOle(Color.Black))

            ' Full rows show 10 controls and the last row shows the remainder. With 23 punches
            ' TotaleCP goes 23, 13, 3, so the rows show 10, 10 and 3. Any further row gets zero or
            ' a negative count and prints no controls.
            If TotaleCP < 10 Then PuntoSuPagina = TotaleCP Else PuntoSuPagina = 10
            For i = 0 To PuntoSuPagina - 1
                ' Index counts across rows, so row 2, cell 4 is punch 14.
                Index = (10 * (j - 1)) + i
                ' A control that CheckStampaPunto rejects for the runner is drawn grey. All
                ' others, and every control when there is no runner, are red.
                If esistepartenza AndAlso Not CheckStampaPunto(Index, tempi, Atleta) Then
                    MancanoCP = True
                    Printer.ForeColor = RGB(128, 128, 128)
                Else
                    Printer.ForeColor = ColorTranslator.ToOle(Color.Red)
                End If

                Printer.CurrentY = RigaStampa + 0.25
                Stampa.StampaRigaCentroSingle(Printer, String.Format("{0}", tempi.CodicePuntoEx(Index)),
                        (i * 18) + 15, 5)
                Printer.ForeColor = ColorTranslator.ToOle(Color.Blue)
                strMessaggio = "-" 'sep
                Printer.CurrentY = RigaStampa + 0.25
                Stampa.StampaRigaCentroSingle(Printer, strMessaggio, (i * 18) + 20.25, 5)
                Printer.ForeColor = ColorTranslator.ToOle(Color.Black)

                Printer.CurrentY = RigaStampa + 0.25
                Dim tempoSplit As TimeSpan
                If esistepartenza Then
                    tempoSplit = GetSITime(tempopartenza, tempi, Atleta, Index, True)
                Else
                    tempoSplit = tempi.TempoSplitEx(Index)
                End If
                ' The leg time is this split minus the previous cumulative split, carried across
                ' rows in TempoAccumulo. Splits of 3:10 then 7:45 give a leg of 4:35.
                tmpTime = tempoSplit - TempoAccumulo
                TempoAccumulo = tempoSplit

                ' Hours are folded into minutes, so a leg of 1 h 05 m 20 s prints as 65:20.
                Stampa.StampaRigaCentroSingle(Printer,
                    String.Format("{0:D2}:{1:D2}", tmpTime.Hours * 60 + tmpTime.Minutes, tmpTime.Seconds),
                                    (i * 18) + 25.25, 8)
                Printer.ForeColor = ColorTranslator.ToOle(Color.Blue)
                strMessaggio = "-" 'sep
                Printer.CurrentY = RigaStampa + 3.25
                Stampa.StampaRigaCentroSingle(Printer, strMessaggio, (i * 18) + 15, 5)
                Printer.ForeColor = ColorTranslator.ToOle(Color.Black)

                Printer.CurrentY = RigaStampa + 3.25

                Stampa.StampaRigaCentroSingle(Printer, Utils.Instance.TsToString(tempoSplit),
                                       (i * 18) + 20.5, 13)

            Next i
            RigaStampa = RigaStampa + 6
            TotaleCP = TotaleCP - 10
        Next

        ' The finish goes in the cell after the last punch on the last row. With 23 punches, 23
        ' Mod 10 = 3 gives 75, which lines up with cell 3 whose leg text starts at 79.25 and whose
        ' cumulative text starts at 74.5.
        PosizioneQR = ((tempi.NumeroPunzonatureEx Mod 10) * 18) + 21
        ' This is the bottom of the grid, so RigaStampa - 6 is the top of the last row where the
        ' finish cell sits.
        RigaStampa = 45 + (6 * NumeroRighe)

        Printer.ForeColor = RGB(0, 192, 0)
        Printer.CurrentY = RigaStampa - 6 + 0.25
        Stampa.StampaRigaCentroSingle(Printer, "-", PosizioneQR - 5.5, 5)
        Printer.ForeColor = ColorTranslator.ToOle(Color.Blue)
        strMessaggio = "-" 'sep
        Printer.CurrentY = RigaStampa - 6 + 0.25
        Stampa.StampaRigaCentroSingle(Printer, strMessaggio, PosizioneQR - 0.5, 5)
        Printer.ForeColor = ColorTranslator.ToOle(Color.Black)

        Printer.CurrentY = RigaStampa - 6 + 0.25

        ' The finish time is GetFinalTime when a runner was found, otherwise the finish time read
        ' from the card. Subtracting the last split gives the final leg.
        If esistepartenza Then
            tmpTime = GetFinalTime(tempopartenza, Atleta, tempi)
        Else
            tmpTime = tempi.TempoArrivoSportIdent
        End If

        tmpTime = tmpTime - TempoAccumulo

        Stampa.StampaRigaCentroSingle(Printer,
                    String.Format("{0:D2}:{1:D2}", tmpTime.Hours * 60 + tmpTime.Minutes, tmpTime.Seconds),
                        PosizioneQR + 4.5, 8)
        Printer.ForeColor = RGB(0, 192, 0)
        Printer.CurrentY = RigaStampa - 3 + 0.25
        Printer.ForeColor = ColorTranslator.ToOle(Color.Black)
        Printer.CurrentY = RigaStampa - 3 + 0.25
        ' tmpTime was overwritten with the final leg above, so the total is fetched again for the
        ' cumulative half of the finish cell.
        If esistepartenza Then
            tmpTime = GetFinalTime(tempopartenza, Atleta, tempi)
        Else
            tmpTime = tempi.TempoArrivoSportIdent
        End If
        Stampa.StampaRigaCentroSingle(Printer, Utils.Instance.TsToString(tmpTime), PosizioneQR - 0.5, 13)

        ' The status line goes 10 mm below wherever the last cell text left CurrentY.
        Printer.CurrentY = Printer.CurrentY + 10
        Printer.CurrentX = 20
        Printer.FontSize = 12
        ' Any other situazione prints no status line.
        Select Case situazione
            Case SituazioneType.SituazioneCLA
                If String.IsNullOrEmpty(strPosizione) Then
                    Printer.Print("Situazione: CL - Classificato")
                Else
                    Printer.Print($"Situazione: CL - Classificato ({strPosizione})")
                End If
            Case SituazioneType.SituazioneMAN
                Printer.Print("Situazione: PM - Punzonatura Mancante" & GetStringaErrore(tempi))
            Case SituazioneType.SituazioneERR
                Printer.Print("Situazione: PE - Punzonatura Errata" & GetStringaErrore(tempi))
        End Select

        If Impostazioni.UsaQR Then
            Try
                If imgQR IsNot Nothing Then
                    ' Pixels divided by dpi, times 25.4, gives millimetres. A 300-pixel image at
                    ' 300 dpi is 25.4 mm and is drawn at half size, 12.7 mm. It is placed 10 mm in
                    ' from the right edge and centred 20 mm above the page middle.
                    WidthImage = imgQR.Width * 25.4 / imgQR.HorizontalResolution
                    HeightImage = imgQR.Height * 25.4 / imgQR.VerticalResolution
                    Printer.PaintPicture(imgQR, Printer.ScaleWidth - (WidthImage / 2) - 10, Printer.ScaleHeight / 2 - HeightImage / 2 - 20, WidthImage / 2, HeightImage / 2)
                End If
            Catch ex As Exception
            End Try
        End If

        ' The footer is drawn last, and EndDoc then sends the page to the printer.
        Stampa.StampaPieDiPaginaOld(Printer, 0)

        Printer.EndDoc()
    End Sub

End Class
