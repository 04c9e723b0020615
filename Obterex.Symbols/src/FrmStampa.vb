' Lets the user print lists for one course, one category or every category, then opens the file
' that the print produces. Load fills the category grid and both combo boxes from Doc.File. The
' print button reads the chosen option, works out a size from two up-down controls and passes the
' selection to LDStampa.Instance.StampaListe. Doc must be set through the constructor before Load
' runs, because both handlers read Doc.File.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports Microsoft.VisualBasic.Compatibility
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Reader

Friend Class FrmStampa

    Public BytIndexPercorso As Byte
    Public Doc As frmDocument

    Public Sub New(ByVal frm As frmDocument)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Doc = frm
    End Sub

    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.Close()
    End Sub

    Private Sub cmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStampa.Click

        ' The decimals control adds tenths and the total is then divided by ten, so a box size of
        ' 5 with 3 decimals gives 5.3 and then 0.53.
        Dim size As Double = CDbl(udBoxSize.Value + udDecimali.Value / 10D)
        size /= 10
        If optStampaPercorso.Checked Then
            If CmbPercorsi.SelectedIndex < 0 Then
                MsgBox(LM.T("Selezionare il percorso da stampare."), MsgBoxStyle.Exclamation, LM.T("Stampa"))
            Else
                Dim course As DatiPercorsoLista = TryCast(CmbPercorsi.SelectedItem, DatiPercorsoLista)
                If course IsNot Nothing Then
                    ' A null or empty returned path means there is nothing to open, so
                    ' Process.Start is skipped and nothing is launched.
                    Dim path As String = LDStampa.Instance.StampaListe(Doc.File, course, CInt(udCopiePercorsi.Value), size)
                    If Not String.IsNullOrEmpty(path) Then
                        Process.Start(path)
                    End If
                End If
            End If
        ElseIf optStampaCategoria.Checked Then
            If CmbCategorie.SelectedIndex < 0 Then
                MsgBox(LM.T("Selezionare la categoria da stampare."), MsgBoxStyle.Exclamation, LM.T("Stampa"))
            Else
                Dim category As DatiCategoriaLista = TryCast(CmbCategorie.SelectedItem, DatiCategoriaLista)
                If category IsNot Nothing Then
                    Dim path As String = LDStampa.Instance.StampaListe(Doc.File, category, CInt(udCopieCategoria.Value), size)
                    If Not String.IsNullOrEmpty(path) Then
                        Process.Start(path)
                    End If
                End If
            End If
        ElseIf optStampaTutte.Checked Then
            ' Maps each grid category name to its copy count; if two rows share a name, the later
            ' row's count overwrites the earlier one.
            Dim list As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)
            Dim cnt As Integer = Griglia.Rows.Count - 1
            For i As Integer = 0 To cnt
                list(CStr(Griglia(0, i).Value)) = CInt(Griglia(1, i).Value)
            Next
            Dim logs As List(Of DatiErrore) = New List(Of DatiErrore)
            ' The log list goes in empty and is checked afterwards; any entries are shown in a
            ' modal dialog before the printed file is opened.
            Dim path As String = LDStampa.Instance.StampaListe(Doc.File, list, size, Me.chkUnaPerPagina.Checked, logs)
            If logs.Count > 0 Then
                Dim frm As FrmLog = New FrmLog(logs)
                frm.ShowDialog()
            End If
            If Not String.IsNullOrEmpty(path) Then
                Process.Start(path)
            End If
        End If
    End Sub

    Private Sub FrmStampa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        CmbCategorie.Items.Clear()
        For Each cat As DatiCategoriaLista In Doc.File.Classes
            ' Each category gets a grid row with its name in column 0 and a default of one copy in
            ' column 1, which the print-all branch reads back.
            Dim row As Integer = Griglia.Rows.Add()
            Griglia(0, row).Value = cat.Name
            Griglia(1, row).Value = 1
            CmbCategorie.Items.Add(cat)
        Next
        CmbPercorsi.Items.Clear()
        For Each corso As DatiPercorsoLista In Doc.File.Courses
            CmbPercorsi.Items.Add(corso)
        Next
    End Sub


    Private Sub FrmModificaGara_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		' Pressing help opens the compiled help file at a fixed topic id.
		Help.ShowHelp(Me, "Obterex.chm", HelpNavigator.TopicId, "1145")
	End Sub
End Class
