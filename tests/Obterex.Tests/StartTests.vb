Imports System.IO
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The start path: the program itself up to its main window, the refusing licence check and
''' the menus enabled for the race state.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Waits up to half a minute for a window whose title matches, as xdotool finds it.
    ''' </summary>
    Private Shared Function Finestra(titolo As String) As String
        Dim limite = DateTime.Now.AddSeconds(30)
        While DateTime.Now < limite
            Dim psi As New ProcessStartInfo("xdotool", String.Format("search --name ""{0}""", titolo)) With {
                .UseShellExecute = False, .RedirectStandardOutput = True}
            Using p = Process.Start(psi)
                Dim id = p.StandardOutput.ReadLine()
                p.WaitForExit()
                If Not String.IsNullOrEmpty(id) Then Return id
            End Using
            Threading.Thread.Sleep(500)
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Presses the focused button of the window (its first: Accetto, OK) with the space bar.
    ''' </summary>
    Private Shared Sub Premi(id As String)
        Process.Start("xdotool", "windowfocus --sync " & id).WaitForExit()
        Process.Start("xdotool", "key --window " & id & " space").WaitForExit()
    End Sub

    ''' <summary>
    ''' Starts the program (its own copy beside the tests, not xunit's shadow copy) with its data
    ''' in a folder of its own.
    ''' </summary>
    Private Shared Function Avvia(dir As String) As Process
        Dim exe = New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath
        Dim psi As New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False}
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(dir, "config")
        psi.EnvironmentVariables("HOME") = dir
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(psi)
    End Function

    <Fact>
    Public Sub IlProgrammaChiedeLicenzaEPrivacyEApreLaFinestraPrincipale()
        Dim dir = Path.Combine(Root, "programma")
        Using p = Avvia(dir)
            Try
                ' Licence, privacy (Italian is the first start's language), then the notice of
                ' the free tier that the refusing licence check leaves.
                For Each titolo In {"Licenza d'uso", "Privacy Policy", "AVVISO"}
                    Dim id = Finestra(titolo)
                    Assert.True(id IsNot Nothing, titolo)
                    Premi(id)
                Next
                Assert.NotNull(Finestra("Obterex - Gestione Gare"))
                Assert.False(p.HasExited)
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
        ' Both acceptances are remembered in the saved options.
        Dim opzioni = Directory.GetFiles(dir, "*Opzioni34.xml", SearchOption.AllDirectories)
        Assert.Single(opzioni)
        Dim testo = IO.File.ReadAllText(opzioni(0))
        Assert.Contains("<VisualizzaLicenza33>False</VisualizzaLicenza33>", testo)
        Assert.Contains("<VisualizzaPrivacy>False</VisualizzaPrivacy>", testo)
    End Sub

    <Fact>
    Public Sub RifiutareLaLicenzaChiudeIlProgramma()
        Using p = Avvia(Path.Combine(Root, "rifiuto"))
            Try
                Dim id = Finestra("Licenza d'uso")
                Assert.NotNull(id)
                ' Tab moves to Non Accetto.
                Process.Start("xdotool", "windowfocus --sync " & id).WaitForExit()
                Process.Start("xdotool", "key --window " & id & " Tab space").WaitForExit()
                Assert.True(p.WaitForExit(30000))
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FasciaGratuitaMenuPerStatoERifiutoDelCentounesimoAtleta()
        RunUi(Sub()
                  Using r As New Risponditore(Function(f) InfoGara(f, "Limite"))
                      Dim main = ApriFinestra(r)
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("100 Atleti"))
                      Assert.Equal(TypeVersione.Free, TipoVersione)
                      Assert.Equal(100, MyEngine.Instance.MaxAtleti)

                      ' No race open: only the file commands and the lists.
                      Assert.False(main.mnuFileSave.Enabled)
                      Assert.False(main.MnuPreGara.Enabled)
                      Assert.False(main.MnuStampe.Enabled)
                      Assert.False(main.MnuEsporta.Enabled)
                      Assert.True(main.MnuElenchi.Enabled)

                      main.mnuFileNew_Click(Nothing, EventArgs.Empty)
                      Assert.True(main.mnuFileSave.Enabled)
                      Assert.True(main.MnuPreGara.Enabled)
                      Assert.True(main.MnuStampe.Enabled)
                      Assert.False(main.MnuStampeGriglia.Enabled)
                      Assert.False(main.MnuGara.Enabled)

                      For i = 1 To 100
                          Assert.True(main.NuovaIscrizione("T" & i, "Nome", "Cognome" & i, 0, "", "ITA", "", False, "ITA", "", "", Nothing))
                      Next
                      Assert.False(main.NuovaIscrizione("T101", "Nome", "Cognome101", 0, "", "ITA", "", False, "ITA", "", "", Nothing))
                      Assert.Equal(100, MyEngine.Instance.Gara.Atleti.Count)
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("Impossibile inserire ulteriori concorrenti"))

                      MyEngine.Instance.Gara.StatoGara = TypeStatoGara.AtletiInseriti
                      main.AbilitazioniMenu()
                      Assert.True(main.MnuStampeSocieta.Enabled)
                      Assert.False(main.MnuStampeClassifiche.Enabled)
                      ' The sub-results need the Ultimate tier: refused, their window never opens.
                      main.MnuElenchiSottoclassifiche.PerformClick()
                      Assert.Contains(r.Messaggi, Function(m) m.Contains("Ultimate"))
                      main.Close()
                  End Using
              End Sub)
    End Sub
End Class
