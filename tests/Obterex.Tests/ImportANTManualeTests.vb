Imports System.Reflection
Imports System.Windows.Forms
Imports Obterex.Engine.Enums
Imports Xunit

''' <summary>
''' The settings of the manual ANT Trail-O import (Importa › ANT › File) through its menu item.
''' </summary>
Public Class ImportANTManualeTests

    ''' <summary>
    ''' Cancels Mono's own file dialog.
    ''' </summary>
    Private Shared Function AnnullaFile(f As Form) As Boolean
        Dim dlg = TryCast(f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f), FileDialog)
        If dlg Is Nothing Then Return False
        DirectCast(GetType(FileDialog).GetField("cancelButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg), Button).PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' The form shows the version the race keeps for it, and the file type chosen by its label is
    ''' the one kept, even when no file is then chosen.
    ''' </summary>
    <Fact>
    Public Sub VersioneRilettaETipoFileDallaSuaVoce()
        Dim mostrata As String = Nothing
        Dim g As Engine.Dati.DatiGara = Nothing
        ConFinestra(Sub(main, r)
                        MyEngine.Instance.Opzioni.SalvataggioAutomatico = False
                        g = FormsAComune.NuovaGara(TypeStatoGara.Partenza, TypeGara.Trail)
                        g.ANT.ImportVersion = ANTVersion.v410
                        Scegli(main, main.mnuImportaANTFile)
                    End Sub,
                    Su(Of FrmImportaANTManuale)(Sub(f)
                                                     mostrata = f.cmbVersion.Text
                                                     f.cmbVersion.Text = "4.9"
                                                     f.cmbTipoFile.Text = "TC (Temp-O file)"
                                                     f.cmdOk.PerformClick()
                                                 End Sub),
                    AddressOf AnnullaFile)
        Assert.Equal("4.10", mostrata)
        Assert.Equal(ANTVersion.v49, g.ANT.ImportVersion)
        Assert.Equal(ANTImportMode.TC, g.ANT.ImportMode)
    End Sub

End Class
