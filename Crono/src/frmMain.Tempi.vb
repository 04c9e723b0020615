' Keeps the race's recorded split times in File.Tempi and shows them through a six-row window of
' control arrays: progressive label, time label, bib box, and save, cancel and modify buttons.
' AggiungiTempo stamps the time elapsed since File.TempoPartenza and appends it with a pending
' bib. It then widens the scroll bar, reloads the last six rows with Carica and calls SalvaTime.
' The save and cancel buttons go through SpostaCelle, which finds the entry from the row's 1-based
' progressive number, writes the bib or the -1 cancel marker, locks the row and forwards the
' change to the web server. BlnSplintAttivo is raised while the scroll bar maximum changes, so
' Carica ignores reloads during that time.
Imports System.ComponentModel
Imports System.IO
Imports Evnovo.Utils
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports System.Net.NetworkInformation
Imports System.Threading
Imports Obterex.Net

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape8 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Public WithEvents lblBarcode As System.Windows.Forms.Label

    ''' <summary>
    ''' Highest valid index into File.Tempi; it is -1 when no time has been recorded.
    ''' </summary>
    Public ReadOnly Property MaxSplit As Integer
        Get
            Return File.Tempi.Count - 1
        End Get
    End Property

    Public ReadOnly Property CartellaDati As String
        Get
            Dim persDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            persDir = IO.Path.Combine(persDir, "Evnovo\Crono4")
            ' The folder is created on each read if it is missing, so callers can write into the
            ' returned path at once.
            If IO.Directory.Exists(persDir) = False Then IO.Directory.CreateDirectory(persDir)
            Return persDir
        End Get
    End Property

    ''' <summary>
    ''' IntTempi counts the rows shown so far. Until it reaches six, the next hidden row is revealed
    ''' and filled. After that, rows scroll up by one and the newest time goes into row 5 with an
    ''' empty bib box.
    ''' </summary>
    Private Sub VisualizzaTempi()
        If IntTempi = 6 Then

            File.Tempi(Int(LblProg((0)).Text) - 1).Pettorale = -2

            For A As Short = 0 To 4
                LblProg(A).Text = LblProg(A + 1).Text
                LblTime(A).Text = LblTime(A + 1).Text
                TxtPettorale(A).Text = TxtPettorale(A + 1).Text
            Next A
            LblProg((5)).Text = Str(File.Tempi.Count)
            ' Hours are unpadded while minutes and seconds take two digits, e.g. 1:05:09.
            LblTime(5).Text = String.Format("{0}:{1:D2}:{2:D2}", Tempo.Hours, Tempo.Minutes, Tempo.Seconds)
            TxtPettorale(5).Text = ""
        Else
            IntTempi += 1

            LblProg((IntTempi - 1)).Visible = True
            LblTime((IntTempi - 1)).Visible = True
            TxtPettorale((IntTempi - 1)).Visible = True
            CmdSalva((IntTempi - 1)).Visible = True
            CmdCancella((IntTempi - 1)).Visible = True

            LblProg((IntTempi - 1)).Text = Str(File.Tempi.Count)

            LblTime((IntTempi - 1)).Text = String.Format("{0}:{1:D2}:{2:D2}", Tempo.Hours, Tempo.Minutes, Tempo.Seconds)
            TxtPettorale((IntTempi - 1)).Text = ""
        End If
    End Sub

    'Sposta i datti quando si salva
    Private Sub SpostaCelle(ByRef Salva As Boolean, ByRef Index As Short)
        On Error GoTo Errore
        Dim A As Integer
        Dim I As Integer
        Dim n As Integer


        '        'Se il tasto salva cerulo premuto
        n = Int(LblProg(Index).Text) - 1


        ' n comes from the row's progressive label, which is 1-based, so label 7 maps to
        ' File.Tempi(6).
        If Salva = True Then
            ' Dividing the text by 1 forces a numeric conversion, so a non-numeric bib raises an
            ' error that jumps to Errore before the entry is touched.
            A = Int(TxtPettorale(Index).Text / 1)
            File.Tempi(n).Pettorale = Evnovo.Utils.Instance.ConvertTo(TxtPettorale(Index).Text, -2) 'Pettorale gara
            LblProg(Index).Enabled = False
            LblTime(Index).Enabled = False
            TxtPettorale(Index).Enabled = False
            CmdSalva(Index).Enabled = False
            CmdCancella(Index).Enabled = False
            CmdModifica(Index).Visible = True

            AddLog(Color.Black, LM.T("SALVA {0:D4} Pettorale: {1:D4} Tempo: {2:D2}:{3:D2}:{4:D2}"), n, File.Tempi(n).Pettorale, File.Tempi(n).Tempo.Hours, File.Tempi(n).Tempo.Minutes, File.Tempi(n).Tempo.Seconds)

            'Web server
            InviaWebServer(File.Tempi(n).Tempo, File.Tempi(n).Pettorale, False)

            'Se el tasto cancella annulla l'inserimento del pettorale
        Else
            ' The old bib is kept so the cancellation sent to the web server names the bib being
            ' withdrawn. Placeholder values such as -2 are not positive and are never sent.
            I = File.Tempi(n).Pettorale

            File.Tempi(n).Pettorale = -1
            LblProg(Index).Enabled = False
            LblTime(Index).Enabled = False
            TxtPettorale(Index).Enabled = False
            CmdSalva(Index).Enabled = False
            CmdCancella(Index).Enabled = False
            CmdModifica(Index).Visible = True
            TxtPettorale(Index).Text = "---"

            AddLog(Color.Black, LM.T("ANNULLA Id:{0:D4} Tempo:{1:D2}:{2:D2}:{3:D2}"), n, File.Tempi(n).Tempo.Hours, File.Tempi(n).Tempo.Minutes, File.Tempi(n).Tempo.Seconds)
            If I > 0 Then
                InviaWebServer(File.Tempi(n).Tempo, I, True)
            End If
        End If

        ' Raising BlnSplintAttivo makes Carica ignore reloads while Maximum changes. Maximum is
        ' offset by LargeChange - 1 because the highest reachable scroll value is Maximum -
        ' LargeChange + 1, so the bar stops at Count - 6, the first of the last six rows. With 10
        ' times and LargeChange 1, Maximum is 4.
        BlnSplintAttivo = True
        Barra.Maximum = File.Tempi.Count - 6 + Barra.LargeChange - 1
        BlnSplintAttivo = False
        Exit Sub
