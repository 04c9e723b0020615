Imports System.IO
Imports System.Text
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Symbols
Imports Xunit

Public Class SymbolsTests

    Private Shared Function Punto(nome As String, tipo As TypePunto, Optional codice As String = "") As DatiPunto
        Return New DatiPunto With {.Name = nome, .Type = tipo, .Code = codice}
    End Function

    ''' <summary>
    ''' A start, two controls and a finish of 150 m on course A (2.5 km, 50 m), category M21.
    ''' </summary>
    Private Shared Function Lista(Optional testuale As Boolean = False) As FileSymbols
        Dim fl As New FileSymbols With {.Description = "Coppa Test"}
        Dim s = Punto("S1", TypePunto.Start) : s.ImgA = 1001
        Dim p31 = Punto("31", TypePunto.Normal, "31") : p31.ImgD = 105 : p31.Text = "Sperone"
        p31.Dimension = TypeDimensioni.Dimensione : p31.Dim1 = "2" : p31.Dim2 = "3"
        Dim p32 = Punto("32", TypePunto.Normal, "32") : p32.Text = "Masso"
        Dim f = Punto("F", TypePunto.Finish) : f.ImgA = 10010 : f.Dim1 = "150"
        fl.Points.AddRange({s, p31, p32, f})
        Dim c As New DatiPercorsoLista With {.Name = "A", .Lenght = "2.5", .Climb = "50"}
        c.Points.AddRange({"S1", "31", "32", "F"})
        fl.Courses.Add(c)
        fl.Classes.Add(New DatiCategoriaLista With {.Name = "M21", .Course = "A", .UseText = testuale})
        Return fl
    End Function

    <Fact>
    Public Sub ListaSalvataSiRiapreUguale()
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  Dim fl = Lista()
                  doc.File.Points.AddRange(fl.Points)
                  doc.File.Courses.AddRange(fl.Courses)
                  doc.File.Classes.AddRange(fl.Classes)
                  doc.FileModificato = True
                  Dim nome = SymbolsEnv.File("lista.ld3")
                  doc.Salva(nome)
                  Assert.False(doc.FileModificato)
                  Assert.Equal(nome, doc.File.NomeFile)

                  Dim doc2 As New frmDocument(nome)
                  Assert.Equal(nome, doc2.File.NomeFile)
                  Assert.Equal({"S1", "31", "32", "F"}, doc2.File.Points.Select(Function(p) p.Name))
                  Dim p31 = doc2.File.GetPunto("31")
                  Assert.Equal({TypePunto.Normal, CType(105, Object), TypeDimensioni.Dimensione, "2", "3", "Sperone"},
                               {CType(p31.Type, Object), p31.ImgD, p31.Dimension, p31.Dim1, p31.Dim2, p31.Text})
                  Assert.Equal(1001, doc2.File.GetPunto("S1").ImgA)
                  Assert.Equal({"S1", "31", "32", "F"}, doc2.File.GetPercorso("A").Points)
                  Assert.Equal("A", doc2.File.GetCategoria("M21").Course)
              End Sub)
    End Sub

    ''' <summary>
    ''' An OCAD 11 course file: a header, one block of string indexes and the strings after it.
    ''' </summary>
    Private Shared Sub ScriviOcd(percorso As String, ParamArray stringhe() As Tuple(Of Integer, String))
        Using w As New BinaryWriter(IO.File.Create(percorso))
            w.Write(CShort(&HCAD)) : w.Write(CByte(3)) : w.Write(CByte(0)) : w.Write(CShort(11)) : w.Write(CShort(0))
            w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0)
            w.Write(64)
            w.Write(New Byte(64 - 36 - 1) {})
            w.Write(0)
            Dim pos = 64 + 4 + 256 * 16
            Dim dati As New List(Of Byte())
            For i = 0 To 255
                If i < stringhe.Length Then
                    Dim b = Encoding.UTF8.GetBytes(stringhe(i).Item2 & vbNullChar)
                    w.Write(pos) : w.Write(b.Length) : w.Write(stringhe(i).Item1) : w.Write(0)
                    pos += b.Length
                    dati.Add(b)
                Else
                    w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0)
                End If
            Next
            For Each b In dati
                w.Write(b)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OcadDaiPuntiAiPercorsiEAlleCategorie()
        Dim ocd = SymbolsEnv.File("corsa.ocd")
        ScriviOcd(ocd, Tuple.Create(1, "P" & vbTab & "Ys"),
                  Tuple.Create(1, "31" & vbTab & "Yc" & vbTab & "d1.3" & vbTab & "s2x3" & vbTab & "tSperone"),
                  Tuple.Create(1, "32" & vbTab & "Yc" & vbTab & "c0.101" & vbTab & "s1.5"),
                  Tuple.Create(1, "F1" & vbTab & "Yf"),
                  Tuple.Create(2, "A" & vbTab & "C50" & vbTab & "sP" & vbTab & "c31" & vbTab & "k" & vbTab & "c32" & vbTab & "fF1"),
                  Tuple.Create(3, "M21" & vbTab & "cA"))
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  doc.ImportaOcad(ocd)
                  Dim fl = doc.File
                  Assert.True(doc.FileModificato)
                  Assert.Equal({"P", "31", "32", "S1", "F1"}, fl.Points.Select(Function(p) p.Name))
                  Dim s = fl.GetPunto("P")
                  Assert.Equal({CType(TypePunto.Start, Object), 1001, ""}, {CType(s.Type, Object), s.ImgA, s.Code})
                  Dim p31 = fl.GetPunto("31")
                  Assert.Equal({CType(TypePunto.Normal, Object), "31", 107, TypeDimensioni.Dimensione, "2", "3", "Sperone"},
                               {CType(p31.Type, Object), p31.Code, p31.ImgD, p31.Dimension, p31.Dim1, p31.Dim2, p31.Text})
                  Dim p32 = fl.GetPunto("32")
                  Assert.Equal({CType(1012, Object), TypeDimensioni.Altezza, "1.5"}, {CType(p32.ImgC, Object), p32.Dimension, p32.Dim1})
                  Assert.Equal({CType(TypePunto.Special, Object), CInt(TypeIstruzioniSpeciali.Attraversamento)}, {CType(fl.GetPunto("S1").Type, Object), fl.GetPunto("S1").ImgA})
                  Assert.Equal({CType(TypePunto.Finish, Object), 10010}, {CType(fl.GetPunto("F1").Type, Object), fl.GetPunto("F1").ImgA})
                  Dim a = fl.GetPercorso("A")
                  Assert.Equal({"P", "31", "S1", "32", "F1"}, a.Points)
                  Assert.Equal("50", a.Climb)
                  Assert.Equal("A", fl.GetCategoria("M21").Course)
              End Sub)
    End Sub

    ''' <summary>
    ''' A second OCAD file added to the first (No to clearing) names its special point apart from
    ''' the first file's, so its course keeps its own symbol.
    ''' </summary>
    <Fact>
    Public Sub SecondoOcadAggiuntoNonRipeteINomi()
        Dim uno = SymbolsEnv.File("uno.ocd"), due = SymbolsEnv.File("due.ocd")
        ScriviOcd(uno, Tuple.Create(1, "31" & vbTab & "Yc"), Tuple.Create(2, "A" & vbTab & "c31" & vbTab & "k"))
        ScriviOcd(due, Tuple.Create(1, "32" & vbTab & "Yc"), Tuple.Create(2, "B" & vbTab & "c32" & vbTab & "g"))
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  doc.ImportaOcad(uno)
                  Using t As New Timer With {.Interval = 100}
                      AddHandler t.Tick, Sub()
                                             For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                                 m.DialogResult = DialogResult.No
                                                 m.Close()
                                             Next
                                         End Sub
                      t.Start()
                      doc.ImportaOcad(due)
                  End Using
                  Dim fl = doc.File
                  Assert.Equal({"31", "S1", "32", "S2"}, fl.Points.Select(Function(p) p.Name))
                  Assert.Equal({"32", "S2"}, fl.GetPercorso("B").Points)
                  Assert.Equal(CInt(TypeIstruzioniSpeciali.CambioCarta), fl.GetPunto("S2").ImgA)
              End Sub)
    End Sub

    <Fact>
    Public Sub PurplePenDaiPuntiAiPercorsi()
        Dim ppen = SymbolsEnv.File("corsa.ppen")
        IO.File.WriteAllText(ppen,
            "<?xml version=""1.0""?><PurplePen>" &
            "<control id=""1"" kind=""normal""><code>31</code><description box=""D"" iconid=""1.3"" /><description box=""F"" iconid=""10.1"">5/2</description></control>" &
            "<control id=""2"" kind=""normal""><code>32</code><description box=""C"" iconid=""0.1N"" /></control>" &
            "<control id=""3"" kind=""map-exchange"" />" &
            "<control id=""4"" kind=""finish""><description box=""all"" iconid=""14.3"" /></control>" &
            "<course id=""1""><name>A</name><first course-control=""1"" /></course>" &
            "<course-control id=""1"" control=""1""><next course-control=""2"" /></course-control>" &
            "<course-control id=""2"" control=""2""><next course-control=""3"" /></course-control>" &
            "<course-control id=""3"" control=""4"" />" &
            "</PurplePen>")
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  doc.ImportaPPen(ppen)
                  Dim fl = doc.File
                  Assert.Equal({"31", "32", "MAPEX", "14.3"}, fl.Points.Select(Function(p) p.Name))
                  Dim p31 = fl.GetPunto("31")
                  Assert.Equal({CType(TypePunto.Normal, Object), 107, TypeDimensioni.AltezzaPendio, "5", "2"},
                               {CType(p31.Type, Object), p31.ImgD, p31.Dimension, p31.Dim1, p31.Dim2})
                  Assert.Equal({CType(TypePunto.Special, Object), 10006}, {CType(fl.GetPunto("MAPEX").Type, Object), fl.GetPunto("MAPEX").ImgA})
                  Assert.Equal({CType(TypePunto.Finish, Object), 10010}, {CType(fl.GetPunto("14.3").Type, Object), fl.GetPunto("14.3").ImgA})
                  Assert.Equal({"31", "32", "14.3"}, fl.GetPercorso("A").Points)
              End Sub)
    End Sub

    ''' <summary>
    ''' Controls are numbered 1, 2 after the start; the finish row carries its distance.
    ''' </summary>
    <Fact>
    Public Sub CategoriaStampataInPdf()
        Dim fl = Lista()
        Dim pdf As String = Nothing
        RunUi(Sub() pdf = LDStampa.Instance.StampaListe(fl, fl.GetCategoria("M21"), 1, 0.6))
        Dim parole = Testo(pdf).Split(" "c)
        Assert.Equal({"1", "150", "2", "2.5", "2x3", "31", "32", "50", "Coppa", "M21", "Test", "www.evnovo.it"}, parole.OrderBy(Function(w) w, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub CategoriaTestualeStampataConITesti()
        Dim fl = Lista(True)
        Dim pdf As String = Nothing
        RunUi(Sub() pdf = LDStampa.Instance.StampaListe(fl, fl.GetCategoria("M21"), 1, 0.6))
        Dim t = Testo(pdf)
        Assert.Contains("Partenza", t)
        Assert.Contains("Sperone", t)
        Assert.Contains("Masso", t)
        Assert.Contains("150 m ultimo punto-arrivo", t)
    End Sub

    ''' <summary>
    ''' Printing all categories: an unknown category is logged and left out; a category without
    ''' its course stops the print.
    ''' </summary>
    <Fact>
    Public Sub TutteLeCategorieRegistranoGliErrori()
        Dim fl = Lista()
        Dim logs As New List(Of DatiErrore)
        Dim pdf As String = Nothing
        RunUi(Sub() pdf = LDStampa.Instance.StampaListe(fl, New Dictionary(Of String, Integer) From {{"M21", 2}, {"W21", 1}}, 0.6, False, logs))
        Assert.Equal({"Categoria mancante 'W21'"}, logs.Select(Function(l) l.Messaggio))
        Assert.Equal(2, Testo(pdf).Split(" "c).Count(Function(w) w = "M21"))

        fl.Classes.Add(New DatiCategoriaLista With {.Name = "W21", .Course = "B"})
        logs.Clear()
        RunUi(Sub() pdf = LDStampa.Instance.StampaListe(fl, New Dictionary(Of String, Integer) From {{"W21", 1}}, 0.6, False, logs))
        Assert.Null(pdf)
        Assert.Equal({"Manca percorso categoria 'W21'"}, logs.Select(Function(l) l.Messaggio))
    End Sub

    ''' <summary>
    ''' The point editor gets its column D symbol and then its column F dimensions from the symbol
    ''' picker; a column F symbol picked afterwards replaces the dimensions.
    ''' </summary>
    <Fact>
    Public Sub PuntoCompostoDalPannelloSimboli()
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  Using f As New FrmPunti(doc, Nothing)
                      f.Show()
                      f.TxtNome.Text = "33"
                      f.TxtCodice.Text = "133"
                      Clic(f.ImgD)
                      Dim simboli = Application.OpenForms.OfType(Of frmSimboli)().Single()
                      Clic(simboli._ImgD1_3)
                      Clic(f.ImgF)
                      simboli.OptF9.Checked = True
                      simboli.TxtF9A.Text = "3"
                      simboli.TxtF9B.Text = "4"
                      simboli.Close()
                      Assert.True(f.OptF9.Checked)
                      Assert.Equal("3x4", f.LblDimensioni1.Text)
                      Clic(f.CmdOk)
                      Assert.Equal({CType("33", Object), "133", 103, TypeDimensioni.Dimensione, "3", "4"},
                                   {CType(f.Punto.Name, Object), f.Punto.Code, f.Punto.ImgD, f.Punto.Dimension, f.Punto.Dim1, f.Punto.Dim2})

                      Clic(f.ImgF)
                      Clic(simboli._ImgF1_1)
                      simboli.Close()
                      Clic(f.CmdOk)
                      Assert.Equal({CType(701, Object), TypeDimensioni.None, ""}, {CType(f.Punto.ImgF, Object), f.Punto.Dimension, f.Punto.Dim1})
                      f.Close()
                  End Using
                  Assert.Empty(Application.OpenForms.OfType(Of frmSimboli)())
              End Sub)
    End Sub

    ''' <summary>
    ''' In column E mode the picker takes the column D symbols of every set, the last ones too.
    ''' </summary>
    <Fact>
    Public Sub ColonnaEPrendeGliUltimiSimboliDellaColonnaD()
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  Using f As New FrmPunti(doc, Nothing)
                      f.Show()
                      Clic(f.ImgE)
                      Dim simboli = Application.OpenForms.OfType(Of frmSimboli)().Single()
                      Clic(simboli._ImgD1_17)
                      Assert.Equal(117, f.SelectE)
                      Clic(simboli._ImgD4_13)
                      Assert.Equal(413, f.SelectE)
                      Clic(simboli._ImgD5_24)
                      Assert.Equal(524, f.SelectE)
                      simboli.Close()
                      f.Close()
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' A new finish, the special instructions and the local symbols, each from its own dialog.
    ''' </summary>
    <Fact>
    Public Sub DialoghiDelDocumento()
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  Using a As New FrmArrivo(doc, Nothing)
                      a.Show()
                      a.opt3.Checked = True
                      a.txtNome.Text = "F2"
                      a.TxtDistanza.Text = "200"
                      Clic(a.cmdOk)
                  End Using
                  Dim f2 = doc.File.GetPunto("F2")
                  Assert.Equal({CType(TypePunto.Finish, Object), 10008, "200"}, {CType(f2.Type, Object), f2.ImgA, f2.Dim1})

                  Using sp As New FrmSpeciali(doc)
                      sp.Show()
                      sp.CmbPunto(1).Text = "T1"
                      sp.TxtDistanza(1).Text = "80"
                      Dim elenco = Obterex.Symbols.My.MyProject.Forms.FrmElencoSpeciali
                      AddHandler elenco.Shown, Sub() Clic(elenco.flpSimboli.Controls.Cast(Of Button)().First(Function(b) CInt(b.Tag) = TypeIstruzioniSpeciali.Fettucciato))
                      Clic(sp.ImgSpeciale(1))
                      Clic(sp.CmdOk)
                  End Using
                  Dim t1 = doc.File.GetPunto("T1")
                  Assert.Equal({CType(TypePunto.Special, Object), 10001, "80"}, {CType(t1.Type, Object), t1.ImgA, t1.Dim1})

                  Using l As New FrmLocali
                      l.Show()
                      l.TxtDescrizione(0).Text = "Palo"
                      l.TxtDescrizione(2).Text = "Fontana"
                      Clic(l.CmdCancella(0))
                      Clic(l.CmdSalva)
                  End Using
                  Using l As New FrmLocali
                      l.Show()
                      Assert.Equal({"", "", "Fontana"}, {l.TxtDescrizione(0).Text, l.TxtDescrizione(1).Text, l.TxtDescrizione(2).Text})
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' An existing course opened in the course editor keeps all its points, the first one too,
    ''' when Ok is pressed without changes: the focus moving to Ok ends the edit of the first
    ''' cell (a blank cell would stop at a message box).
    ''' </summary>
    <Fact>
    Public Sub PercorsoRiapertoTieneIlPrimoPunto()
        RunUi(Sub()
                  Dim doc As New frmDocument("")
                  Dim fl = Lista()
                  doc.File.Points.AddRange(fl.Points)
                  Dim c = fl.Courses(0)
                  Using f As New FrmPercorsi(doc, c)
                      f.Show()
                      f.cmdOk.Select()
                      Assert.Equal("S1", f.Griglia(0, 0).Value)
                      Clic(f.cmdOk)
                      Assert.Equal(DialogResult.OK, f.DialogResult)
                  End Using
                  Assert.Equal({"S1", "31", "32", "F"}, c.Points)
              End Sub)
    End Sub

    ''' <summary>
    ''' The sheet image of the thermal slips and the course preview: below the category row, the
    ''' start row has its symbol in column A, the controls their number, the finish its distance.
    ''' </summary>
    <Fact>
    Public Sub ImmagineDellaLista()
        Dim fl = Lista()
        fl.Description = ""
        RunUi(Sub()
                  Using bmp = LDImage.Instance.CreaImmagine(fl, "M21")
                      Assert.Equal({800, 500}, {bmp.Width, bmp.Height})
                      Dim scuri = Function(x0 As Integer, y0 As Integer, w As Integer) Enumerable.Range(x0, w).Sum(Function(x) Enumerable.Range(y0 + 15, 70).Count(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.5F))
                      Assert.Equal(0, scuri(15, 100, 70))
                      Assert.NotEqual(0, scuri(15, 200, 70))
                      Assert.NotEqual(0, scuri(15, 300, 70))
                      Assert.NotEqual(0, scuri(300, 400, 200))
                  End Using
              End Sub)
    End Sub

End Class
