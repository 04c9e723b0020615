Imports System.IO
Imports NPOI.SS.UserModel
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The Excel exports of ExpXls (written through NPOIUtils), read back by the program's own import
''' or by NPOI.
''' </summary>
Public Class XlsTests

    Private Shared Sub ConGara(azione As Action(Of frmMain))
        RunUi(Sub()
                  Using r As New Risponditore(Function(f) InfoGara(f, "Gara XLS"))
                      Dim main = ApriFinestra(r)
                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                      azione(main)
                      main.Close()
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub IPercorsiEsportatiSiReimportanoUguali()
        Dim file = Path.Combine(Root, "percorsi.xls")
        ConGara(Sub(main)
                    Dim gara = MyEngine.Instance.Gara
                    Dim p As New DatiPercorso With {.Nome = "Lungo", .Lunghezza = "5200", .Dislivello = "180", .NumeroPunti = 3}
                    p.SequenzaPunti(0) = 31
                    p.SequenzaPunti(1) = 45
                    p.SequenzaPunti(2) = 100
                    gara.AddPercorso(p)
                    ExpXls.Instance.ExpXlsPercorsi(file)

                    gara.Percorsi.Clear()
                    ImportExcel.Instance.ImportaPercorsi(file, TypeImportaPercorsi.Tutto, TypeCreazionePercorsi.CreaNuovo)
                    Dim letto = gara.Percorsi.Values.Single()
                    Assert.Equal("Lungo", letto.Nome)
                    Assert.Equal(5200, letto.LunghezzaM)
                    Assert.Equal(180, letto.DislivelloM)
                    Assert.Equal({31, 45, 100}, letto.SequenzaPunti.Take(letto.NumeroPunti).ToArray())
                End Sub)
    End Sub

    <Fact>
    Public Sub LaGrigliaInXlsxHaTitoliEUnaRigaPerAtleta()
        Dim file = Path.Combine(Root, "griglia.xlsx")
        ConGara(Sub(main)
                    Dim gara = MyEngine.Instance.Gara
                    gara.AddAtleta(New DatiAtleta With {.Cognome = "Verdi", .Nome = "Ugo", .Pettorale = 7, .Societa = "Club",
                                                        .Categoria = "W21", .TempoPartenza = TimeSpan.FromMinutes(3)})
                    ExpXls.Instance.ExpXlsGrigliaTempi(file)
                End Sub)
        Using st = IO.File.OpenRead(file)
            Dim sheet = WorkbookFactory.Create(st).GetSheetAt(0)
            Assert.Contains("Gara XLS", sheet.GetRow(1).GetCell(0).StringCellValue)
            Dim riga = sheet.GetRow(6)
            Assert.Equal("00:03:00", riga.GetCell(0).StringCellValue)
            Assert.Equal(7, riga.GetCell(1).NumericCellValue)
            Assert.Contains("Verdi", riga.GetCell(2).StringCellValue)
        End Using
    End Sub

    <Fact>
    Public Sub IPiazzamentiJWOCRiferisconoIlFileCreato()
        Dim file = Path.Combine(Root, "piazzamenti.xls")
        ConGara(Sub(main)
                    Assert.True(ExpXls.Instance.ExpXlsPiazzamentiJWOC(file))
                End Sub)
        Assert.True(IO.File.Exists(file))
    End Sub

    ''' <summary>
    ''' The main race's own columns with the start of a day not set up yet: that cell stays empty.
    ''' </summary>
    <Fact>
    Public Sub LaPartenzaDiUnGiornoNonPreparatoEVuota()
        Dim file = Path.Combine(Root, "partenze-md.xls")
        ConFinestra(Sub(main, r)
                        Dim p As New DatiProgetto(TypeProgetto.MultiDays)
                        MyEngine.Instance.NuovoProgetto(p)
                        p.GaraMain = p.CreaGaraMain()
                        p.Gara = p.GaraMain
                        Categoria(p.GaraMain, "M21", "A")
                        Atleta(p.GaraMain, "Rossi", "M21")
                        p.Gare.Add(p.CreaNuovaGaraHeader())
                        ExpXls.Instance.ExpXlsPersonalizzatoHelper(file, False, New List(Of String) From {LM.T("Cognome"), LM.T("TempoPartenza Gara {0}", 1)})
                    End Sub)
        Using st = IO.File.OpenRead(file)
            Dim riga = WorkbookFactory.Create(st).GetSheetAt(0).GetRow(0)
            Assert.Equal({"Rossi", ""}, {riga.GetCell(0).StringCellValue, riga.GetCell(1).StringCellValue})
        End Using
    End Sub
End Class
