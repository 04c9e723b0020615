Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' What the tests of the race set-up and race-day windows share: a race built through the engine,
''' and the driving of the window a menu handler opens.
''' </summary>
Friend Module FormsAComune

    ''' <summary>
    ''' A new single race held by the engine, in the given state, with a file of its own (where
    ''' automatic saving writes it).
    ''' </summary>
    Friend Function NuovaGara(stato As TypeStatoGara, Optional tipo As TypeGara = TypeGara.Normale) As DatiGara
        Dim p As New DatiProgetto(TypeProgetto.SingleDay)
        MyEngine.Instance.NuovoProgetto(p)
        p.FileCorrente = IO.Path.Combine(StartEnv.Root, Guid.NewGuid().ToString("N") & ".og4")
        p.Gara = p.CreaNuovaGara()
        p.Gara.DescrizioneGara = "Prova"
        p.Gara.TipoGara = tipo
        p.Gara.StatoGara = stato
        Return p.Gara
    End Function

    Friend Function Percorso(g As DatiGara, nome As String) As DatiPercorso
        Dim p As New DatiPercorso With {.Nome = nome}
        g.AddPercorso(p)
        Return p
    End Function

    Friend Function Categoria(g As DatiGara, nome As String, percorso As String) As DatiCategoria
        Dim c As New DatiCategoria With {.Nome = nome, .Percorso = percorso}
        g.AddCategoria(c)
        Return c
    End Function

    Friend Function Atleta(g As DatiGara, cognome As String, categoria As String, Optional societa As Integer = 12) As DatiAtleta
        Dim a As New DatiAtleta With {.Cognome = cognome, .Nome = "Anna", .Categoria = categoria, .CodiceSocieta = societa, .Societa = "Club " & societa, .NazioneSocieta = "ITA", .Nazione = "ITA"}
        g.AddAtleta(a)
        a.RicalcolaQuota(g)
        Return a
    End Function

    Friend Function Ctl(Of T As Control)(f As Control, nome As String) As T
        Return DirectCast(f.Controls.Find(nome, True)(0), T)
    End Function

    Friend Sub Scrivi(f As Control, nome As String, testo As String)
        Ctl(Of Control)(f, nome).Text = testo
    End Sub

    ''' <summary>
    ''' Chooses a menu item as the user does, once the menus follow the race's state.
    ''' </summary>
    Friend Sub Scegli(main As frmMain, voce As ToolStripMenuItem)
        main.CambiaStato()
        voce.PerformClick()
    End Sub

    Friend Sub Clic(f As Control, nome As String)
        Ctl(Of Button)(f, nome).PerformClick()
    End Sub

    ''' <summary>
    ''' Failures of the steps run inside a window; ConFinestra fails the test with the first.
    ''' </summary>
    Friend ReadOnly Errori As New List(Of Exception)

    ''' <summary>
    ''' Handles the first modal window of type T: the steps run once, after the answering timer's
    ''' tick (so message boxes they raise are answered too), and the window is closed after them.
    ''' </summary>
    Friend Function Su(Of T As Form)(passi As Action(Of T)) As Func(Of Form, Boolean)
        Dim fatto As Boolean
        Return Function(f As Form)
                   If TypeOf f IsNot T Then Return False
                   If Not fatto Then
                       fatto = True
                       f.BeginInvoke(New MethodInvoker(Sub()
                                                           Try
                                                               passi(DirectCast(f, T))
                                                           Catch ex As Exception
                                                               Errori.Add(ex)
                                                           End Try
                                                           If f.Visible Then f.Close()
                                                       End Sub))
                   End If
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' Opens the main window as the program does (licence check included), runs corpo with the
    ''' window handlers answering, then closes it.
    ''' </summary>
    Friend Sub ConFinestra(corpo As Action(Of frmMain, Risponditore), ParamArray gestori() As Func(Of Form, Boolean))
        Errori.Clear()
        RunUi(Sub()
                  Using r As New Risponditore(Function(f) Array.Exists(gestori, Function(g) g(f)))
                      Dim main = ApriFinestra(r)
                      Try
                          corpo(main, r)
                      Finally
                          MyEngine.Instance.ProgettoModificato = False
                          main.Close()
                      End Try
                  End Using
              End Sub)
        If Errori.Count > 0 Then Throw New InvalidOperationException("Passi nella finestra falliti", Errori(0))
    End Sub

End Module
