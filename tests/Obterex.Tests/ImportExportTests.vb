Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The results exports of the Esporta menu written by ExpWinSplits and ExportFiso, through their
''' menu items, on a race under way with a classified runner and one who missed control 32.
''' </summary>
Public Class ImportExportTests

    Private Shared Function Corridore(g As DatiGara, nome As String, partenza As Integer, arrivo As Integer, ParamArray punti() As Integer) As DatiAtleta
        Dim a = Atleta(g, nome, "M21")
        a.TempoPartenza = TimeSpan.FromMinutes(partenza)
        a.TempoArrivo = TimeSpan.FromMinutes(arrivo)
        For i = 0 To punti.Length - 1 Step 2
            a.CodicePunto(i \ 2) = punti(i)
            a.TempoSplit(i \ 2) = TimeSpan.FromMinutes(punti(i + 1))
        Next
        a.NumeroPunti = punti.Length \ 2
        a.Situazione = If(a.NumeroPunti = 3, TypeSituazione.CLA, TypeSituazione.MAN)
        a.CalcolaTempoTotale(g)
        Return a
    End Function

    Private Shared Sub Esporta(voce As Func(Of frmMain, Windows.Forms.ToolStripMenuItem), dati As String, Optional prima As Action(Of frmMain) = Nothing,
                               Optional gestore As Func(Of Windows.Forms.Form, Boolean) = Nothing)
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        Dim g = FormsAComune.NuovaGara(TypeStatoGara.Partenza)
                        Dim p = Percorso(g, "A")
                        p.SequenzaPunti(0) = 31
                        p.SequenzaPunti(1) = 32
                        p.SequenzaPunti(2) = 33
                        p.NumeroPunti = 3
                        Categoria(g, "M21", "A")
                        Corridore(g, "Primo", 0, 40, 31, 10, 32, 20, 33, 30)
                        Corridore(g, "Secondo", 5, 50, 31, 12, 33, 33)
                        prima?.Invoke(main)
                        Scegli(main, voce(main))
                    End Sub,
                    Function(f) SceltaFile(f, dati) OrElse (gestore IsNot Nothing AndAlso gestore(f)))
    End Sub

    ''' <summary>
    ''' WinSplits text: a category, its leg lengths, then each runner's name, club, start of the
    ''' clock and leg times, a control not punched as "-".
    ''' </summary>
    <Fact>
    Public Sub WinSplits_TempiDiTrattaPerCategoria()
        Dim dati = Path.Combine(Root, "winsplits.txt")
        Esporta(Function(m) m.MnuEsportaFormatoWinSplitsTxt, dati)
        Dim righe = File.ReadAllLines(dati)
        Assert.Equal({"Prova", "M21", "0" & vbTab & "0" & vbTab & "0" & vbTab & "0"}, {righe(0), righe(2), righe(3)})
        Assert.Contains("Primo", righe(4))
        Assert.Equal({"10.00.00", String.Join(vbTab, "10.00", "10.00", "10.00", "10.00")}, {righe(6), righe(7)})
        Assert.Contains("Secondo", righe(8))
        Assert.Equal({"10.05.00", String.Join(vbTab, "12.00", "-", "21.00", "12.00")}, {righe(10), righe(11)})
    End Sub

    ''' <summary>
    ''' The delegate's dati: the race dati, saved, and its IOF 3.0 results in one zip.
    ''' </summary>
    <Fact>
    Public Sub FisoDelegato_ZipConGaraERisultati()
        Dim zip = Path.Combine(Root, "delegato.zip")
        Dim og4 = Path.Combine(Root, "delegato.og4")
        Esporta(Function(m) m.mnuEsportaFisoDelegato, zip, Sub(main) main.SalvaFile(og4))
        Using z = Ionic.Zip.ZipFile.Read(zip)
            Assert.Equal({"delegato.og4", "risultati.xml"}, z.EntryFileNames.OrderBy(Function(n) n))
            Using ms As New MemoryStream
                z("risultati.xml").Extract(ms)
                Dim xml = Text.Encoding.UTF8.GetString(ms.ToArray())
                Assert.Contains("ResultList", xml)
                Assert.Contains("Secondo", xml)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Esporta › Formato Txt › Classifica Categoria: the ranking of the chosen category.
    ''' </summary>
    <Fact>
    Public Sub TxtClassificaCategoria_ScriveLaClassifica()
        Dim dati = Path.Combine(Root, "classifica-m21.txt")
        Esporta(Function(m) m.MnuExpTxtClassCategorie, dati, gestore:=Su(Of FrmSelCategorie)(Sub(f)
                                                                                                 Ctl(Of Windows.Forms.ComboBox)(f, "CmbCategoria").SelectedIndex = 0
                                                                                                 Clic(f, "CmdOk")
                                                                                             End Sub))
        Assert.StartsWith(LM.T("CLASSIFICA") & " - OBTEREX", File.ReadAllLines(dati)(0))
    End Sub

    ''' <summary>
    ''' Classifica Completa and File per FISO (Formato Txt) to a file that cannot be written (in
    ''' /proc): each shows its error box, and neither then says the file was created.
    ''' </summary>
    <Fact>
    Public Sub TxtClassificaEFiso_FileNonScrivibile_NessunFileCreato()
        Dim errori = 0
        Dim messaggi As New List(Of String)
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        FormsAComune.NuovaGara(TypeStatoGara.Partenza)
                        Scegli(main, main.MnuExpTxtClassifica)
                        Scegli(main, main.MnuExpTxtFileFiso)
                        messaggi.AddRange(r.Messaggi)
                    End Sub,
                    Function(f) SceltaFile(f, "/proc/classifica.txt"),
                    Function(f)
                        If f.GetType().Name <> "MsgBoxExDialog" Then Return False
                        errori += 1
                        f.Close()
                        Return True
                    End Function)
        Assert.Equal(2, errori)
        Assert.DoesNotContain(messaggi, Function(m) m.Contains("classifica.txt"))
    End Sub

    ''' <summary>
    ''' A centred line goes to the caller's printer, one line down its page.
    ''' </summary>
    <Fact>
    Public Sub RigaCentrataSullaStampanteDelChiamante()
        Dim prn As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer With {.FontSize = 20}
        Exp.StampaRigaCentro(prn, "Prova", 0, 4000)
        Assert.True(prn.CurrentY > 0)
    End Sub

End Class
