Imports System.IO
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The OCAD 10 course list (Importa › Ocad › Ocad 10) through its menu item.
''' </summary>
Public Class ImportOcad10Tests

    ''' <summary>
    ''' Answered No to clearing and No to making categories, each course of the file stands once
    ''' in the race (the course of the same name takes its controls) and no category is made.
    ''' </summary>
    <Fact>
    Public Sub NoNo_PercorsiUnaVoltaNessunaCategoria()
        Dim dati = Path.Combine(Root, "ocad10.txt")
        File.WriteAllLines(dati, {String.Join(vbTab, "A", "4,5", "120", "3", "S1-31-32-33-F1"),
                                  String.Join(vbTab, "B", "3,1", "80", "2", "S1-41-42-F1")})
        Dim g As DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        g = FormsAComune.NuovaGara(TypeStatoGara.CategorieInserite)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        r.Risposta = DialogResult.No
                        Scegli(main, main.MnuImportaOcad10)
                    End Sub,
                    Function(f) SceltaFile(f, dati))
        Assert.Equal({"A", "B"}, g.Percorsi.Values.Select(Function(p) p.Nome).OrderBy(Function(n) n))
        Dim a = g.GetPercorso("A")
        Assert.Equal({31, 32, 33}, a.SequenzaPunti.Take(a.NumeroPunti))
        Assert.Equal(4500, a.LunghezzaM)
        Assert.Equal({"M21"}, g.Categorie.Values.Select(Function(c) c.Nome))
    End Sub

End Class
