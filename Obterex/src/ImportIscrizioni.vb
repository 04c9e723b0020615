' Loads athlete registrations from XML files placed in an "Iscrizioni" folder under the race's
' registration path. ImportaAtleti first ensures that path exists, opening the configuration
' dialog when it does not, then CaricaFiles reads each *.xml file through CaricaFile, which keeps
' only athletes accepted by the shared registration check and archives each processed file into
' "Importati". When requested, Gara.TempAtleti collects accepted athletes during the run and is
' reset to Nothing at the end.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports Obterex.Engine.Dati
Imports Evnovo.Windows
Imports Evnovo
Imports System.Xml

Public Class ImportIscrizioni
    Public Shared Instance As New ImportIscrizioni

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing only if the configuration dialog is cancelled; a missing "Iscrizioni" folder
    ''' gives an empty list.
    ''' </summary>
    Public Function ImportaAtleti(usaTempAtleti As Boolean) As List(Of DatiAtleta)
        If Directory.Exists(Gara.PercorsoIscrizioni) = False Then
            Dim fr As New FrmIscrizioniConfig
            If fr.ShowDialog() = DialogResult.Cancel Then Return Nothing
        End If

        Return Me.CaricaFiles(usaTempAtleti)
    End Function

    ''' <summary>
    ''' Private constructor: the class is reached only through Instance.
    ''' </summary>
    Private Sub New()

    End Sub

    Private Function CaricaFiles(usaTempAtleti As Boolean) As List(Of DatiAtleta)
        Dim di As New DirectoryInfo(Path.Combine(Gara.PercorsoIscrizioni, "Iscrizioni"))

        Dim aResult As New List(Of DatiAtleta)
        If di.Exists = False Then Return aResult

        ' TempAtleti collects accepted athletes from all files in this run; it is reset to Nothing
        ' afterwards so it does not outlive the import.
        If usaTempAtleti Then Gara.TempAtleti = New List(Of DatiAtleta)

        For Each fi In di.GetFiles("*.xml")
            ' A file that fails returns Nothing and is skipped, so the other files are still
            ' imported.
            Dim aFileResult As List(Of DatiAtleta) = Me.CaricaFile(fi)
            If aFileResult IsNot Nothing Then aResult.AddRange(aFileResult)
        Next

        If usaTempAtleti Then Gara.TempAtleti = Nothing

        Return aResult
    End Function

    Private Function CaricaFile(fi As FileInfo) As List(Of DatiAtleta)
        Dim aResult As New List(Of DatiAtleta)

        Dim doc As New System.Xml.XmlDocument
        Try
            doc.Load(fi.FullName)
            Dim node As XmlNode = doc.SelectSingleNode("iscrizioni")
            If node Is Nothing Then Return aResult

            Dim ver As String = Evnovo.Xml.XmlLib.GetAttr(node, "version")
            ' Only version "101" is accepted; a missing attribute or any other value stops this
            ' file with an error and leaves it in place.
            If ver <> "101" Then
                Throw New Exception(LM.T("Versione file ('{0}') non compatibile con questa versione.", ver))
            End If
            For Each nodeA As XmlNode In node.SelectNodes("atleta")
                Dim atl As New DatiAtleta

                ' The id and bib created by the new athlete are saved and restored around FromXml,
                ' so values from the file never replace the locally assigned ones.
                Dim id As Integer = atl.MyId()
                Dim p As Integer = atl.Pettorale
                atl.FromXml(nodeA)
                atl.MyId = id
                atl.Pettorale = p

                If Me.ControlloAtleta(atl) Then
                    aResult.Add(atl)
                    If Gara.TempAtleti IsNot Nothing Then Gara.TempAtleti.Add(atl)
                End If

            Next

            'SPOSTA FILE IN IMPORTATI E LO CANCELLA
            Dim di As String = Path.Combine(Gara.PercorsoIscrizioni, "Importati")
            If Directory.Exists(di) = False Then System.IO.Directory.CreateDirectory(di)
            ' The file is archived only after all its athletes have been read; a copy of the same
            ' name is overwritten, and a failed delete leaves the original to be read again next
            ' time.
            File.Copy(fi.FullName, Path.Combine(di, fi.Name), True)
            Try
                fi.Delete()
            Catch ex As Exception

            End Try

            Return aResult
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, String.Format("Errore importazione file '{0}'.", fi.Name), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Private Function ControlloAtleta(atleta As DatiAtleta) As Boolean
        Return Helpers.Instance.ControlloIscrizioniAtleta(atleta, Gara, Gara.ModIscrizioni)
    End Function

    Private Function ControlloAtletaOld(atleta As DatiAtleta) As Boolean
        If Gara.ModIscrizioni = Engine.Enums.TypeImportaIscrizioni.ImportaTutto Then Return True
        Dim aEsistente As DatiAtleta = Gara.ControlloGiaIscritto(atleta.GetNome(), atleta.Tessera, atleta.CalleRo.ToString(System.Globalization.CultureInfo.InvariantCulture), atleta.MyId)

        If aEsistente Is Nothing Then
            Return True
        ElseIf Gara.ModIscrizioni = Engine.Enums.TypeImportaIscrizioni.NonImportare Then
            Return False
        End If
        Dim msg As String = LM.T("Un atleta con dati simili risulta già iscritto:") & vbCrLf
        msg += String.Format("{0} - {1} - {2} - {3}", aEsistente.Tessera, aEsistente.GetNome(), aEsistente.CalleRo, aEsistente.Societa) & vbCrLf
        msg += String.Format("{4}: {0} - {1} - {2} - {3}", atleta.Tessera, atleta.GetNome(), atleta.CalleRo, atleta.Societa, LM.T("Nuovo"))

        msg += vbCrLf & vbCrLf & LM.T("Continuare con l'iscrizione?")

        If MessageBox.Show(msg, LM.T("Iscrizione"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Return False
        End If
        Return True
    End Function

End Class
