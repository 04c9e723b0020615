Imports Obterex.Net

''' <summary>
''' Debug → Stress WebServer: sends every reading of the file through the web queue in a loop, one
''' every set number of milliseconds, until Stop.
''' </summary>
Friend Class frmTestWebServer

    Private Execute As Boolean = False
    Private ReadOnly File As Obterex.Engine.Dati.FileReader
    Private ReadOnly Results As CalleroResults

    Public Sub New(file As Obterex.Engine.Dati.FileReader, res As CalleroResults)
        InitializeComponent()
        Me.File = file
        Me.Results = res
    End Sub

    Private Sub frmTestWebServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread; DoEvents lets Stop be pressed between two sendings.
    ''' </summary>
    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        Execute = True
        AddLog("Start")
        Do
            For Each d As Obterex.Engine.Dati.DatiSITempi In File.Dati.ToArray()
                If Not Execute Then Exit Sub
                AddLog(String.Format("Coda {0} -> Send: {1}", Results.Queue, d.Callero))
                Try
                    Results.AddTime(d)
                Catch ex As Exception
                    AddLog(LM.T("Errore WebServer: ") & ex.Message)
                End Try
                Dim inizio As Date = Date.Now
                Do
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(50)
                Loop While Execute AndAlso (Date.Now - inizio).TotalMilliseconds < udAttesa.Value
            Next
            If File.Dati.Count = 0 Then Execute = False
        Loop While Execute
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        AddLog("Stop")
        Execute = False
    End Sub

    Private Sub frmTestWebServer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Execute = False
    End Sub

    Private Sub AddLog(msg As String)
        Log.AppendText(msg & vbNewLine)
        Application.DoEvents()
    End Sub

End Class
