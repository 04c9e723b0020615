''' <summary>
''' Lets the user view and replace five images held by the engine's project (Bunner, Pdf, Ricevuta,
''' Cartellino, RicevutaFirma), and edit the race's link text. Each image follows the same cycle. A
''' button asks Progetto to store a chosen file, a default image or an embedded bitmap. The matching
''' LoadImage function then re-reads the path that Progetto now reports into its picture box. The
''' form keeps no image state of its own: Progetto holds the paths and Gara holds the link, which is
''' read on Load and written back on FormClosing.
''' </summary>
Friend Class FrmBunner
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fetched from MyEngine.Instance on every access, so the form always reads and writes
    ''' whichever race the engine currently holds.
    ''' </summary>
    Private ReadOnly Property Gara() As Obterex.Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private StrPercorsoFile As String
    Private StrNomeFile As String

	''' <summary>
	''' Resets the project's Bunner image to its default and reloads the picture. A failed reload is
	''' silent here, unlike in LoadFile.
	''' </summary>
	Private Sub CmdDefault_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDefaultBunner.Click
        MyEngine.Instance.Progetto.SetImageDefault(Engine.Enums.ImageResType.Bunner)

        LoadImageBunner()
	End Sub

    ''' <summary>
    ''' Shared by all the import buttons: type selects both the project slot that SetImage fills and
    ''' the picture box that is refreshed afterwards.
    ''' </summary>
    Private Sub LoadFile(ByVal type As Engine.Enums.ImageResType)
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File Immagine (*.jpg,*.bmp,*.png,*.gif)|*.jpg;*.bmp;*.png;*.gif|Immagine jpg (*.jpg)|*.jpg|Immagine gif (*.gif)|*.gif|Immagine png (*.png)|*.png|Immagine bmp (*.bmp)|*.bmp")
        ofd.ShowReadOnly = False
        ofd.FileName = ""
        ' Cancelling the dialog leaves the project and all pictures untouched.
        If ofd.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        ' When SetImage returns False, the user sees a message and no picture is reloaded.
        If MyEngine.Instance.Progetto.SetImage(ofd.FileName, type) = False Then
            MessageBox.Show(LM.T("Errore caricamento immagine"), LM.T("Errore"))
        Else
            ' Starts True, so a type with no matching Case below counts as success.
            Dim bResult As Boolean = True
            Select Case type
                Case Engine.Enums.ImageResType.Bunner
                    bResult = LoadImageBunner()
                Case Engine.Enums.ImageResType.Pdf
                    bResult = LoadImagePdf()
                Case Engine.Enums.ImageResType.Ricevuta
                    bResult = LoadImageRicevuta()
                Case Engine.Enums.ImageResType.Cartellino
                    bResult = LoadImageCartellino()
                Case Engine.Enums.ImageResType.RicevutaFirma
                    bResult = LoadImageRicevutaFirma()
            End Select
            ' Reached when Progetto accepted the file but the picture box could not read it back
            ' as an image.
            If bResult = False Then MsgBox(LM.T("Formato non riconosciuto o file dannegiato."), MsgBoxStyle.Critical, LM.T("Errore"))
        End If
    End Sub

    ''' <summary>
    ''' ModificaFile on the main form runs before Close, so it runs before FormClosing copies the
    ''' link text into Gara.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        frmMain.Instance.ModificaFile()

        Me.Close()
    End Sub


    Private Sub FrmBunner_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        TxtBunner.Text = Gara.LinkBunner
        ' An empty or missing link is replaced on screen by a fixed default address, which
        ' FormClosing will then store in Gara.
        If String.IsNullOrEmpty(TxtBunner.Text) Then TxtBunner.Text = "http://www.company-site.example"

        ' The return values are ignored at startup, so a picture whose file cannot be read keeps
        ' whatever the control already showed.
        LoadImageBunner()

        LoadImagePdf()

        LoadImageRicevuta()

        LoadImageCartellino()

        LoadImageRicevutaFirma()

        ' The Branevan button stays hidden unless Extra contains this value.
        If MyEngine.Instance.Opzioni.Extra.Contains(213213) Then
            cmdBranevan.Visible = True
        End If

    End Sub

    Private Function LoadImageBunner() As Boolean
        Try
            ' Any failure, such as a missing file, a locked file or data that is not an image,
            ' returns False and leaves the previous picture on screen. A Bitmap keeps reading from
            ' its stream, so the picture shown is a copy that does not need the closed file.
            Using oIn As New IO.FileStream(MyEngine.Instance.Progetto.ImmagineBunner, IO.FileMode.Open), immagine As New Bitmap(oIn)
                ImgBunner.Image = New Bitmap(immagine)
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same pattern as LoadImageBunner, using the project's Pdf path and the Pdf picture box.
    ''' </summary>
    Private Function LoadImagePdf() As Boolean
        Try
            Using oIn As New IO.FileStream(MyEngine.Instance.Progetto.ImmaginePdf, IO.FileMode.Open), immagine As New Bitmap(oIn)
                imgPdf.Image = New Bitmap(immagine)
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function

    Private Function LoadImageRicevuta() As Boolean
        Try
            Using oIn As New IO.FileStream(MyEngine.Instance.Progetto.ImmagineRicevuta, IO.FileMode.Open), immagine As New Bitmap(oIn)
                imgRicevuta.Image = New Bitmap(immagine)
            End Using

        Catch
            Return False
        End Try
        Return True
    End Function

    Private Function LoadImageCartellino() As Boolean
        Try
            Using oIn As New IO.FileStream(MyEngine.Instance.Progetto.ImmagineCartellino, IO.FileMode.Open), immagine As New Bitmap(oIn)
                imgCartellino.Image = New Bitmap(immagine)
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Same pattern as LoadImageBunner, using the RicevutaFirma path and picture box.
    ''' </summary>
    Private Function LoadImageRicevutaFirma() As Boolean
        Try
            Using oIn As New IO.FileStream(MyEngine.Instance.Progetto.ImmagineRicevutaFirma, IO.FileMode.Open), immagine As New Bitmap(oIn)
                imgRicevutaFirma.Image = New Bitmap(immagine)
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function

    Private Sub CmdImportaBunner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdImportaBunner.Click
        LoadFile(Engine.Enums.ImageResType.Bunner)
    End Sub

    Private Sub cmdImportaPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportaPdf.Click
        LoadFile(Engine.Enums.ImageResType.Pdf)
    End Sub

    Private Sub cmdImportaRicevuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportaRicevuta.Click
        LoadFile(Engine.Enums.ImageResType.Ricevuta)
    End Sub

    Private Sub cmdImpostaCartellino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostaCartellino.Click
        LoadFile(Engine.Enums.ImageResType.Cartellino)
    End Sub


    ''' <summary>
    ''' Runs on every close, whether from CmdOk, the title bar or elsewhere, so the link text is
    ''' always written back to Gara, even when it is unchanged.
    ''' </summary>
    Private Sub FrmBunner_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Gara.LinkBunner = TxtBunner.Text
    End Sub

    Private Sub cmdDefaultPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultPdf.Click
        ' The return value of LoadImagePdf is ignored, so a default that cannot be read leaves the
        ' previous picture with no message.
        MyEngine.Instance.Progetto.SetImageDefault(Engine.Enums.ImageResType.Pdf)

        LoadImagePdf()

    End Sub

    Private Sub cmdDefaultRicevuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultRicevuta.Click
        MyEngine.Instance.Progetto.SetImageDefault(Engine.Enums.ImageResType.Ricevuta)

        LoadImageRicevuta()
    End Sub

    Private Sub cmdDefaultCartellino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCartellino.Click
        MyEngine.Instance.Progetto.SetImageDefault(Engine.Enums.ImageResType.Cartellino)

        LoadImageCartellino()
    End Sub
    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Opens topic 1002 of the help file named by FileGuida whenever help is requested on this
        ' form.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1002")
    End Sub
    ''' <summary>
    ''' Writes a bitmap embedded in the engine assembly to a temp file, then registers that file as
    ''' the project's Pdf image.
    ''' </summary>
    Private Sub LoadBranevan()

        Try
            Dim strTempFile As String = Engine.Utils.Instance.GetTempPath("Branevan.bmp")
            Evnovo.Utils.Instance.SaveResourceFile(GetType(Engine.Dati.DatiGara).Assembly, "Obterex.Engine.Immagini.Branevan.bmp", strTempFile)
            MyEngine.Instance.Progetto.SetImage(strTempFile, Engine.Enums.ImageResType.Pdf)
        Catch

        End Try

        Dim bRet As Boolean = LoadImagePdf()
    End Sub

    Private Sub cmdBranevan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBranevan.Click
        LoadBranevan()
    End Sub

    Private Sub cmdImportaRicevutaFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportaRicevutaFirma.Click
        LoadFile(Engine.Enums.ImageResType.RicevutaFirma)
    End Sub

    Private Sub cmdDefaultRicevutaFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultRicevutaFirma.Click
        ' Restores the default signature receipt image and refreshes its picture box, with no
        ' message if the refresh fails.
        MyEngine.Instance.Progetto.SetImageDefault(Engine.Enums.ImageResType.RicevutaFirma)
        LoadImageRicevutaFirma()

    End Sub

End Class
