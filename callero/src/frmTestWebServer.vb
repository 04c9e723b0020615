' Test window that repeatedly sends every DatiSITempi record of FrmMain.FileGara.Dati through
' CalleroResults.AddTime and logs each send. Button1 runs the loop on the UI thread and pumps
' messages with Application.DoEvents, which lets Button2 clear Execute and stop it. The pause
' after each record is NumericUpDown1 milliseconds.
Imports Obterex.Net

Public Class frmTestWebServer

    ''' <summary>
    ''' Cleared by Button2; checked before each record and after each full pass.
    ''' </summary>
    Public Execute As Boolean = False

    Private File As Obterex.Engine.Dati.FileCallero
    Private Results As CalleroResults

    Sub New(ByVal file As Obterex.Engine.Dati.FileCallero, ByVal res As CalleroResults)


        InitializeComponent()

        Me.File = file
        Me.Results = res
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Execute = True

        AddLog("Start")
        Application.DoEvents()

        Dim StartTime As Date
        ' The outer loop restarts the whole data set until Execute becomes False.
        Do
            For Each d As Obterex.Engine.Dati.DatiSITempi In FrmMain.FileGara.Dati
                If Not Me.Execute Then Exit Sub

                AddLog(String.Format("Coda {0} -> Send: {1}", Results.Queue, d.Callero))
                Application.DoEvents()

                Try
                    Results.AddTime(d)
                Catch ex As Exception
                    AddLog("Errore WebServer: ", Color.Red.ToArgb)
                    AddLog(ex.Message, Color.Red.ToArgb)
                End Try


                StartTime = Date.Now
                ' The wait polls in 500 ms steps: a value of 1200 waits about 1500 ms, while a
                ' value of 0 skips waiting.
                Do While (Date.Now - StartTime).TotalMilliseconds < CDbl(Me.NumericUpDown1.Value)
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(500)
                Loop
            Next
            Application.DoEvents()
        Loop While Me.Execute
    End Sub

    Private Sub AddLog(ByVal msg As String, Optional ByVal color As Integer = 0, Optional ByVal newline As Boolean = True, Optional ByVal usatab As Boolean = False)
        ' The integer is an ARGB value, as produced by Color.ToArgb.
        Dim c As Color = Drawing.Color.FromArgb(color)
        AddLog(msg, c, newline, usatab)
    End Sub

    Private Sub AddLog(ByVal msg As String, ByVal color As Color, Optional ByVal newline As Boolean = True, Optional ByVal usatab As Boolean = False)
        ' Moving the caret to the end makes the inserted text append, and SelectionColor then
        ' colours only that text.
        Log.SelectionStart = Len(Log.Text)
        Log.SelectionColor = color
        ' If newline is set, it takes precedence over usatab.
        If newline Then
            msg &= vbCrLf
        ElseIf usatab Then
            msg &= vbTab
        End If
        Log.SelectedText = msg
        Log.ScrollToCaret()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AddLog("Stop")
        Me.Execute = False
    End Sub

End Class
