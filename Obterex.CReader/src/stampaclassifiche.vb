' Prints a results ranking through a PrintDocument. Stampa stores the race, the optional category
' filter, the podium flag, the logo and the F58 narrow layout flag in fields, then starts the
' print, and OnPrintPage reads those fields back. The page handler first calls
' StampaIntestazioneMini for the header, which moves the shared vertical cursor offsetY by
' reference. It then draws each selected category's name followed by one row per athlete, using
' TroncaStringa to fit names and clubs into fixed widths.
Imports Obterex.Engine.Dati
Imports System.Drawing.Printing
Imports Obterex.Engine
Imports Obterex.Engine.Enums

Public Class StampaClassifiche
  Private ROW_H as Single = 3
  Private Categoria As DatiCategoria
  Private Podio As Boolean = false
  Private DefaultPrint As PrinterSettings = Nothing
  Private Logo as Image
  Private F58 As Boolean = False
  Private Impostazioni as Opzioni
  Private Gara as Engine.Dati.DatiGara = Nothing
  ''' <summary>
  ''' Returns without printing when gara is Nothing. Every field must be assigned before Print is
  ''' called, because OnPrintPage reads them instead of taking parameters.
  ''' </summary>
  Sub Stampa(ByVal gara As Engine.Dati.DatiGara, setting As PrinterSettings, opzioni As Opzioni, categoria As DatiCategoria, podio As Boolean, imglogo As Image, F58 As Boolean )
      If gara Is Nothing then Exit Sub
      Me.Gara		 = gara
      Me.Categoria = categoria
      Me.Podio = podio
      Me.DefaultPrint = setting
      Me.Impostazioni = opzioni
      Me.F58 = F58
      Logo = imglogo
      Dim print As New PrintDocument()
      AddHandler print.PrintPage, AddressOf OnPrintPage
      print.PrinterSettings = DefaultPrint
      print.Print()
  End Sub
  Private Sub OnPrintPage(ByVal sender As Object, e As System.Drawing.Printing.PrintPageEventArgs)
      ' With millimetre units, every coordinate, width limit and font size below is in
      ' millimetres, including the widths measured in TroncaStringa.
      e.Graphics.PageUnit = GraphicsUnit.Millimeter
      'Disegno dell intestazione pagina
      Dim ypos as Single = 5
      Dim complete As Boolean = False
      Dim printed As Boolean = false
      Dim inizio As Boolean = false
      ' F58 moves the left margin from 5 mm to 2 mm; the name font shrinks from 3 to 2.6 mm in the
      ' same layout.
      Dim pos As Integer = IIf(F58,2,5)
      Dim fntTprg As New Font("Arial", 3.52, FontStyle.Regular, GraphicsUnit.Millimeter)
      Dim fntTprgB As New Font("Arial", 3.52, FontStyle.Bold, GraphicsUnit.Millimeter)
      Dim fntNome As New Font("Arial", CSng(IIf(F58,2.6,3)), FontStyle.Regular, GraphicsUnit.Millimeter)
      Dim fntCognomeB As New Font("Arial", 3.00, FontStyle.Bold, GraphicsUnit.Millimeter)
      Dim fntSocieta As New Font("Arial", 2.3, FontStyle.Bold, GraphicsUnit.Millimeter)
      Dim fntlogo As New Font("Arial", 2.3, FontStyle.Regular, GraphicsUnit.Millimeter)
      Dim fntTitolo As New Font("Arial", 2.6, FontStyle.Regular, GraphicsUnit.Millimeter)
      Dim fntTitoloB As New Font("Arial", 2.6, FontStyle.Bold, GraphicsUnit.Millimeter)
      Dim fntNote As New Font("Arial", 2.47, FontStyle.Italic, GraphicsUnit.Millimeter)
      Dim fntFooter As New Font("Arial", 2.2, FontStyle.Italic, GraphicsUnit.Millimeter)
      
      'impostazione della pagina
      Dim offsetY As Single = 5
            
      ' The header pushes offsetY down. For example, with a logo and a race: 5 + 11 + 3.7 + 3.5 +
      ' 3.3 = 26.5 mm before the first category.
      StampaIntestazioneMini(e.Graphics,Gara,logo,offsetY)
      
      For each cat As DatiCategoria in Gara.Categorie.Values
          If cat is Nothing then Exit For
          ' A Nothing Categoria prints every category. Otherwise only the object that is the same
          ' instance is printed, because Is compares references.
          If Not(Categoria is Nothing) AndAlso Not(Categoria Is cat ) then Continue For
              offsetY = offsetY + 5
              e.graphics.DrawString(cat.Nome, fntTprgB,Brushes.Black, pos, offsetY )                
              offsetY = offsetY + 5
              For Each atleta As DatiAtleta in Gara.GetPosizioni(cat, False)
                  ' Podium mode skips athletes whose Posizione is above 3.
                  If podio AndAlso atleta.Posizione > 3 then Continue For
                  e.graphics.DrawString(Obterex.Engine.Utils.Instance.GetPosizioneOSituazione(atleta), fntTprg,Brushes.Black, pos,offsetY )
                  e.graphics.DrawString(TroncaStringa(e.Graphics, fntNome,atleta.GetNome(),33f), fntNome,Brushes.Black, pos+10, offsetY )
                  
                  ' The club goes 3 mm below the name in a smaller font, so each athlete takes two
                  ' text lines within the 6 mm row step.
                  e.graphics.DrawString(TroncaStringa(e.Graphics, fntlogo,atleta.SocietaEx,60f), fntlogo,Brushes.Black, pos+10, offsetY+3 )
                  
                  If atleta.Situazione = TypeSituazione.CLA then
                      ' Only athletes with the CLA status get a time. The decimals setting comes
                      ' from the engine options, not from the Impostazioni field.
                      e.graphics.DrawString(Obterex.Engine.Utils.Instance.TsToString(atleta.TempoTotale,MyEngine.Instance.Opzioni.StampaDecimi), fntTprg,Brushes.Black, pos+45, offsetY )
                  Else
                      e.graphics.DrawString("--", fntTprg,Brushes.Black,pos+45,offsetY )
                  End If
                  offsetY = offsetY + 6
              Next
      Next    
      fntTprg.Dispose() : fntTprgB.Dispose() : fntNome.Dispose() : fntCognomeB.Dispose() : fntSocieta.Dispose()
      fntlogo.Dispose() : fntTitolo.Dispose() : fntTitoloB.Dispose() : fntNote.Dispose() : fntFooter.Dispose()
  End Sub
  
