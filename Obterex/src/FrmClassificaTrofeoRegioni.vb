' Builds a regions trophy ranking from a relay race and an individual race and exports it to PDF
' or Excel. Each race is either the one open in the engine or one loaded from an .og4 project
' file. On load, the form lists the clubs registered in the open race. Both export buttons first
' call CalcolaPunti, which resolves the two races, collects the ticked clubs and the categories
' left after exclusions, and cancels the export when the calculation reports errors. The current
' choices can be saved to an XML file with root "argealp" and loaded back.
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Dati
Imports Evnovo.Xml
Imports Evnovo.Windows
Public Class FrmClassificaTrofeoRegioni

   ''' <summary>
   ''' Read on every access, so it always returns the race currently open in the engine.
   ''' </summary>
   Private ReadOnly Property Gara As DatiGara
      Get
         Return MyEngine.Instance.Gara
      End Get
   End Property

   Private Sub FrmClassificaTrofeoRegioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      LM.Translate(Me)

      ' The club list is built once here, and a loaded configuration can only tick clubs that
      ' appear in it.
      For Each soc As DatiSocieta In Gara.GetSocietaIscritte
         lstTeam.Items.Add(soc)
      Next

      ' The open race is preselected as the source for its own type; the other source has to come
      ' from a file.
      If Gara.TipoGara = Engine.Enums.TypeGara.Staffetta Then
         chkApertaStaffetta.Checked = True
      Else
         chkApertaIndividuale.Checked = True
      End If
   End Sub

   ''' <summary>
   ''' The two open-race boxes exclude each other: ticking one unticks the other, and a source's
   ''' browse button is disabled while that source is the open race. Both boxes may end up unticked.
   ''' </summary>
   Private Sub chkApertaStaffetta_CheckedChanged(sender As Object, e As EventArgs) Handles chkApertaStaffetta.CheckedChanged
      If chkApertaStaffetta.Checked Then
         chkApertaIndividuale.Checked = False
         cmdStaffetta.Enabled = False
      Else
         cmdStaffetta.Enabled = True
      End If
   End Sub
   Private Sub chkApertaIndividuale_CheckedChanged(sender As Object, e As EventArgs) Handles chkApertaIndividuale.CheckedChanged
      If chkApertaIndividuale.Checked Then
         chkApertaStaffetta.Checked = False
         cmdIndividuale.Enabled = False
      Else
         cmdIndividuale.Enabled = True
      End If
   End Sub

   ''' <summary>
   ''' Only the path is stored here; the file is opened later, by CalcolaPunti.
   ''' </summary>
   Private Sub cmdStaffetta_Click(sender As Object, e As EventArgs) Handles cmdStaffetta.Click
      Dim d As New OpenFileDialog
      d.Filter = "Gara Obterex (*.og4)|*.og4"
      If d.ShowDialog = DialogResult.OK Then
         txtFileStaffetta.Text = d.FileName
      End If
   End Sub
   Private Sub cmdIndividuale_Click(sender As Object, e As EventArgs) Handles cmdIndividuale.Click
      Dim d As New OpenFileDialog
      d.Filter = "Gara Obterex (*.og4)|*.og4"
      If d.ShowDialog = DialogResult.OK Then
         txtFileIndividuale.Text = d.FileName
      End If
   End Sub

   Private Sub cmdEsportaPDF_Click(sender As Object, e As EventArgs) Handles cmdEsportaPDF.Click
      Dim tr As New TrofeoRegioni
      If Not CalcolaPunti(tr) Then
         Exit Sub
      End If
      StampePdf.Instance.StampaClassificaTrofeoRegioni(tr)
   End Sub

   ''' <summary>
   ''' Fills tr in place. Returns False after showing the error log when the calculation reports
   ''' errors, so the callers skip the export.
   ''' </summary>
   Private Function CalcolaPunti(tr As TrofeoRegioni) As Boolean
      Dim garaSt As DatiGara
      If chkApertaStaffetta.Checked Then
         garaSt = Gara
      Else
         ' An empty path makes ApriGara return Nothing, and GetList then gives an empty category
         ' list for that side.
         garaSt = ApriGara(txtFileStaffetta.Text)
      End If

      Dim garaInd As DatiGara
      If chkApertaIndividuale.Checked Then
         garaInd = Gara
      Else
         garaInd = ApriGara(txtFileIndividuale.Text)
      End If

      Dim listTeam As New List(Of DatiSocieta)

      For i As Integer = 0 To lstTeam.Items.Count - 1
         If lstTeam.GetItemChecked(i) Then
            Dim soc As DatiSocieta = TryCast(lstTeam.Items(i), DatiSocieta)
            listTeam.Add(soc)
         End If
      Next

      ' The category boxes name categories to exclude; GetList turns each one into the list of
      ' categories to include for its own race.
      Dim lErr As List(Of DatiErrore) = tr.CalcolaPunti(garaSt, garaInd, listTeam, GetList(txtCategorieStaffette.Text, garaSt), GetList(txtCategorieIndividuale.Text, garaInd))
      If lErr.Count > 0 Then
         Dim frm As New FrmLog(lErr)
         frm.ShowDialog()
         Return False
      Else
         Return True
      End If
   End Function

   ''' <summary>
   ''' Opens the project file in a new DatiProgetto and returns its race. An empty or null path
   ''' returns Nothing without touching the disk.
   ''' </summary>
   Private Function ApriGara(file As String) As DatiGara
      If String.IsNullOrEmpty(file) Then
         Return Nothing
      End If
      Dim p As New DatiProgetto
      p.Apri(file)

      Return p.Gara
   End Function

   ''' <summary>
   ''' Returns every category name of the race minus those named in the semicolon-separated text.
   ''' Example: categories A, B, C with text "B;X" give A, C, and X is ignored because the race has
   ''' no such category. Matching is exact, so "B " with a trailing space would not exclude B.
   ''' </summary>
   Private Function GetList(text As String, gara As DatiGara) As List(Of String)

      Dim l As New List(Of String)
      If gara Is Nothing Then
         Return l
      End If

      For Each cat As DatiCategoria In gara.Categorie.Values
         l.Add(cat.Nome)
      Next

      Dim array() As String = text.Split(";"c)
      If array IsNot Nothing Then
         For Each s As String In array
            If l.Contains(s) Then
               l.Remove(s)
            End If
         Next
      End If

      Return l
   End Function

   Private Sub cmdEsportaExcel_Click(sender As Object, e As EventArgs) Handles cmdEsportaExcel.Click
      Dim tr As New TrofeoRegioni
      If Not CalcolaPunti(tr) Then
         Exit Sub
      End If

      ' NoMsg is True when the exporter returns False, and it suppresses the confirmation message.
      Dim NoMsg As Boolean
      Try
         Dim d As New SaveFileDialog
         d.FileName = "ClassificaTrofeoRegioni.xls"
         ' FilterIndex 1 selects the .xlsx entry.
         d.Filter = LM.t("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
         d.FilterIndex = 1
         d.OverwritePrompt = True
         If d.ShowDialog <> DialogResult.OK Then
            Exit Sub
         End If

         NoMsg = Not ExpXls.Instance.ExpXLSClassificaTrofeoRegioni(tr, d.FileName)

         If Not NoMsg Then
            MsgBox(LM.t("File '{0}' creato.", IO.Path.GetFileName(d.FileName)), MsgBoxStyle.Information, "Obterex")
            ' The created file is opened only when the user option asks for it.
            If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then
               OpenLink(d.FileName)
            End If
         End If
      Catch ex As Exception
         ' Closes the wait form, if it is still showing, before the error dialog appears.
         If FrmWait.Visible Then
            FrmWait.Close()
         End If
         MsgBoxEx.ShowException(ex.Message, LM.t("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
      End Try
   End Sub

   Private Sub cmdSalvaConfig_Click(sender As Object, e As EventArgs) Handles cmdSalvaConfig.Click
      Dim d As New SaveFileDialog()
      d.Filter = LM.t("Configuration (*.xml)|*.xml")
      If d.ShowDialog <> DialogResult.OK Then
         Return
      End If
      Try

         ' Writes the two race sources, their excluded categories and the ticked clubs, in the
         ' layout that cmdApri_Click reads back.
         Dim w As Xml.XmlWriter = GetWriter(d.FileName)
         w.WriteStartDocument()

         w.WriteStartElement("argealp")

         w.WriteStartElement("staffetta")
         ' Stored as lowercase "true"/"false" because loading compares against exactly "true".
         w.WriteAttributeString("aperta", IIf(chkApertaStaffetta.Checked, "true", "false"))
         w.WriteAttributeString("file", txtFileStaffetta.Text)

         w.WriteAttributeString("cat", txtCategorieStaffette.Text)

         w.WriteEndElement()
         'ind
         w.WriteStartElement("individuale")
         w.WriteAttributeString("aperta", IIf(chkApertaIndividuale.Checked, "true", "false"))
         w.WriteAttributeString("file", txtFileIndividuale.Text)

         w.WriteAttributeString("cat", txtCategorieIndividuale.Text)

         w.WriteEndElement() 'ind
         'Teams
         w.WriteStartElement("teams")
         For i As Integer = 0 To lstTeam.Items.Count - 1
            ' Only ticked clubs are saved, each identified by nation and numeric code.
            If lstTeam.GetItemChecked(i) Then
               Dim soc As DatiSocieta = TryCast(lstTeam.Items(i), DatiSocieta)
               w.WriteStartElement("team")
               w.WriteAttributeString("naz", soc.Nazione)
               w.WriteAttributeString("code", soc.Codice)
               w.WriteEndElement() 'team
            End If
         Next
         w.WriteEndElement() 'Teams
         w.WriteEndElement() 'argealp
         w.WriteEndDocument()
         w.Flush()
         w.Close()
      Catch ex As Exception
         MsgBoxEx.ShowException(ex.Message, LM.t("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
      End Try
   End Sub

   ''' <summary>
   ''' Tab indentation and CRLF line endings keep the saved file readable.
   ''' </summary>
   Private Function GetWriter(path As String) As Xml.XmlWriter
      Dim settings As New Xml.XmlWriterSettings()
      settings.Indent = True
      settings.IndentChars = ("" & vbTab)
      settings.NewLineChars = vbCrLf
      Return Xml.XmlWriter.Create(path, settings)

   End Function

   Private Sub cmdApri_Click(sender As Object, e As EventArgs) Handles cmdApri.Click
      Dim d As New OpenFileDialog
      d.Filter = LM.t("Configuration (*.xml)|*.xml")
      If d.ShowDialog <> DialogResult.OK Then
         Return
      End If

      Try
         Dim doc As New Xml.XmlDocument()
         doc.Load(d.FileName)
         ' If the root element is missing, nodeRoot is Nothing and the next call throws, which the
         ' Catch below reports.
         Dim nodeRoot As Xml.XmlNode = doc.SelectSingleNode("argealp")

         Dim node As Xml.XmlNode
         node = nodeRoot.SelectSingleNode("staffetta")
         ' Setting the box fires its CheckedChanged handler. When the file marks both sources as
         ' open, the individual box set below unticks the relay one.
         chkApertaStaffetta.Checked = (XmlLib.GetAttr(node, "aperta") = "true")
         txtFileStaffetta.Text = XmlLib.GetAttr(node, "file")

         txtCategorieStaffette.Text = XmlLib.GetAttr(node, "cat")

         'individ
         node = nodeRoot.SelectSingleNode("individuale")
         chkApertaIndividuale.Checked = (XmlLib.GetAttr(node, "aperta") = "true")
         txtFileIndividuale.Text = XmlLib.GetAttr(node, "file")
         txtCategorieIndividuale.Text = XmlLib.GetAttr(node, "cat")

         'teams
         For i As Integer = 0 To lstTeam.Items.Count - 1
            lstTeam.SetItemChecked(i, False)
         Next

         For Each nodeTeam As Xml.XmlNode In nodeRoot.SelectNodes("teams/team")
            Dim naz As String = XmlLib.GetAttr(nodeTeam, "naz")
            ' CInt throws on a missing or non-numeric code. This stops the loop through the Catch,
            ' and clubs ticked before that point stay ticked.
            Dim code As Integer = CInt(XmlLib.GetAttr(nodeTeam, "code"))

            For i As Integer = 0 To lstTeam.Items.Count - 1
               Dim soc As DatiSocieta = TryCast(lstTeam.Items(i), DatiSocieta)
               ' Clubs saved in the file but not registered in the open race find no match and are
               ' skipped.
               If soc.Nazione = naz AndAlso soc.Codice = code Then
                  lstTeam.SetItemChecked(i, True)
               End If
            Next
         Next
      Catch ex As Exception
         MsgBoxEx.ShowException(ex.Message, LM.t("Errore apertura file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
      End Try
   End Sub
End Class
