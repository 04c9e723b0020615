Imports Evnovo
Imports Evnovo.Langs
Imports Obterex
Imports Obterex.Engine
Imports Obterex.Langs

Module Module1

    Friend Chiave As String

    Public Sub Main()
        frmSplash.Show()
        frmSplash.Refresh()
        CaricaChiave()
        LangConfig.Instance.Load()
        If LangConfig.Instance.Update = True Then LangConfig.Instance.Save()
        CaricaDizionario()

        Dim frmPrincipale As New frmMain
        frmSplash.Close()
        frmMain.ShowDialog()

    End Sub

    Friend ReadOnly Property LM As LangsManager
        Get
            Return MyEngine.Instance.LM
        End Get
    End Property

    Friend Function GetCopyright() As String
        Return GetCopyright("Copyright © 2004-{0} Fabrikam")
    End Function
    Friend Function GetCopyright(format As String) As String
        Dim a = DateTime.Now.Year
        ' Clamps the year so the text never shows a year below 2021; for example, a clock set to
        ' 2019 still puts 2021 in the {0} slot.
        If a < 2021 Then a = 2021
        Return String.Format(format, a)
    End Function

    Public Sub CaricaDizionario()
        ' Defaults to IT when no program language is set. Each Langs entry whose code matches
        ' loads its dictionary: an empty File passes an empty path, and any other name is resolved
        ' against ConfigurationFolder.
        If String.IsNullOrEmpty(LangConfig.Instance.CurrentConfiguration.Program) = True Then LangConfig.Instance.CurrentConfiguration.Program = "IT"
        For Each d In LangConfig.Instance.CurrentConfiguration.Langs
            If d.Code = LangConfig.Instance.CurrentConfiguration.Program Then
                If String.IsNullOrEmpty(d.File) Then
                    MyEngine.Instance.LM.LoadDictionary("")
                Else
                    Dim t = System.IO.Path.Combine(LangConfig.Instance.ConfigurationFolder, d.File)
                    MyEngine.Instance.LM.LoadDictionary(t)
                End If
            End If
        Next
    End Sub
    Private Sub CaricaChiave()
        Try
            Dim out, e1, file As String
            Dim p As New Evnovo.Vb.BCUtils
            Dim chiavi As Boolean = False
            Dim version As Obterex.Engine.Enums.TypeVersione
            file = "Exte"
            p.DD(MyEngine.Instance.FileAttivazione, version, 0, False, file, "", chiavi)
            MyEngine.Instance.MaxAtleti = 20

            Chiave = file
            ' Any version other than Ultimate stops the program at once through End.
            If version <> Obterex.Engine.Enums.TypeVersione.Ultimate Then
                MessageBox.Show(LM.T("Per utilizzare il programma occore licenza Ultimate"))
                End
            End If

            'Carico moduli a parte
            ModuliUtil.Instance.CaricaModuli(file)

            ' Any of these four extra codes returns and lets startup continue; only when none is
            ' present does the message below appear and the program end.
            If MyEngine.Instance.Opzioni.Extra.Contains(281979) = True Then Exit Sub
            'modulo UPGRADE4.
            If MyEngine.Instance.Opzioni.Extra.Contains(229992) = True Then Exit Sub

            'Modulo SEQU
            If MyEngine.Instance.Opzioni.Extra.Contains(444844) = True Then Exit Sub
            If MyEngine.Instance.Opzioni.Extra.Contains(733444) = True Then Exit Sub

            MessageBox.Show(LM.T("Per utilizzare il programma occore anche modulo licenza {0}", "'Upgrade4'"))
            End
        Catch ex As Exception
            MessageBox.Show(LM.T("Errore licenza"))
            End
        End Try

    End Sub

    Public Structure GrigliaType
        Public Index As Short
        Public Tempo As DateTime
    End Structure

End Module

Public Enum TipoSchermata
    Griglia = 0
    Classifica = 1
    Podio = 2
    PodioDoppio = 3
    PodioFlag = 4
    Sponsor = 5
    Podio6 = 6
End Enum
