Imports System.IO
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The CSV of punches that RadioSender (009) exports, read through Importa › RadioSender › CSV.
''' </summary>
Public Class RadioSenderImportTests

    ''' <summary>
    ''' A control punch becomes the athlete's radio time and a point of the race, a finish punch his
    ''' finish time; an unknown card and a broken line are listed in the log window.
    ''' </summary>
    <Fact>
    Public Sub IPassaggiVannoAgliAtletiECardERigheErrateSonoElencate()
        Dim csv = Path.Combine(Root, "radiosender.csv")
        File.WriteAllLines(csv, {"Callero;Punto;Tipo;Tempo;OraPC;Inviato",
                                 "1001;31;2;10.05.00;2026-12-14 10:05:01;1",
                                 "1001;2;4;10.30.00;2026-12-14 10:30:01;0",
                                 "9999;31;2;10.06.00;2026-12-14 10:06:01;1",
                                 "riga;rotta"})
        Dim g As DatiGara = Nothing
        Dim a As DatiAtleta = Nothing
        Dim log As String = ""
        ConFinestra(Sub(main, r)
                        g = NuovaGara(TypeStatoGara.Partenza)
                        Categoria(g, "M21", "")
                        a = Atleta(g, "Primo", "M21")
                        a.CalleRo = 1001
                        Scegli(main, main.MnuImportaRadioSenderCSV)
                    End Sub,
                    Function(f) SceltaFile(f, csv),
                    Su(Of FrmLog)(Sub(f) log = Ctl(Of RichTextBox)(f, "txtLog").Text))
        Assert.True(g.PuntiRadio.ContainsKey(31))
        Assert.True(a.PuntiRadio.ContainsKey(31))
        Assert.NotEqual(TimeSpan.Zero, a.TempoArrivo)
        Assert.Contains("9999", log)
        Assert.Contains("riga;rotta", log)
    End Sub

End Class
