Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports UglyToad.PdfPig
Imports Xunit

''' <summary>
''' The clubs' receipts (Stampe › Ricevute) and the split results (Esporta › Formato Pdf › Classifica Split Time)
''' drawn by ExpPDF in the standard layout.
''' </summary>
Public Class RicevuteTests

    <Fact>
    Public Sub LaRicevutaSocietaPortaLaDataDiStampa()
        Dim file = Path.Combine(Root, "ricevute.pdf")
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        Dim g = FormsAComune.NuovaGara(TypeStatoGara.AtletiInseriti)
                        Categoria(g, "M21", "A")
                        Atleta(g, "Rossi", "M21")
                        Assert.True(ExpPDF.Instance.StampaTutteRicevute(file, False))
                    End Sub)
        Using d = PdfDocument.Open(file)
            Assert.Contains(Date.Today.ToString("dd/MM/yyyy"), d.GetPage(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub LaClassificaSplitPortaLaDataDiStampa()
        Dim file = Path.Combine(Root, "split.pdf")
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        Dim g = FormsAComune.NuovaGara(TypeStatoGara.Partenza)
                        Dim p = Percorso(g, "A")
                        p.SequenzaPunti(0) = 31
                        p.SequenzaPunti(1) = 32
                        p.NumeroPunti = 2
                        Categoria(g, "M21", "A")
                        Dim a = Atleta(g, "Rossi", "M21")
                        a.TempoArrivo = TimeSpan.FromMinutes(30)
                        a.CodicePunto(0) = 31
                        a.TempoSplit(0) = TimeSpan.FromMinutes(10)
                        a.CodicePunto(1) = 32
                        a.TempoSplit(1) = TimeSpan.FromMinutes(20)
                        a.NumeroPunti = 2
                        a.Situazione = TypeSituazione.CLA
                        a.CalcolaTempoTotale(g)
                        Assert.True(ExpPDF.Instance.ExpPDFClassificaSplint(file, True))
                    End Sub)
        Using d = PdfDocument.Open(file)
            Assert.Contains(Date.Today.ToString("dd/MM/yyyy"), d.GetPage(1).Text)
        End Using
    End Sub

End Class
