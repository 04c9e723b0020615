Imports System.IO
Imports Xunit

''' <summary>
''' Esporta › Formato Html Mobile: ExportJson.HtmlMobile unpacks the page template Mobile.zip from the
''' program's folder, then writes griglie.js and classifiche.js beside it. The program's folder is bin
''' (a test runs in the test host's folder, where the export can't find the template).
''' </summary>
Public Class HtmlMobileTests

    ''' <summary>
    ''' The build puts the template beside the programs; its index.html, at the root (the page the
    ''' menu opens), loads the start lists before the results, as both files set "json".
    ''' </summary>
    <Fact>
    Public Sub IlModelloStaAccantoAlProgrammaELeggeGriglieEClassifiche()
        Dim bin = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "bin")
        Assert.True(File.Exists(Path.Combine(bin, "Obterex.exe")))
        Using z = Ionic.Zip.ZipFile.Read(Path.Combine(bin, "Mobile.zip")), ms As New MemoryStream
            z("index.html").Extract(ms)
            Dim html = Text.Encoding.UTF8.GetString(ms.ToArray())
            Assert.InRange(html.IndexOf("<script src=""griglie.js"">"), 0, html.IndexOf("<script src=""classifiche.js"">"))
        End Using
    End Sub

End Class
