Imports System.IO
Imports Obterex
Imports Xunit
Imports VS = Visual

''' <summary>
''' The grid display program (027): its display window through the main window, as a user starts
''' it, its category choice and its settings files.
''' </summary>
Public Class VisualTests

    ''' <summary>A main window shown on the given settings (its Load runs first).</summary>
    Private Shared Function ApriFinestra(f As VS.FileVisual) As VS.frmMain
        Dim main As New VS.frmMain
        main.Show()
        main.File = f
        main.CaricaDati()
        Return main
    End Function

    ''' <summary>Results only, one second a category, errors in the display's bottom line.</summary>
    Private Shared Function Impostazioni() As VS.FileVisual
        Return New VS.FileVisual With {.NomeGara = NuovaGara(), .UsaFile = True, .Notifica = False, .ListePartenza = False, .Classifiche = True}
    End Function

    ''' <summary>The display started from the main window's button, one second a category.</summary>
    Private Shared Function Visualizza(main As VS.frmMain) As VS.FrmVisual
        main.File.Tempo = 1
        main.CmdVisual.PerformClick()
        Return Application.OpenForms.OfType(Of VS.FrmVisual)().Single()
    End Function

    Private Shared Function Righe(frm As VS.FrmVisual) As List(Of String)
        Return frm.Griglia.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) c.OwningColumn.Visible).Select(Function(c) c.Value))).ToList()
    End Function

    <Fact>
    Public Sub LaGrigliaMostraLaClassificaDellaPrimaCategoriaEPoiDellaSeguente()
        RunUi(Sub()
                  Using New Risponditore()
                      Dim main = ApriFinestra(Impostazioni())
                      Dim frm = Visualizza(main)
                      Assert.Equal("Coppa Test", frm.lblDescrizione.Text)
                      Assert.Equal("M21 - Classifica", frm.lblTitolo.Text)
                      Assert.Equal({"1 Verdi Anna OK Nord 00:35:00", "2 Rossi Anna OK Nord 00:40:00"}, Righe(frm))
                      Assert.True(Attendi(Function() frm.lblTitolo.Text = "W21 - Classifica", 10))
                      Assert.Equal({"1 Bianchi Anna OK Nord 00:50:00"}, Righe(frm))
                      Assert.False(frm.LblVisual.Visible)
                      main.cmdChiudi.PerformClick()
                      Assert.True(frm.IsDisposed)
                      Assert.True(main.CmdVisual.Visible)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ConPartenzeEClassificheIlCicloSeguenteMostraLePartenzeInOrario()
        RunUi(Sub()
                  Using New Risponditore()
                      Dim f = Impostazioni()
                      f.ListePartenza = True
                      f.TempoAssoluto = True
                      Dim frm = Visualizza(ApriFinestra(f))
                      Assert.Equal("M21 - Classifica", frm.lblTitolo.Text)
                      Assert.True(Attendi(Function() frm.lblTitolo.Text = "M21 - Lista di Partenza", 10))
                      Assert.Equal({"101 Rossi Anna OK Nord 10:12:00", "102 Verdi Anna OK Nord 10:14:00"}, Righe(frm))
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub LoSponsorSegueLUltimaCategoriaDelCiclo()
        RunUi(Sub()
                  Using New Risponditore()
                      Dim f = Impostazioni()
                      f.Sponsors.Add(New VS.DatiSponsor With {.Nome = "Obterex", .File = "Default", .Tempo = 1})
                      Dim frm = Visualizza(ApriFinestra(f))
                      Assert.True(Attendi(Function() frm.lblTitolo.Text.StartsWith("W21"), 10))
                      Assert.False(frm.imgSponsor.Visible)
                      Assert.True(Attendi(Function() frm.imgSponsor.Visible, 10))
                      Assert.False(frm.Griglia.Visible)
                      Assert.True(Attendi(Function() frm.Griglia.Visible, 10))
                      Assert.Equal("M21 - Classifica", frm.lblTitolo.Text)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub UnaGaraCheNonSiApreSiSegnalaSottoLaGriglia()
        RunUi(Sub()
                  Using New Risponditore()
                      Dim f = Impostazioni()
                      f.NomeGara = Path.Combine(Root, "manca.og4")
                      Dim main = ApriFinestra(f)
                      MyEngine.Instance.ChiudiProgetto()
                      Dim frm = Visualizza(main)
                      Assert.True(frm.LblVisual.Visible)
                      Assert.StartsWith("Errore apertura file: ", frm.LblVisual.Text)
                      Assert.Equal(0, frm.Griglia.RowCount)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub LeCategorieScelteSonoQuelleMostrate()
        RunUi(Sub()
                  Using New Risponditore(Sub(frm)
                                             Dim scelta = TryCast(frm, VS.frmCategorie)
                                             If scelta Is Nothing OrElse scelta.ListBox1.Items.Count = 0 Then Return
                                             scelta.ListBox2.Items.Add("W21")
                                             scelta.cmdOk.PerformClick()
                                         End Sub)
                      Dim main = ApriFinestra(Impostazioni())
                      main.cmdCategorie.PerformClick()
                      Assert.Equal({"W21"}, main.File.Categorie)
                      Dim frm = Visualizza(main)
                      Assert.Equal("W21 - Classifica", frm.lblTitolo.Text)
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub LeImpostazioniSalvateInOv2SiRiaprono()
        Dim f As New VS.FileVisual With {.NomeGara = "gara.og4", .Tempo = 30, .Accorpate = True, .TempoAssoluto = True}
        f.Sponsors.Add(New VS.DatiSponsor With {.Nome = "Bar", .File = "bar.png", .Tempo = 7})
        f.Categorie.Add("M21")
        Dim ov2 = Path.Combine(Root, "impostazioni.ov2")
        f.SalvaFile(ov2)

        Dim g As New VS.FileVisual
        g.ApriFile(ov2)
        Assert.Equal(("gara.og4", 30, True, True), (g.NomeGara, g.Tempo, g.Accorpate, g.TempoAssoluto))
        Assert.Equal(("Bar", "bar.png", 7), (g.Sponsors.Single().Nome, g.Sponsors.Single().File, g.Sponsors.Single().Tempo))
        Assert.Equal({"M21"}, g.Categorie)
        ' A file of the newer program (Videobrick, .ov3) is not read.
        IO.File.WriteAllText(ov2, IO.File.ReadAllText(ov2).Replace("EVNOVO OBTEREX VISUAL", "EVNOVO OBTEREX VIDEOBRICK"))
        Assert.Throws(Of Exception)(Sub() g.ApriFile(ov2))
    End Sub

    ''' <summary>File › Apri shows each opened file's relay mode in its Opzioni box.</summary>
    <Fact>
    Public Sub ApriMostraLaModalitaStaffetteDelFile()
        Dim staffette = Path.Combine(Root, "staffette.ov2")
        Dim singoli = Path.Combine(Root, "singoli.ov2")
        Call New VS.FileVisual With {.NomeGara = "staffette.og4", .Staffette = True}.SalvaFile(staffette)
        Call New VS.FileVisual With {.NomeGara = "singoli.og4"}.SalvaFile(singoli)
        RunUi(Sub()
                  Dim scelta = staffette
                  Using New Risponditore(Sub(frm) SceltaFile(frm, scelta))
                      Dim main = ApriFinestra(New VS.FileVisual)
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
                      Dim f As New VS.FileVisual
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
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' After Nuovo, Salva asks for a new file instead of writing over the one opened before, and
    ''' a Save As cancelled from Nuovo's "save changes?" keeps the edited settings.
    ''' </summary>
    <Fact>
    Public Sub NuovoNonSovrascriveIlFileApertoNePerdeLeModifiche()
        Dim ov2 = Path.Combine(Root, "aperto.ov2")
        Dim aperto As New VS.FileVisual With {.NomeGara = "aperto.og4"}
        aperto.SalvaFile(ov2)
        Dim prima = IO.File.ReadAllText(ov2)
        RunUi(Sub()
                  Dim scelta = ov2
                  Using r As New Risponditore(Sub(frm) SceltaFile(frm, scelta))
                      Dim main = ApriFinestra(New VS.FileVisual)
                      main.mnuFileOpen.PerformClick()
                      Assert.Equal("aperto.og4", main.File.NomeGara)
                      scelta = Nothing
                      r.Risposta = DialogResult.No
                      main.mnuFileNew.PerformClick()
                      main.File.NomeGara = "nuova.og4"
                      main.mnuFileSave.PerformClick()
                      Assert.Equal(prima, IO.File.ReadAllText(ov2))

                      Dim modificato = main.File
                      r.Risposta = DialogResult.Yes
                      main.mnuFileNew.PerformClick()
                      Assert.Same(modificato, main.File)
                  End Using
              End Sub)
    End Sub

End Class
