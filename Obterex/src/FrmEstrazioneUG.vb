' Maintains a jury of five official card numbers for the current race, stored in the engine's
' Gara.Giuria list. Officials can be drawn at random from the engine's officials file, whose lines
' are matched against the race's athletes. The update button downloads two lists in sequence,
' second level and then third level. Each download starts only after the previous one completes,
' and the two lists are merged into that file under "//" section headers, which GetUfficiali later
' parses. Each card box resolves its number to a name and club shown in the matching name box.
Imports System.IO
Imports Obterex.Impex
Imports Obterex.Engine.Dati

Public Class FrmEstrazioneUG

  ''' <summary>
  ''' Shared, so every draw in the process comes from one Random sequence instead of a freshly
  ''' seeded instance per form.
  ''' </summary>
  Private Shared ReadOnly Generatore As New Random

  Private ReadOnly Property Gara As DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  ''' <summary>
  ''' Assigning the card boxes fires their TextChanged handlers, so the name boxes are filled as a
  ''' side effect of loading.
  ''' </summary>
  Private Sub FrmEstrazioneUG_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    LM.Translate(Me)
    ' Boxes are filled only when at least five jury entries exist; with fewer they stay as
    ' designed.
    If (Gara.Giuria.Count >= 5) Then
      txtTessera1.Text = Gara.Giuria(0)
      txtTessera2.Text = Gara.Giuria(1)
      txtTessera3.Text = Gara.Giuria(2)
      txtTessera4.Text = Gara.Giuria(3)
      txtTessera5.Text = Gara.Giuria(4)
    End If
  End Sub

  Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
    Close()
  End Sub

  ''' <summary>
  ''' OK persists the five boxes before closing, while Annulla closes without touching Gara.Giuria.
  ''' </summary>
  Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
    Salva()
    Close()
  End Sub

  ''' <summary>
  ''' Replaces the whole jury with the five box texts in order, empty strings included, so the list
  ''' always holds exactly five entries after saving.
  ''' </summary>
  Private Sub Salva()
    Gara.Giuria.Clear()
    Gara.Giuria.Add(txtTessera1.Text)
    Gara.Giuria.Add(txtTessera2.Text)
    Gara.Giuria.Add(txtTessera3.Text)
    Gara.Giuria.Add(txtTessera4.Text)
    Gara.Giuria.Add(txtTessera5.Text)
  End Sub

  Private Sub cmdAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiorna.Click
    ImportaInternet()
  End Sub

  Private Sub FrmElencoWRE_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
  End Sub

  ''' <summary>
  ''' Temp paths shared between ImportaInternet and the completion handlers, which run later and
  ''' need them to parse and delete the files.
  ''' </summary>
  Private DownloadFile As String
  Private DownloadFile3 As String

  ''' <summary>
  ''' Starts only the first download. The chain continues in XmlDownloadFileCompleted2, so this
  ''' returns before any data arrives.
  ''' </summary>
  Private Sub ImportaInternet()
    FrmWait.Show()
    Application.DoEvents()
    Dim WebClient As New System.Net.WebClient
    DownloadFile = Path.GetTempFileName
    AddHandler WebClient.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted2
    Dim MyAlbo2Uri As String = "https://www.fiso.it/it/csv-albo/UFF2L/all"
    WebClient.DownloadFileAsync(New Uri(MyAlbo2Uri), DownloadFile)
  End Sub

  ''' <summary>
  ''' On failure the chain stops here, the first temp file is removed and the third-level download
  ''' is never started.
  ''' </summary>
  Private Sub XmlDownloadFileCompleted2(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    If e.Error IsNot Nothing Then
      frmMain.Instance.ResetWaitForm()
      MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      DialogResult = DialogResult.Cancel
      Try
        File.Delete(DownloadFile)
      Catch ex As Exception
        'non posso fare niente
      End Try
      Return
    End If

    Dim WebClient As New System.Net.WebClient
    DownloadFile3 = Path.GetTempFileName
    AddHandler WebClient.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted3
    Dim MyAlbo2Uri As String = "https://www.fiso.it/it/csv-albo/UFF3L/all"
    WebClient.DownloadFileAsync(New Uri(MyAlbo2Uri), DownloadFile3)
  End Sub

  ''' <summary>
  ''' Final step of the chain: both temp files exist here unless the second download failed.
  ''' </summary>
  Private Sub XmlDownloadFileCompleted3(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    If e.Error IsNot Nothing Then
      frmMain.Instance.ResetWaitForm()
      MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      DialogResult = DialogResult.Cancel
      Try
        File.Delete(DownloadFile)
        File.Delete(DownloadFile3)
      Catch ex As Exception
        'non posso fare niente
      End Try
      Return
    End If

    Try
      'leggo da due file differenti
      Dim lista2livello As List(Of UfficialeGara) = Obterex.Impex.ImportFISO.Instance.ImportaUfficiali(DownloadFile)
      Dim lista3livello As List(Of UfficialeGara) = Obterex.Impex.ImportFISO.Instance.ImportaUfficiali(DownloadFile3)

      ' Overwrites FileUG (append = False) with a "//2°Livello" header, the second-level cards, a
      ' "//3°Livello" header and the third-level cards. GetUfficiali depends on that header text.
      Using writer As New StreamWriter(MyEngine.Instance.FileUG, False, System.Text.Encoding.UTF8)
        writer.WriteLine("//2°Livello")
        For Each ufficiale In lista2livello
          writer.WriteLine(ufficiale.Tessera)
        Next
        writer.WriteLine("//3°Livello")
        For Each ufficiale In lista3livello
          writer.WriteLine(ufficiale.Tessera)
        Next

        frmMain.Instance.ResetWaitForm()
        MessageBox.Show(LM.T("File aggiornato"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
      End Using
    Catch ex As Exception
      frmMain.Instance.ResetWaitForm()
      MessageBox.Show(LM.T("Errore: {0}", ex.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
    ' Temp files are removed whether parsing succeeded or not. Delete errors are ignored.
    Try
      File.Delete(DownloadFile)
      File.Delete(DownloadFile3)
    Catch ex As Exception
      'non posso fare niente
    End Try

  End Sub

  ''' <summary>
  ''' Copies the single downloaded file over FileUG as is, with no parsing or section headers.
  ''' </summary>
  Private Sub XmlDownloadFileCompletedOld(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
    If e.Error IsNot Nothing Then
      frmMain.Instance.ResetWaitForm()
      MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      DialogResult = DialogResult.Cancel
      Return
    End If
    Try
      File.Copy(DownloadFile, MyEngine.Instance.FileUG, True)
      frmMain.Instance.ResetWaitForm()
      MessageBox.Show(LM.T("File aggiornato"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      frmMain.Instance.ResetWaitForm()
      Evnovo.Windows.MsgBoxEx.ShowException(ex)
    End Try

  End Sub

  Private Sub txtTessera1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTessera1.TextChanged
    ModificaTessera(txtTessera1.Text, txtNome1)
  End Sub

  Private Sub txtTessera2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTessera2.TextChanged
    ModificaTessera(txtTessera2.Text, txtNome2)
  End Sub

  Private Sub txtTessera3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTessera3.TextChanged
    ModificaTessera(txtTessera3.Text, txtNome3)
  End Sub

  Private Sub txtTessera4_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTessera4.TextChanged
    ModificaTessera(txtTessera4.Text, txtNome4)
  End Sub

  Private Sub txtTessera5_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtTessera5.TextChanged
    ModificaTessera(txtTessera5.Text, txtNome5)
  End Sub

  ''' <summary>
  ''' Scans all athletes of the race and shows "NomeCompleto - Societa" for the first whose Tessera
  ''' equals the text exactly. No match or empty text clears the name box.
  ''' </summary>
  Private Sub ModificaTessera(tessera As String, casella As TextBox)
    If String.IsNullOrEmpty(tessera) Then
      casella.Text = ""
      Return
    End If
    For Each atl In Gara.Atleti.Values
      If (atl.Tessera = tessera) Then
        casella.Text = String.Format("{0} - {1}", atl.NomeCompleto, atl.Societa)
        Return
      End If
    Next
    casella.Text = ""
  End Sub

  ''' <summary>
  ''' Draws five distinct officials into the card boxes, each removed from the candidate list after
  ''' it is picked.
  ''' </summary>
  Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

    Dim giuria As New List(Of String)

    Try

      Dim allAtl As List(Of DatiAtleta) = GetUfficiali()
      ' Only a warning: the draw still runs, and boxes beyond the available count are cleared by
      ' Estrai.
      If allAtl.Count < 5 Then
        MessageBox.Show(LM.T("Numero di ufficiali di gara iscritti non sufficente"))
      End If

      Estrai(txtTessera1, allAtl)
      Estrai(txtTessera2, allAtl)
      Estrai(txtTessera3, allAtl)
      Estrai(txtTessera4, allAtl)
      Estrai(txtTessera5, allAtl)

    Catch ex As Exception
      Evnovo.Windows.MsgBoxEx.ShowException(ex)
    End Try

  End Sub

  ''' <summary>
  ''' Returns the race athletes whose card appears in the selected section of FileUG. On any read
  ''' error it shows the exception and returns whatever was collected so far, possibly empty.
  ''' </summary>
  Private Function GetUfficiali() As List(Of DatiAtleta)
    Dim allAtl As New List(Of DatiAtleta)

    Try
      Dim lines As New List(Of String)
      'isolo gli ufficiali che vanno bene
      Dim live2 As Boolean = True
      If (opt3Livello.Checked) Then
        live2 = False
      End If
      Using reader As New StreamReader(MyEngine.Instance.FileUG, System.Text.Encoding.UTF8)
        While Not reader.EndOfStream
          Dim line As String = reader.ReadLine
          If (line.StartsWith("//")) Then
            If Not live2 Then
              If line.Contains("//3°Livello") Then
                live2 = True
              End If
            End If
          Else
            If String.IsNullOrEmpty(line) Then
              Continue While
            End If
            If (live2) Then
              lines.Add(line)
            End If
          End If
        End While
      End Using

      For Each atl In Gara.Atleti.Values
        If lines.Contains(atl.Tessera) Then
          Dim goood As Boolean = True
          ' For the main race an official must also be registered in every race of the project.
          ' Missing any IdGara excludes them.
          If (Gara.IsMain) Then

            For Each garaHeader In MyEngine.Instance.Progetto.Gare
              If Not atl.Iscrizioni.Contains(garaHeader.IdGara) Then
                goood = False 'devono essere ufficiali di tutte le gara
              End If
            Next

          End If
          If goood Then
            allAtl.Add(atl)
          End If
        End If
      Next


    Catch ex As Exception
      Evnovo.Windows.MsgBoxEx.ShowException(ex)
    End Try

    Return allAtl
  End Function

  ''' <summary>
  ''' Picks a uniform index in [0, Count) and removes that official, so later calls cannot repeat
  ''' them. With 7 candidates the five draws choose from 7, 6, 5, 4 and 3. An empty list clears the
  ''' box.
  ''' </summary>
  Private Sub Estrai(box As TextBox, ufficiali As List(Of DatiAtleta))
    If ufficiali.Count > 0 Then
      Dim index As Integer = Generatore.Next(ufficiali.Count)
      Dim atl As DatiAtleta = ufficiali(index)

      box.Text = atl.Tessera
      ufficiali.Remove(atl)
    Else
      box.Text = ""
    End If
  End Sub

  ''' <summary>
  ''' Prints the current box texts, not the saved jury, so unsaved draws are printed too.
  ''' </summary>
  Private Sub cmdStampaGiuria_Click(sender As Object, e As EventArgs) Handles cmdStampaGiuria.Click
    Dim giuria As New List(Of String)
    giuria.Add(txtTessera1.Text)
    giuria.Add(txtTessera2.Text)
    giuria.Add(txtTessera3.Text)
    giuria.Add(txtTessera4.Text)
    giuria.Add(txtTessera5.Text)
    StampePdf.Instance.StampaGiuria(giuria)
  End Sub

  ''' <summary>
  ''' Prints the same filtered candidate list the draw uses, following the current level option.
  ''' </summary>
  Private Sub cmdStampaElenco_Click(sender As Object, e As EventArgs) Handles cmdStampaElenco.Click
    Dim allAtl As List(Of DatiAtleta) = GetUfficiali()
    frmMain.StampaElenco(allAtl, True, "LISTA ATLETI")
  End Sub
End Class