''' <summary>
''' If drawing the logo throws, the error is swallowed and offsetY is not advanced. The title then
''' starts at the passed-in offset.
''' </summary>
Private Sub StampaIntestazioneMini(g As Graphics, gara As DatiGara, logo As Image, ByRef offsetY As Single)
      'Disegno dell intestazione pagina
      Try
          If Not(logo Is Nothing) Then
              g.DrawImage(logo, 5,5,36,9)
              offsetY = offsetY + 11
          End If
      Catch ex As Exception
      
      End Try
      Dim pos As Integer = IIF(F58,2,5)
      Dim fntTitolo As New Font("Arial", 3.5, FontStyle.Regular, GraphicsUnit.Millimeter)
      Dim fntGara As New Font("Arial", CSng(IIf(F58,2.82,3.17)), FontStyle.Regular, GraphicsUnit.Millimeter)
      Dim fntNome As New Font("Arial", CSng(IIf(F58,2,3.17)), FontStyle.Bold, GraphicsUnit.Millimeter)
      Dim fntInfoGara As New Font("Arial", 2.82, FontStyle.Italic, GraphicsUnit.Millimeter)
      Dim strTemp as string
      strTemp = Obterex.CReader.FrmMain.Impostazioni.Traduci("CLASSIFICA")
      g.DrawString(strTemp, fntTitolo, Brushes.Black, pos, offsetY)
      offsetY = offsetY + 3.7
      If Not(gara is nothing) Then
          g.DrawString(gara.DescrizioneGara, fntNome, Brushes.Black, pos, offsetY)
          offsetY = offsetY + 3.5
          ' The date uses the current culture's full month name, for example "Data: 05 marzo 2024"
          ' on an Italian system.
          strTemp = String.Format("{0}: {1}", Obterex.CReader.FrmMain.Impostazioni.Traduci("Data"), String.Format("{0:dd MMMM yyyy}", gara.DataGara) )         
          g.DrawString(strTemp, fntInfoGara, Brushes.Black, pos, offsetY)
          offsetY = offsetY + 3.3
      End If
      fntTitolo.Dispose() : fntGara.Dispose() : fntNome.Dispose() : fntInfoGara.Dispose()
  End Sub
  
  
  ''' <summary>
  ''' Drops one trailing character at a time until the measured width fits lunghezza. A 40 mm string
  ''' with a 33 mm limit shrinks until it is no wider than 33 mm, and an empty string returns empty.
  ''' </summary>
  Private Function TroncaStringa(g As Graphics, font As Font, strTemp As String, lunghezza as Single) As string
      ' Utilizziamo i pixel per troncare i caratteri
      Dim y As Integer = Len(strTemp)        
      While g.MeasureString(strTemp,font).Width > lunghezza 
          y = y-1
          strTemp = Left(strTemp, y)
      End While
      Return Left(strTemp, y)        
  End Function
End Class
