Imports System.IO
Imports System.Xml

''' <summary>
''' Custom Excel export: the ticked columns, in list order, go to ExpXls.ExpXlsPersonalizzato.
''' A choice of columns can be kept under a name (ExcelConfig) in the configuration folder.
''' </summary>
Public Class FrmEsportaExcel

    ''' <summary>
    ''' The column names ExpXls.GetidColonna knows; a main race adds its per-day columns.
    ''' </summary>
    Private Shared ReadOnly Colonne As String() = {"Pettorale", "Cognome", "Nome", "Nome Completo", "Data", "Anno", "Tessera",
        "Callero", "Nazione", "CodiceSocietà", "NazioneSocietà", "Società", "Categoria", "Percorso", "Situazione", "TempoPartenza",
        "TempoArrivo", "TempoTotale", "TempoTotale (Solo CL)", "TempoTotale (CL) o Situazione", "Posizione", "Posizione (Solo CL)",
        "Posizione (CL) o Situazione", "Punti", "Score", "Frazione", "WRE Id", "M/F", "Ago/NoAgo", "TempoCheck", "TempoClear",
        "P/T", "Quota", "Incassato", "Pagato", "NoleggioCard", "Noleggio1", "Noleggio2", "Noleggio3", "Numero Staffetta", "RFID",
        ExpXls.KEY_CAT_ACCORPATA, ExpXls.KEY_POS_ACCORPATA, ExpXls.KEY_POS_CL_ACCORPATA, ExpXls.KEY_POS_SIT_ACCORPATA,
        ExpXls.KEY_PT_ACCORPATA, "Mail", "Telefono", "Qualificazione", "Gruppo Griglia", "GPS", "Callero2", "Ordine in griglia",
        "TempoTrail", "PuntiTrail", "ErroriTrail", "VarianteTrail", "{Colonna Vuota 4}"}

    Private Configurazioni As New List(Of ExcelConfig)

    Private ReadOnly Property FileConfig As String
        Get
            Return Path.Combine(MyEngine.Instance.CartellaCfg, "ExcelConfig.xml")
        End Get
    End Property

    Private Sub FrmEsportaExcel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each c In Colonne
            lstColonne.Items.Add(LM.T(c))
        Next
        lstColonne.Items.Add("Id")
        If MyEngine.Instance.Gara.IsMain Then
            For i = 1 To MyEngine.Instance.Progetto.Gare.Count
                lstColonne.Items.Add(LM.T("Iscrizione Gara {0}", i))
                lstColonne.Items.Add(LM.T("Situazione Gara {0}", i))
                lstColonne.Items.Add(LM.T("TempoPartenza Gara {0}", i))
                lstColonne.Items.Add(LM.T("TempoTotale Gara {0}", i))
            Next
        End If
        If File.Exists(FileConfig) Then
            Dim doc As New XmlDocument
            doc.Load(FileConfig)
            For Each nd As XmlNode In doc.SelectNodes("configs/config")
                Dim c As New ExcelConfig
                c.FromXml(nd)
                Configurazioni.Add(c)
                cmbConfig.Items.Add(c)
            Next
        End If
    End Sub

    Private Function ColonneScelte() As List(Of String)
        Return lstColonne.CheckedItems.Cast(Of String).ToList()
    End Function

    Private Sub cmdSu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSu.Click, cmdGiu.Click
        Dim i = lstColonne.SelectedIndex
        Dim j = If(sender Is cmdSu, i - 1, i + 1)
        If i < 0 OrElse j < 0 OrElse j >= lstColonne.Items.Count Then Return
        Dim testo = lstColonne.Items(i)
        Dim spuntato = lstColonne.GetItemChecked(i)
        lstColonne.Items.RemoveAt(i)
        lstColonne.Items.Insert(j, testo)
        lstColonne.SetItemChecked(j, spuntato)
        lstColonne.SelectedIndex = j
    End Sub

    ''' <summary>
    ''' The chosen columns come first, in their saved order, and are the only ones ticked.
    ''' </summary>
    Private Sub cmbConfig_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbConfig.SelectedIndexChanged
        Dim c = TryCast(cmbConfig.SelectedItem, ExcelConfig)
        If c Is Nothing Then Return
        For i = 0 To lstColonne.Items.Count - 1
            lstColonne.SetItemChecked(i, False)
        Next
        For k = c.Elementi.Count - 1 To 0 Step -1
            Dim i = lstColonne.Items.IndexOf(c.Elementi(k))
            If i < 0 Then Continue For
            lstColonne.Items.RemoveAt(i)
            lstColonne.Items.Insert(0, c.Elementi(k))
            lstColonne.SetItemChecked(0, True)
        Next
    End Sub

    Private Sub cmdSalvaConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSalvaConfig.Click
        Dim nome = cmbConfig.Text.Trim()
        If nome = "" Then
            MessageBox.Show(LM.T("Inserire un nome per la configurazione."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Configurazioni.RemoveAll(Function(x) x.Nome = nome)
        Dim c As New ExcelConfig With {.Nome = nome}
        c.Elementi.AddRange(ColonneScelte())
        Configurazioni.Add(c)
        SalvaConfigurazioni()
    End Sub

    Private Sub cmdEliminaConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEliminaConfig.Click
        Configurazioni.RemoveAll(Function(x) x.Nome = cmbConfig.Text.Trim())
        SalvaConfigurazioni()
    End Sub

    Private Sub SalvaConfigurazioni()
        Directory.CreateDirectory(Path.GetDirectoryName(FileConfig))
        Using writer = XmlWriter.Create(FileConfig, New XmlWriterSettings With {.Indent = True})
            writer.WriteStartElement("configs")
            For Each c In Configurazioni
                c.ToXml(writer)
            Next
            writer.WriteEndElement()
        End Using
        cmbConfig.Items.Clear()
        cmbConfig.Items.AddRange(Configurazioni.ToArray())
    End Sub

    Private Sub cmdEsporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEsporta.Click
        Dim scelte = ColonneScelte()
        If scelte.Count = 0 Then
            MessageBox.Show(LM.T("Selezionare almeno una colonna."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim dlg As New SaveFileDialog
        dlg.Filter = LM.T("File Excel (*.xls)|*.xls")
        dlg.FileName = "Esportazione.xls"
        If dlg.ShowDialog() <> DialogResult.OK Then Return
        If ExpXls.Instance.ExpXlsPersonalizzato(dlg.FileName, chkIntestazione.Checked, scelte) Then
            MessageBox.Show(LM.T("Esportazione completata."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
