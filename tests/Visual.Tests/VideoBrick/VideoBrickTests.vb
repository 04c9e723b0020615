Imports System.IO
Imports Obterex
Imports Obterex.Prints
Imports Xunit
Imports VB = Visual

''' <summary>
''' The image display program (007), behind its licence check: its displays through the main
''' window, as a user starts them, and its settings files.
''' </summary>
Public Class VideoBrickTests

    ''' <summary>A main window shown on the given settings (its Load runs first).</summary>
    Private Shared Function ApriFinestra(f As VB.FileVisual) As VB.frmMain
        Dim main As New VB.frmMain
        main.Show()
        main.File = f
        main.CaricaDati()
        Return main
    End Function

    Private Shared Function Impostazioni() As VB.FileVisual
        Return New VB.FileVisual With {.NomeGara = NuovaGara(), .UsaFile = True, .Notifica = False, .Classifiche = True}
    End Function

    <Fact>
    Public Sub IlCicloAutomaticoMostraLaClassificaEPoiLaListaDiPartenzaDiIocVideo()
        RunUi(Sub()
                  Using New Risponditore()
                      Dim f = Impostazioni()
                      f.Categorie.Add("M21")
                      Dim main = ApriFinestra(f)
                      f.Tempo = 1
                      main.CmdVisual.PerformClick()
                      Dim frm = Application.OpenForms.OfType(Of VB.FrmVisual)().Single()
                      Dim gara = MyEngine.Instance.Gara
                      Dim video As New IocVideo(IOCPrintConfig.GetConfig(CType(f.Grafica, IOCConfigs)))
                      Dim cat = gara.GetCategoria("M21")
                      Assert.Equal(Pixel(video.ExportResultList(gara, cat, 0, False)), Pixel(frm.ImgClass1.Image))
                      Dim partenze = Pixel(video.ExportStartList(gara, cat, 0))
                      Assert.True(Attendi(Function() frm.imgClass2.Visible AndAlso Pixel(frm.imgClass2.Image).SequenceEqual(partenze), 15))
                      frm.Close()
                      Assert.True(main.CmdVisual.Visible)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub UnaGaraNonAncoraPresenteAllAvvioSiMostraQuandoArriva()
        RunUi(Sub()
                  Using New Risponditore()
                      Dim f = Impostazioni()
                      f.ListePartenza = False
                      Dim gara = f.NomeGara
                      f.NomeGara = Path.Combine(Root, "arriva.og4")
                      MyEngine.Instance.ChiudiProgetto()
                      Dim main = ApriFinestra(f)
                      f.Tempo = 1
                      main.CmdVisual.PerformClick()
                      Dim frm = Application.OpenForms.OfType(Of VB.FrmVisual)().Single()
                      Assert.Null(frm.ImgClass1.Image)
                      IO.File.Copy(gara, f.NomeGara)
                      Assert.True(Attendi(Function() frm.ImgClass1.Image IsNot Nothing, 15))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub IlPannelloDiControlloSceglieLaSchermataDelVideoManuale()
        RunUi(Sub()
                  MyEngine.Instance.Opzioni.Extra.Add(281979)
                  Try
                      Using New Risponditore()
                          Dim f = Impostazioni()
                          f.ModAutomatica = False
                          Dim main = ApriFinestra(f)
                          main.CmdVisual.PerformClick()
                          Dim video = Application.OpenForms.OfType(Of VB.FrmVisualManual)().Single()
                          Dim pannello = Application.OpenForms.OfType(Of VB.frmControlPanel)().Single()
                          pannello.Schermata.Categoria1 = "W21"
                          pannello.cmdClassifica.PerformClick()
                          Dim gara = MyEngine.Instance.Gara
                          Dim attesa = Pixel(New IocVideo(IOCPrintConfig.GetConfig(CType(f.Grafica, IOCConfigs))).ExportResultList(gara, gara.GetCategoria("W21"), 0, False))
                          Assert.True(Attendi(Function() video.imgSchermata.Image IsNot Nothing AndAlso Pixel(video.imgSchermata.Image).SequenceEqual(attesa), 10))
                          ' A screen that can't be shown is reported in the panel's status bar.
                          pannello.Schermata.Sponsor = New VB.DatiSponsor With {.Nome = "Bar", .File = Path.Combine(Root, "manca.png")}
                          pannello.cmdSponsor.PerformClick()
                          Assert.True(Attendi(Function() pannello.txtStatusMessage.Text <> "", 10))
                          video.Close()
                          Assert.True(pannello.IsDisposed)
                      End Using
                  Finally
                      MyEngine.Instance.Opzioni.Extra.Remove(281979)
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub IlModuloConcedeLaGraficaPersonalizzataCheSiModificaNelSuoEditor()
        RunUi(Sub()
                  MyEngine.Instance.Opzioni.Extra.Add(444844)
                  Try
                      Using New Risponditore(Sub(frm)
                                                 Dim editor = TryCast(frm, VB.FrmVideo)
                                                 If editor Is Nothing Then Return
                                                 DirectCast(editor.grdConfig.SelectedObject, IOCPrintConfig).Titolo = "Finale"
                                                 editor.cmdOk.PerformClick()
                                             End Sub)
                          Dim main As New VB.frmMain
                          main.Show()
                          Assert.Equal({"Custom"}, main.cmbTipoGrafica.Items.Cast(Of Object).Select(Function(x) x.ToString()))
                          Assert.Equal(CInt(IOCConfigs.Custom), main.File.Grafica)
                          Dim prima = main.File.GraficaCustom
                          main.cmdGraficaCustom.PerformClick()
                          Assert.Equal("Finale", main.File.GraficaCustom.Titolo)
                          Assert.NotEqual("Finale", prima.Titolo)
                      End Using
                  Finally
                      MyEngine.Instance.Opzioni.Extra.Remove(444844)
                  End Try
              End Sub)
    End Sub

    <Fact>
    Public Sub LeImpostazioniSalvateInOv3SiRiapronoEUnFileOv2SiLegge()
        Dim f As New VB.FileVisual With {.NomeGara = "gara.og4", .Tempo = 30, .Podio = True, .Grafica = IOCConfigs.Custom}
        f.Sponsors.Add(New VB.DatiSponsor With {.Nome = "Bar", .File = "bar.png", .Tempo = 7})
        f.Categorie.Add("M21")
        f.GraficaCustom.Titolo = "Finale"
        Dim ov3 = Path.Combine(Root, "impostazioni.ov3")
        f.SalvaFile(ov3)

        Dim g As New VB.FileVisual
        g.ApriFile(ov3)
        Assert.Equal(("gara.og4", 30, True, CInt(IOCConfigs.Custom)), (g.NomeGara, g.Tempo, g.Podio, g.Grafica))
        Assert.Equal(("Bar", "bar.png", 7), (g.Sponsors.Single().Nome, g.Sponsors.Single().File, g.Sponsors.Single().Tempo))
        Assert.Equal({"M21"}, g.Categorie)
        Assert.Equal("Finale", g.GraficaCustom.Titolo)

        ' The older program's files (Obterex Visual, version 210) open too; others don't.
        Dim ov2 = Path.Combine(Root, "impostazioni.ov2")
        IO.File.WriteAllText(ov2, IO.File.ReadAllText(ov3).Replace("EVNOVO OBTEREX VIDEOBRICK", "EVNOVO OBTEREX VISUAL").Replace("""300""", """210"""))
        Dim h As New VB.FileVisual
        h.ApriFile(ov2)
        Assert.Equal(30, h.Tempo)
        IO.File.WriteAllText(ov2, IO.File.ReadAllText(ov2).Replace("""210""", """200"""))
        Assert.Throws(Of Exception)(Sub() h.ApriFile(ov2))
    End Sub

    ''' <summary>File › Apri shows each opened file's relay mode in its Opzioni box.</summary>
    <Fact>
    Public Sub ApriMostraLaModalitaStaffetteDelFile()
        Dim staffette = Path.Combine(Root, "staffette.ov3")
        Dim singoli = Path.Combine(Root, "singoli.ov3")
        Call New VB.FileVisual With {.NomeGara = "staffette.og4", .Staffette = True}.SalvaFile(staffette)
        Call New VB.FileVisual With {.NomeGara = "singoli.og4"}.SalvaFile(singoli)
        RunUi(Sub()
                  Dim scelta = staffette
                  Using New Risponditore(Sub(frm) SceltaFile(frm, scelta))
                      Dim main = ApriFinestra(New VB.FileVisual)
                      main.mnuFileOpen.PerformClick()
                      Assert.True(main.File.Staffette)
                      Assert.True(main.chkStaffette.Checked)
                      scelta = singoli
                      main.mnuFileOpen.PerformClick()
                      Assert.False(main.chkStaffette.Checked)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ChiudiChiudeIlFileDopoAverChiestoSeSalvarlo()
        RunUi(Sub()
                  Using r As New Risponditore()
                      Dim f As New VB.FileVisual
                      Dim main = ApriFinestra(f)
                      main.TxtFileGara.Text = "gara.og4"
                      f.NomeGara = "gara.og4"
                      r.Risposta = DialogResult.Cancel
                      main.mnuFileClose.PerformClick()
                      Assert.Same(f, main.File)
                      r.Risposta = DialogResult.No
                      main.mnuFileClose.PerformClick()
                      Assert.NotSame(f, main.File)
                      Assert.Equal("", main.TxtFileGara.Text)
                      Assert.Equal("Obterex", main.File.Sponsors.Single().Nome)
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' After Nuovo, Salva asks for a new file instead of writing over the one opened before, and
    ''' a Save As cancelled from Nuovo's "save changes?" keeps the edited settings.
    ''' </summary>
    <Fact>
    Public Sub NuovoNonSovrascriveIlFileApertoNePerdeLeModifiche()
        Dim ov3 = Path.Combine(Root, "aperto.ov3")
        Dim aperto As New VB.FileVisual With {.NomeGara = "aperto.og4"}
        aperto.SalvaFile(ov3)
        Dim prima = IO.File.ReadAllText(ov3)
        RunUi(Sub()
                  Dim scelta = ov3
                  Using r As New Risponditore(Sub(frm) SceltaFile(frm, scelta))
                      Dim main = ApriFinestra(New VB.FileVisual)
                      main.mnuFileOpen.PerformClick()
                      Assert.Equal("aperto.og4", main.File.NomeGara)
                      scelta = Nothing
                      r.Risposta = DialogResult.No
                      main.mnuFileNew.PerformClick()
                      main.File.NomeGara = "nuova.og4"
                      main.mnuFileSave.PerformClick()
                      Assert.Equal(prima, IO.File.ReadAllText(ov3))

                      Dim modificato = main.File
                      r.Risposta = DialogResult.Yes
                      main.mnuFileNew.PerformClick()
                      Assert.Same(modificato, main.File)
                  End Using
              End Sub)
    End Sub

End Class
