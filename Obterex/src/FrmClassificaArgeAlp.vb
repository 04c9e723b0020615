' Collects two race sources (relay and individual), a set of checked clubs and three
' semicolon-separated category lists, and passes them to ArgeAlp.CalcolaPunti, whose filled object
' is then exported to PDF or Excel. Each source is either the race currently open in the engine or
' an .og4 file whose path is stored and only loaded when points are computed. Both export buttons
' run the same CalcolaPunti step first and stop, after showing the errors in a log window, if any
' are returned. The settings can be saved to and restored from an XML file whose elements mirror
' the fields.
Imports System.Xml
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Enums
Imports Evnovo.Windows

Public Class FrmClassificaArgeAlp

    ''' <summary>
    ''' Reads the engine's race on every access, so it always reflects whatever race is open at that
    ''' moment.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmClassificaArgeAlp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' The clubs registered in the current race; saved configurations later find them again by
        ' Nazione and Codice.
        For Each s As DatiSocieta In Gara.GetSocietaIscritte
            Me.lstTeam.Items.Add(s)
        Next

        ' Because the two CheckedChanged handlers uncheck each other, only one source can start as
        ' the open race.
        If Me.Gara.TipoGara = TypeGara.Staffetta Then
            Me.chkApertaStaffetta.Checked = True
        Else
            Me.chkApertaIndividuale.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Checking this clears the individual "open" box and disables the relay file picker, so the
    ''' open race stands for at most one source. Both boxes may still be unchecked together.
    ''' </summary>
    Private Sub chkApertaStaffetta_CheckedChanged(sender As Object, e As EventArgs) Handles chkApertaStaffetta.CheckedChanged
        If Me.chkApertaStaffetta.Checked Then
            Me.chkApertaIndividuale.Checked = False
            Me.cmdStaffetta.Enabled = False
        Else
            Me.cmdStaffetta.Enabled = True
        End If
    End Sub

    Private Sub chkApertaIndividuale_CheckedChanged(sender As Object, e As EventArgs) Handles chkApertaIndividuale.CheckedChanged
        If Me.chkApertaIndividuale.Checked Then
            Me.chkApertaStaffetta.Checked = False
            Me.cmdIndividuale.Enabled = False
        Else
            Me.cmdIndividuale.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the path is kept here; the file is read later by ApriGara when points are computed.
    ''' </summary>
    Private Sub cmdStaffetta_Click(sender As Object, e As EventArgs) Handles cmdStaffetta.Click
        Dim sfd As New OpenFileDialog

        sfd.Filter = "Gara Obterex (*.og4)|*.og4"

        If sfd.ShowDialog <> DialogResult.OK Then Exit Sub

        Me.txtFileStaffetta.Text = sfd.FileName
    End Sub

    Private Sub cmdIndividuale_Click(sender As Object, e As EventArgs) Handles cmdIndividuale.Click
        Dim sfd As New OpenFileDialog

        sfd.Filter = "Gara Obterex (*.og4)|*.og4"

        If sfd.ShowDialog <> DialogResult.OK Then Exit Sub

        Me.txtFileIndividuale.Text = sfd.FileName
    End Sub

    ''' <summary>
    ''' aa is filled by CalcolaPunti; if it reported errors nothing is printed.
    ''' </summary>
    Private Sub cmdEsportaPDF_Click(sender As Object, e As EventArgs) Handles cmdEsportaPDF.Click
        Dim aa As New ArgeAlp
        If Not CalcolaPunti(aa) Then
            Exit Sub
        End If
        StampePdf.Instance.StampaClassificaArgeAlp(aa, Me.txtIntestazione.Text)

    End Sub

    ''' <summary>
    ''' Returns True only when ArgeAlp returned an empty error list. With a box unchecked and an
    ''' empty path, ApriGara yields Nothing and that Nothing is passed on unchanged.
    ''' </summary>
    Private Function CalcolaPunti(aa As ArgeAlp) As Boolean
        Dim gStaffetta As DatiGara
        Dim gIndividuale As DatiGara

        If Me.chkApertaStaffetta.Checked Then
            gStaffetta = Gara
        Else
            gStaffetta = ApriGara(Me.txtFileStaffetta.Text)
        End If

        If Me.chkApertaIndividuale.Checked Then
            gIndividuale = Gara
        Else
            gIndividuale = ApriGara(Me.txtFileIndividuale.Text)
        End If

        ' Only checked clubs are included, in list order.
        Dim ts As New List(Of DatiSocieta)
        For i As Integer = 0 To Me.lstTeam.Items.Count - 1
            If Me.lstTeam.GetItemChecked(i) Then
                Dim ds As DatiSocieta = TryCast(Me.lstTeam.Items(i), DatiSocieta)
                ts.Add(ds)
            End If
        Next

        ' Each category box becomes a list, e.g. "M21;W21" gives two entries.
        Dim l As List(Of DatiErrore) = aa.CalcolaPunti(gStaffetta, gIndividuale, ts, GetList(Me.txtCategorieStaffette.Text), GetList(Me.txtCategorieIndividuale.Text), GetList(txtCategorieElite.Text))
        If l.Count > 0 Then
            Dim flg As New FrmLog(l)
            flg.ShowDialog()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Uses a new DatiProgetto, so loading a file does not replace the race open in the engine.
    ''' </summary>
    Private Function ApriGara(file As String) As DatiGara
        If String.IsNullOrEmpty(file) Then Return Nothing
        Dim d As New DatiProgetto
        d.Apri(file)
        Return d.Gara
    End Function

    Private Function GetList(text As String) As List(Of String)
        Dim l As New List(Of String)
        ' Split never returns Nothing; an empty box yields one empty-string entry, and "A;;B"
        ' yields three entries including an empty one.
        Dim s As String() = text.Split(New Char() {";"c})
        If s IsNot Nothing Then
            l.AddRange(s)
        End If
        Return l
    End Function

    Private Sub cmdEsportaExcel_Click(sender As Object, e As EventArgs) Handles cmdEsportaExcel.Click
        Dim aa As New ArgeAlp
        If Not CalcolaPunti(aa) Then
            Exit Sub
        End If

        ' The confirmation and optional auto-open happen only when the export call returns True.
        Dim showOpenFile As Boolean
        Try
            Dim sf As New SaveFileDialog
            sf.FileName = "ClassificaArgeAlp.xls"
            sf.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
            sf.OverwritePrompt = True

            If sf.ShowDialog <> DialogResult.OK Then Exit Sub

            showOpenFile = ExpXls.Instance.ExpXLSClassificaArgeAlp(aa, sf.FileName, Me.txtIntestazione.Text)

            If showOpenFile Then
                MsgBox(LM.T("File '{0}' creato.", System.IO.Path.GetFileName(sf.FileName)), MsgBoxStyle.Information, "Obterex")
                If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then
                    MdlFunzioni.OpenLink(sf.FileName)
                End If
            End If
        Catch ex As Exception
            ' Closes the wait window if it was left open when the export threw.
            If FrmWait.Visible = True Then FrmWait.Close()
            Dim errormessage As String = ex.Message
            MsgBoxEx.ShowException(errormessage, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes root "argealp" with "staffetta", "individuale", "intestazione" and "teams/team";
    ''' cmdApri_Click reads these exact names and attributes, so renaming any of them here stops
    ''' saved files from loading.
    ''' </summary>
    Private Sub cmdSalvaConfig_Click(sender As Object, e As EventArgs) Handles cmdSalvaConfig.Click
        Dim sf As New SaveFileDialog

        sf.Filter = LM.T("Configuration (*.xml)|*.xml")

        If sf.ShowDialog <> DialogResult.OK Then Exit Sub

        Try
            'Create the XmlWriter object and write some declarations.
            Dim writer As XmlWriter = Me.GetWriter(sf.FileName)
            writer.WriteStartDocument()
            writer.WriteStartElement("argealp")
            writer.WriteStartElement("staffetta")
            ' Flags are stored as the literal strings "true"/"false", which the loader compares
            ' exactly.
            writer.WriteAttributeString("aperta", IIf(Me.chkApertaStaffetta.Checked, "true", "false"))
            writer.WriteAttributeString("file", Me.txtFileStaffetta.Text)
            writer.WriteAttributeString("cat", Me.txtCategorieStaffette.Text)
            writer.WriteEndElement()

            writer.WriteStartElement("individuale")
            writer.WriteAttributeString("aperta", IIf(Me.chkApertaIndividuale.Checked, "true", "false"))
            writer.WriteAttributeString("file", Me.txtFileIndividuale.Text)
            writer.WriteAttributeString("cat", Me.txtCategorieIndividuale.Text)
            writer.WriteAttributeString("elite", Me.txtCategorieElite.Text)
            writer.WriteEndElement()

            writer.WriteStartElement("intestazione")
            writer.WriteValue(Me.txtIntestazione.Text)
            writer.WriteEndElement()

            writer.WriteStartElement("teams")
            ' Only checked clubs are saved, identified by Nazione and Codice rather than list
            ' position, so the file still matches if the list order changes.
            For i As Integer = 0 To Me.lstTeam.Items.Count - 1
                If Me.lstTeam.GetItemChecked(i) Then
                    Dim ds As DatiSocieta = TryCast(Me.lstTeam.Items(i), DatiSocieta)
                    writer.WriteStartElement("team")
                    writer.WriteAttributeString("naz", ds.Nazione)
                    writer.WriteAttributeString("code", CStr(ds.Codice))
                    writer.WriteEndElement()
                End If
            Next
            writer.WriteEndElement() 'teams

            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()

        Catch ex As Exception
            Dim errormessage As String = ex.Message
            MsgBoxEx.ShowException(errormessage, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Tab-indented output with line breaks keeps the saved file readable by hand.
    ''' </summary>
    Private Function GetWriter(path As String) As XmlWriter
        Dim settings As New XmlWriterSettings
        settings.Indent = True
        settings.IndentChars = vbTab
        settings.NewLineChars = vbNewLine
        Return XmlWriter.Create(path, settings)
    End Function

    Private Sub cmdApri_Click(sender As Object, e As EventArgs) Handles cmdApri.Click
        Dim sf As New OpenFileDialog

        sf.Filter = LM.T("Configuration (*.xml)|*.xml")

        If sf.ShowDialog <> DialogResult.OK Then Exit Sub

        ' A missing element leaves its node Nothing and the next access throws into the Catch, but
        ' fields set before that point keep their new values.
        Try
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(sf.FileName)

            Dim rt As XmlNode = xmlDoc.SelectSingleNode("argealp")
            Dim n As XmlNode = rt.SelectSingleNode("staffetta")

            ' Setting Checked fires the CheckedChanged handlers: with both flags "true", staffetta
            ' is checked then unchecked when individuale is checked, so the individual source
            ' wins.
            Me.chkApertaStaffetta.Checked = Evnovo.Xml.XmlLib.GetAttr(n, "aperta") = "true"
            Me.txtFileStaffetta.Text = Evnovo.Xml.XmlLib.GetAttr(n, "file")
            Me.txtCategorieStaffette.Text = Evnovo.Xml.XmlLib.GetAttr(n, "cat")

            n = rt.SelectSingleNode("individuale")
            Me.chkApertaIndividuale.Checked = Evnovo.Xml.XmlLib.GetAttr(n, "aperta") = "true"
            Me.txtFileIndividuale.Text = Evnovo.Xml.XmlLib.GetAttr(n, "file")
            Me.txtCategorieIndividuale.Text = Evnovo.Xml.XmlLib.GetAttr(n, "cat")
            Me.txtCategorieElite.Text = Evnovo.Xml.XmlLib.GetAttr(n, "elite")

            n = rt.SelectSingleNode("intestazione")
            Me.txtIntestazione.Text = n.InnerText

            'set all uncheched
            For i As Integer = 0 To Me.lstTeam.Items.Count - 1
                ' Clears prior selections so only clubs listed in the file end up checked.
                Me.lstTeam.SetItemChecked(i, False)
            Next
            For Each tn As XmlNode In rt.SelectNodes("teams/team")
                Dim nazione As String = Evnovo.Xml.XmlLib.GetAttr(tn, "naz")
                ' CInt throws on a missing or non-numeric code, which aborts the rest of the team
                ' loop via the Catch.
                Dim codice As Integer = CInt(Evnovo.Xml.XmlLib.GetAttr(tn, "code"))

                ' Every list item with the same Nazione and Codice is checked; saved teams not
                ' registered in the current race are silently ignored.
                For i As Integer = 0 To Me.lstTeam.Items.Count - 1
                    Dim dt As DatiSocieta = TryCast(Me.lstTeam.Items(i), DatiSocieta)
                    If dt.Nazione = nazione AndAlso dt.Codice = codice Then
                        Me.lstTeam.SetItemChecked(i, True)
                    End If
                Next
            Next


        Catch ex As Exception
            Dim errormessage As String = ex.Message
            MsgBoxEx.ShowException(errormessage, LM.T("Errore apertura file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub
End Class