' Any runtime error in the method lands here, including a failed bib conversion, and nothing is
' rethrown.
Errore: 'Se si verifica un errore chiede di controllare il pettore
        MsgBox(LM.T("Controllare il pettorale."), MsgBoxStyle.Exclamation, LM.T("Errore"))

    End Sub

    ''' <summary>
    ''' Does nothing unless the web server is enabled in Impostazioni. Errors from WebData.AddData
    ''' are logged in dark red and swallowed, so timing continues.
    ''' </summary>
    Private Sub InviaWebServer(tempo As TimeSpan, pettorale As Integer, Optional annulla As Boolean = False)

        If Impostazioni.UsaWebServer = False Then Exit Sub

        Dim dati As New CronoData
        dati.Pettorale = pettorale
        dati.Tempo = tempo
        dati.Annullato = annulla
        dati.Start = File.Start

        Try
            WebData.AddData(dati)
        Catch ex As Exception
            AddLog(Color.DarkRed, LM.T("Errore WebServer: {0}"), ex.Message)
        End Try

    End Sub

    Private Sub Carica(ByRef Index As Short)
        ' Negative starts are clamped: with three recorded times, AggiungiTempo calls Carica(-3)
        ' and the window starts at entry 0.
        If Index < 0 Then Index = 0
        ' Skipped while BlnSplintAttivo is set, so scroll bar changes made during an update do not
        ' redraw half-updated data.
        If BlnSplintAttivo = False Then
            For A As Short = 0 To 5
                LblProg(A).Visible = True
                LblTime(A).Visible = True
                TxtPettorale(A).Visible = True
                CmdSalva(A).Visible = True
                CmdCancella(A).Visible = True
                CmdModifica(A).Visible = False
                Dim dt As DatiTempo
                ' Rows past the end of File.Tempi are filled from a fresh DatiTempo, and the
                ' Select below decides how they look.
                If Index + A < File.Tempi.Count Then
                    dt = File.Tempi(Index + A)
                Else
                    dt = New DatiTempo(File.GetNextId())
                End If
                LblProg(A).Text = Index + A + 1
                LblTime(A).Text = Utils.Instance.TsToString(dt.Tempo, True)
                TxtPettorale(A).Text = dt.Pettorale
                ' Every row starts locked, and the bib value below decides what is re-enabled.
                LblProg(A).Enabled = False
                LblTime(A).Enabled = False
                TxtPettorale(A).Enabled = False
                CmdSalva(A).Enabled = False
                CmdCancella(A).Enabled = False
                CmdModifica(A).Visible = False

                ' Bib markers: -1 is cancelled; -2 and -3 await a bib and are editable unless
                ' BarcodeMode is on; -4 hides the row; any other value is a saved bib that can be
                ' reopened with Modifica.
                Select Case dt.Pettorale
                    Case -1
                        TxtPettorale(A).Text = "---"
                        CmdModifica(A).Visible = True

                    Case -3, -2
                        TxtPettorale(A).Text = ""
                        LblProg(A).Enabled = True
                        LblTime(A).Enabled = True
                        TxtPettorale(A).Enabled = Not BarcodeMode
                        CmdSalva(A).Enabled = Not BarcodeMode
                        CmdCancella(A).Enabled = Not BarcodeMode
                    Case -4 'Fine delle righe, nasconde la riga
                        LblProg(A).Visible = False
                        LblTime(A).Visible = False
                        TxtPettorale(A).Visible = False
                        CmdSalva(A).Visible = False
                        CmdCancella(A).Visible = False
                        CmdModifica(A).Visible = False
                    Case Else
                        CmdModifica(A).Visible = True
                        CmdModifica(A).Enabled = Not BarcodeMode
                End Select


            Next A
        End If
    End Sub

    Private Sub Barra_Change(newScrollValue As Integer)

        ' CType to Short raises an overflow error for scroll values above 32767.
        Dim indice As Short = CType(newScrollValue, Short)

        Carica(indice)

    End Sub

    Private Sub CmdCancella_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdCancella.Click
        Dim Index As Short = CmdCancella.GetIndex(eventSender)

        SpostaCelle(False, Index)
    End Sub

    Private Sub CmdEsci_Click()
        MnuFileEsci_Click(MnuFileEsci, New System.EventArgs())
    End Sub

    Private Sub CmdModifica_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdModifica.Click
        Dim Index As Short = CmdModifica.GetIndex(eventSender)

        Dim R1 As Short = MsgBox(LM.T("Modificare i dati?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, LM.T("Modifica"))
        ' 6 is MsgBoxResult.Yes, and only then is the row unlocked for a new save or cancel.
        If R1 = 6 Then
            LblProg(Index).Enabled = True
            LblTime(Index).Enabled = True
            TxtPettorale(Index).Enabled = True
            CmdSalva(Index).Enabled = True
            CmdCancella(Index).Enabled = True
            CmdModifica(Index).Visible = False
        End If


    End Sub

    Private Sub CmdSalva_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdSalva.Click
        Dim Index As Short = CmdSalva.GetIndex(eventSender)

        SpostaCelle(True, Index)

        'Salva i time
        SalvaTime()
    End Sub

    Private Sub CmdSplint_Click(eventSender As Object, eventArgs As EventArgs) Handles CmdSplint.Click

        AggiungiTempo()

    End Sub

    Private Sub AggiungiTempo(Optional pettorale As Integer = -2)

        BlnSplintAttivo = True

        ' Elapsed time since the race start. The label shows it with or without tenths according
        ' to MnuSalvaDecimi, and when tenths are off the stored value is cut to whole seconds,
        ' e.g. 0:12:34.8 becomes 0:12:34.
        Tempo = DateTime.Now - File.TempoPartenza

        LblSplint.Text = Utils.Instance.TsToString(Tempo, MnuSalvaDecimi.Checked)

        If MnuSalvaDecimi.Checked = False Then
            Tempo = New TimeSpan(Tempo.Hours, Tempo.Minutes, Tempo.Seconds)
        End If

        ' The new entry takes the next id from File and the given bib, which defaults to -2
        ' (awaiting a bib).
        Dim dt As New DatiTempo(File.GetNextId())
        dt.Tempo = Tempo
        dt.Pettorale = pettorale
        Call File.Tempi.Add(dt)
        intTempiAperti += 1

        SetMaxBarra()

        'Incrementa il labe con il progressivo
        LblProgressivo.Text = Str(File.Tempi.Count)

        ' Tenths are Milliseconds / 100 truncated, so 750 ms logs as .7.
        AddLog(Color.DarkOrange, LM.T("SPLIT: {0:D2}:{1:D2}:{2:D2}.{3:D1}"), dt.Tempo.Hours, dt.Tempo.Minutes, dt.Tempo.Seconds, CInt(Int(dt.Tempo.Milliseconds / 100)))

        BlnSplintAttivo = False

        ' Reloading from Count - 6 shows the newest six entries, with the new time in the bottom
        ' row.
        Carica(File.Tempi.Count - 6)
        SalvaTime()
        SetFocusBarcode()
    End Sub

End Class
