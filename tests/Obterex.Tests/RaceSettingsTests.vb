Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The race's timing system and start-grid type, chosen in the race information as the program
''' opens it.
''' </summary>
Public Class RaceSettingsTests

    <Fact>
    Public Sub NuovaGara_SistemaSportIdent_AbilitaControlloPunzonatureEScarichi()
        ConFinestra(Sub(main, r)
                        Scegli(main, main.mnuFileNew)
                        Dim g = MyEngine.Instance.Gara
                        Assert.Equal(TypeSistema.SportIdent, g.Sistema)
                        g.StatoGara = TypeStatoGara.Partenza
                        main.CambiaStato()
                        Assert.True(main.MnuGaraSportident.Enabled)
                        Assert.True(main.mnuImportaObterexReader.Enabled)
                    End Sub,
                    Su(Of FrmModificaGara)(Sub(f)
                                               Scrivi(f, "TxtDescrizione", "Sprint")
                                               Clic(f, "cmdPunzonatura")
                                               Clic(f, "cmdOk")
                                           End Sub),
                    Su(Of FrmPunzonatura)(Sub(f)
                                              Ctl(Of RadioButton)(f, "optTimeSportident").Checked = True
                                              Clic(f, "btnOk")
                                          End Sub))
    End Sub

    <Fact>
    Public Sub InformazioniGara_TipoGriglia_PreparaGriglieDaIntervalli()
        Dim a1, a2 As DatiAtleta
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        a1 = Atleta(g, "Primo", "M21")
                        a2 = Atleta(g, "Secondo", "M21")
                        Scegli(main, main.MnuModificaGara)
                        Assert.Equal(GrigliaType.Griglia, g.TipoGriglia)
                        Scegli(main, main.MnuGriglie)
                    End Sub,
                    Su(Of FrmModificaGara)(Sub(f)
                                               Ctl(Of ComboBox)(f, "cmbTipoGriglia").SelectedItem = GrigliaType.Griglia
                                               Clic(f, "cmdOk")
                                           End Sub),
                    Su(Of FrmGriglieWizard)(Sub(f)
                                                While Ctl(Of Button)(f, "cmdAvanti").Enabled
                                                    Clic(f, "cmdAvanti")
                                                End While
                                                Clic(f, "cmdFine")
                                            End Sub))
        Assert.NotEqual(a1.TempoPartenza, a2.TempoPartenza)
        Assert.Equal(TimeSpan.FromMinutes(2), (a1.TempoPartenza - a2.TempoPartenza).Duration())
    End Sub

    <Fact>
    Public Sub Griglie_MezzoMinutoConCinqueAtleti_CategoriaSeguenteNonSiSovrappone()
        Dim c2 As DatiCategoria = Nothing
        ConFinestra(Sub(main, r)
                        Dim g = NuovaGara(TypeStatoGara.AtletiInseriti)
                        g.TipoGriglia = GrigliaType.Griglia
                        Percorso(g, "A")
                        Categoria(g, "M21", "A")
                        c2 = Categoria(g, "W21", "A")
                        For i = 1 To 5
                            Atleta(g, "Uomo" & i, "M21")
                        Next
                        Atleta(g, "Donna", "W21")
                        Scegli(main, main.MnuGriglie)
                    End Sub,
                    Su(Of FrmGriglieWizard)(Sub(f)
                                                Ctl(Of CheckBox)(f, "chkUsaIntervallo30Sec").Checked = True
                                                Ctl(Of CheckBox)(f, "chkOrdineAutomaticoCategorie").Checked = True
                                                While Ctl(Of Button)(f, "cmdAvanti").Enabled
                                                    Clic(f, "cmdAvanti")
                                                End While
                                                Clic(f, "cmdFine")
                                            End Sub))
        ' Five starts 30 seconds apart take 2.5 minutes, so W21 starts at minute 3, not 2.
        Assert.Equal(3, c2.Min)
    End Sub

End Class
