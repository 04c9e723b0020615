Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The race-file jobs of the File menu, run through frmMain's own handlers and dialogs.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub NuovaSalvaConNomeApriERecentiPassanoPerIlFile()
        Dim file = Path.Combine(Root, "prova.og4")
        Dim descrizione = "Gara di prova"
        Dim scelta As String = Nothing
        RunUi(Sub()
                  Using r As New Risponditore(Function(f) InfoGara(f, descrizione) OrElse SceltaFile(f, scelta))
                      Dim main = ApriFinestra(r)

                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                      Assert.Equal(TypeStatoGara.FileNuovo, MyEngine.Instance.Gara.StatoGara)

                      scelta = file
                      main.mnuFileSaveAs_Click(Nothing, EventArgs.Empty)
                      Assert.True(IO.File.Exists(file))
                      Assert.Equal(file, MyEngine.Instance.Opzioni.FileRecenti(0))
                      Assert.Equal("prova", main.MnuFileFilesRecenti1.Text)

                      descrizione = "Seconda"
                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                      Assert.Equal("Seconda", MyEngine.Instance.Gara.DescrizioneGara)

                      main.mnuFileOpen_Click(Nothing, EventArgs.Empty)
                      Assert.Equal("Gara di prova", MyEngine.Instance.Gara.DescrizioneGara)
                      Assert.True(IO.File.Exists(file & ".lock"))

                      ' Saving over the file keeps the previous version as the first backup.
                      main.mnuFileSave_Click(Nothing, EventArgs.Empty)
                      Assert.True(IO.File.Exists(Path.Combine(MyEngine.Instance.CartellaBackup, "prova.bak1")))

                      descrizione = "Terza"
                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                      Assert.False(IO.File.Exists(file & ".lock"))
                      main.MnuFileFilesRecenti1_Click(Nothing, EventArgs.Empty)
                      Assert.Equal("Gara di prova", MyEngine.Instance.Gara.DescrizioneGara)

                      main.Close()
                  End Using
              End Sub)
        ' Closing the window saved the options: the recent files are read back.
        MyEngine.Instance.Opzioni.FileRecenti(0) = ""
        MyEngine.Instance.ApriOpzioni()
        Assert.Equal(file, MyEngine.Instance.Opzioni.FileRecenti(0))
        Assert.False(IO.File.Exists(file & ".lock"))
    End Sub

    <Fact>
    Public Sub UnaGaraOg3SiApreComeCopiaOg4()
        Dim og3 = Path.Combine(Root, "vecchia.og3")
        RunUi(Sub()
                  Using r As New Risponditore(Function(f) InfoGara(f, "Vecchia") OrElse SceltaFile(f, og3))
                      Dim main = ApriFinestra(r)
                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                      main.SalvaFile(og3)
                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)

                      r.Risposta = DialogResult.Yes
                      main.mnuFileOpen_Click(Nothing, EventArgs.Empty)
                      Assert.Equal(Path.ChangeExtension(og3, ".og4"), MyEngine.Instance.PercorsoFile)
                      Assert.Equal("Vecchia", MyEngine.Instance.Gara.DescrizioneGara)
                      Assert.True(IO.File.Exists(og3))
                      main.Close()
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub ChiusuraConSalvataggioNonRiuscitoLasciaLaGaraAperta()
        Dim chiusa As Boolean
        ConFinestra(Sub(main, r)
                        main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                        MyEngine.Instance.ProgettoModificato = True
                        AddHandler main.FormClosed, Sub() chiusa = True
                        ' Yes to saving, then Save As is cancelled: nothing is written.
                        r.Risposta = DialogResult.Yes
                        main.Close()
                        Assert.False(chiusa)
                        Assert.Equal(TypeStatoGara.FileNuovo, MyEngine.Instance.Gara.StatoGara)
                    End Sub,
                    Function(f) InfoGara(f, "Non salvata"),
                    Function(f)
                        If TypeOf f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f) IsNot FileDialog Then Return False
                        f.Close()
                        Return True
                    End Function)
    End Sub
End Class
