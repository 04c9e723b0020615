Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports UglyToad.PdfPig
Imports Xunit

''' <summary>
''' The clubs' receipts (Stampe › Ricevute) drawn by ExpPDF in the standard layout.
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

End Class
