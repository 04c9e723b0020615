Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Evnovo.Windows

''' <summary>
''' Reads of a Caen RFID UHF reader (R4300P) saved as text: one read a line, the tag first and the
''' read time last, separated by ';', ',' or a tab. The athlete whose RFID is the tag gets the
''' time as finish, or as start.
''' </summary>
Public Class FrmImportaCaen

    Private Sub FrmImportaCaen_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdFile.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = LM.T("File RFID (*.txt)|*.txt")
        If ofd.ShowDialog() = DialogResult.OK Then txtFile.Text = ofd.FileName
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file"), LM.T("Importa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim err As New List(Of DatiErrore)
        Try
            Dim n = Importa(File.ReadAllLines(txtFile.Text), optPartenza.Checked, optAssoluto.Checked, err)
            frmMain.Instance.ModificaFile()
            FrmIscrizioniIOF.MostraEsito(err, LM.T("Importati {0} tempi", n), Text)
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox(LM.T("Errore di apertura file: {0}", ex.Message), MsgBoxStyle.Critical, LM.T("Errore"))
        End Try
    End Sub

    ''' <summary>
    ''' Returns the times set. A line whose tag no athlete carries, or whose time does not read, is
    ''' reported; an absolute time is taken from the race's zero time.
    ''' </summary>
    Friend Shared Function Importa(ByVal righe As IEnumerable(Of String), ByVal partenza As Boolean, ByVal assoluto As Boolean, ByVal err As List(Of DatiErrore)) As Integer
        Dim gara = MyEngine.Instance.Gara
        Dim n As Integer = 0
        For Each riga In righe
            Dim campi = riga.Split(";"c, ","c, ControlChars.Tab)
            If campi.Length < 2 OrElse campi(0).Trim() = "" Then Continue For
            Dim tag = campi(0).Trim()
            Dim tempo As TimeSpan
            Dim data As DateTime
            Dim testo = campi(campi.Length - 1).Trim()
            If Not TimeSpan.TryParse(testo, tempo) Then
                If Not DateTime.TryParse(testo, data) Then
                    err.Add(New DatiErrore(TypeErrore.Warning, LM.T("Riga non valida: {0}", riga)))
                    Continue For
                End If
                tempo = data.TimeOfDay
            End If
            Dim atleta = gara.Atleti.Values.FirstOrDefault(Function(a) String.Equals(a.RFID, tag, StringComparison.OrdinalIgnoreCase))
            If atleta Is Nothing Then
                err.Add(New DatiErrore(TypeErrore.Warning, LM.T("RFID '{0}' non assegnato", tag)))
                Continue For
            End If
            If assoluto Then tempo -= gara.TempoPartenza
            If partenza Then
                atleta.TempoPartenza = tempo
            Else
                atleta.TempoArrivo = tempo
            End If
            atleta.CalcolaTempoTotale(gara, True)
            n += 1
        Next
        Return n
    End Function

End Class
