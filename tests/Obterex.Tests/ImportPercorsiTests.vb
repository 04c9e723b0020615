Imports System.IO
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' Courses and categories imported by the Gestione Percorsi items of the Import menu (OCAD 8 text,
''' Obterex Symbols) and the IOF 2.0.3 course export read back by its import, each through its
''' menu item, answering Yes to clearing what the race has.
''' </summary>
Public Class ImportPercorsiTests

    Private Shared Function Codici(p As DatiPercorso) As Integer()
        Return p.SequenzaPunti.Take(p.NumeroPunti).ToArray()
    End Function

    ''' <summary>
    ''' Runs the menu item on a race whose course "Vecchio" the import clears, the file chosen.
    ''' </summary>
    Private Shared Function Importa(voce As Func(Of frmMain, ToolStripMenuItem), dati As String, Optional tipo As TypeGara = TypeGara.Normale,
                                    Optional prima As Action(Of frmMain) = Nothing) As DatiGara
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite, tipo)
                        Percorso(g, "Vecchio")
                        prima?.Invoke(main)
                        r.Risposta = DialogResult.Yes
                        Scegli(main, voce(main))
                    End Sub,
                    Function(f) SceltaFile(f, dati))
        Return g
    End Function

    ''' <summary>
    ''' Each line of an OCAD 8 course export gives a course (its controls between start and finish,
    ''' its length in km as metres) and a category on it; a header line is passed over.
    ''' </summary>
    <Fact>
    Public Sub Ocad8_PercorsiECategorie()
        Dim dati = Path.Combine(Root, "ocad8.txt")
        File.WriteAllLines(dati, {"Class;Course;Length;Climb;Start",
                                  "M21;A;5,2;150;S1;0.3;31;0.4;32;0.5;33;0.2;F1",
                                  "W21;A;5,2;150;S1;0.3;31;0.4;32;0.5;33;0.2;F1",
                                  "M35;B;3.1;80;S1;0.3;41;0.2;42;0.1;F1;"})
        Dim g = Importa(Function(m) m.MnuImportaOcadTxt, dati)
        Assert.Null(g.GetPercorso("Vecchio"))
        Assert.Equal({31, 32, 33}, Codici(g.GetPercorso("A")))
        Assert.Equal(5200, g.GetPercorso("A").LunghezzaM)
        Assert.Equal(150, g.GetPercorso("A").DislivelloM)
        Assert.Equal({41, 42}, Codici(g.GetPercorso("B")))
        Assert.Equal({"A", "A", "B"}, {"M21", "W21", "M35"}.Select(Function(c) g.GetCategoria(c).Percorso))
    End Sub

    ''' <summary>
    ''' In a relay each line is a variation of its category, which keeps them all as its courses.
    ''' </summary>
    <Fact>
    Public Sub Ocad8Staffette_VariantiPercorsiDellaCategoria()
        Dim dati = Path.Combine(Root, "ocad8relay.txt")
        File.WriteAllLines(dati, {"H;H-1A;4.0;100;S1;0.3;31;0.4;33;0.2;F1",
                                  "H;H-1B;4.0;100;S1;0.3;32;0.4;33;0.2;F1"})
        Dim g = Importa(Function(m) m.MnuImportaOcad8Staffette, dati, TypeGara.Staffetta)
        Dim h = g.GetCategoria("H")
        Assert.Equal("H-1A", h.Percorso)
        Assert.Equal({"H-1A", "H-1B"}, h.Percorsi)
        Assert.Equal({32, 33}, Codici(g.GetPercorso("H-1B")))
    End Sub

    ''' <summary>
    ''' An Obterex Symbols list gives its courses, with the controls among their points (start and
    ''' finish left out), length and climb, and its categories.
    ''' </summary>
    <Fact>
    Public Sub Symbols_PercorsiConISoliPuntiDiControllo()
        Dim dati = Path.Combine(Root, "liste.ld3")
        Dim fs As New FileSymbols
        For Each p In {New DatiPunto With {.Name = "S1", .Code = "S1", .Type = TypePunto.Start},
                       New DatiPunto With {.Name = "31", .Code = "31"}, New DatiPunto With {.Name = "32", .Code = "32"},
                       New DatiPunto With {.Name = "F1", .Code = "F1", .Type = TypePunto.Finish}}
            fs.Points.Add(p)
        Next
        Dim a As New DatiPercorsoLista With {.Name = "A", .Lenght = "4500", .Climb = "120"}
        a.Points.AddRange({"S1", "32", "31", "F1"})
        fs.Courses.Add(a)
        fs.Classes.Add(New DatiCategoriaLista With {.Name = "M21", .Course = "A"})
        fs.SalvaFile(dati)
        Dim g = Importa(Function(m) m.MnuImportaSymbolsPercorsi, dati)
        Assert.Equal({32, 31}, Codici(g.GetPercorso("A")))
        Assert.Equal(4500, g.GetPercorso("A").LunghezzaM)
        Assert.Equal(120, g.GetPercorso("A").DislivelloM)
        Assert.Equal("A", g.GetCategoria("M21").Percorso)
        Assert.Null(g.GetPercorso("Vecchio"))
    End Sub

    ''' <summary>
    ''' The IOF 2.0.3 course export holds what the IOF 2.0.3 course import reads back: the courses
    ''' with their controls, length and climb, and the categories on each.
    ''' </summary>
    <Fact>
    Public Sub Iof203_EsportazionePercorsiRilettaDallImportazione()
        Dim dati = Path.Combine(Root, "corsi203.xml")
        Dim g = Importa(Function(m) m.MnuImportaIofPercorsi, dati, prima:=Sub(main)
                                                                               Dim gara = MyEngine.Instance.Gara
                                                                               Dim p = Percorso(gara, "A")
                                                                               p.SequenzaPunti(0) = 35
                                                                               p.SequenzaPunti(1) = 31
                                                                               p.NumeroPunti = 2
                                                                               p.LunghezzaM = 4500
                                                                               p.DislivelloM = 120
                                                                               Categoria(gara, "M21", "A")
                                                                               Categoria(gara, "W21", "A")
                                                                               Scegli(main, main.MnuEsportaFormatoIofPercorsi)
                                                                               Assert.True(File.Exists(dati))
                                                                           End Sub)
        Assert.Equal({35, 31}, Codici(g.GetPercorso("A")))
        Assert.Equal(4500, g.GetPercorso("A").LunghezzaM)
        Assert.Equal(120, g.GetPercorso("A").DislivelloM)
        Assert.Equal("A", g.GetCategoria("W21").Percorso)
    End Sub

    ''' <summary>
    ''' Categories from the federation's site (here a local proxy in its place): an answer that is
    ''' not XML, "Nessun Iscritto", is told to the user and the wait window is closed.
    ''' </summary>
    <Fact>
    Public Sub CategorieInternet_RispostaNonXml_ChiudeLaFinestraDiAttesa()
        Dim server As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        server.Start()
        Threading.Tasks.Task.Run(Sub()
                                                 Using c = server.AcceptTcpClient(), s = c.GetStream()
                                                     Dim b(8191) As Byte
                                                     s.Read(b, 0, b.Length)
                                                     Dim r = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & "Nessun Iscritto")
                                                     s.Write(r, 0, r.Length)
                                                 End Using
                                             End Sub)
        Dim proxy = System.Net.WebRequest.DefaultWebProxy
        System.Net.WebRequest.DefaultWebProxy = New System.Net.WebProxy("127.0.0.1", CType(server.LocalEndpoint, System.Net.IPEndPoint).Port)
        Dim esito As Boolean = True, attesa As Boolean = True
        Dim messaggi As List(Of String) = Nothing
        Try
            ConFinestra(Sub(main, r)
                            FormsAComune.NuovaGara(TypeStatoGara.PercorsiInseriti)
                            esito = ImportIof.Instance.ImportaCategorieInternet()
                            attesa = Application.OpenForms.OfType(Of FrmWait)().Any(Function(f) f.Visible)
                            messaggi = r.Messaggi
                        End Sub,
                        Function(f)
                            ' The number of the race, asked by an InputBox.
                            Dim numero = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                            If f.GetType() IsNot GetType(Form) OrElse numero Is Nothing Then Return False
                            numero.Text = "20137"
                            DirectCast(f.AcceptButton, Button).PerformClick()
                            Return True
                        End Function)
        Finally
            System.Net.WebRequest.DefaultWebProxy = proxy
            server.Stop()
        End Try
        Assert.False(esito)
        Assert.Contains("Categorie non presenti.", messaggi)
        Assert.False(attesa)
    End Sub

End Class
