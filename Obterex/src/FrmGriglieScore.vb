' Lets the user distribute the race's categories among four start slots, each offset from the
' first by a multiple of an interval in minutes, then builds score grids from that assignment.
' Load fills the unassigned list from the race categories and computes the four offsets. The move
' and delete buttons shift a category between the unassigned list and a slot list. Create needs a
' positive interval and no category left unassigned; it then creates grids per category with its
' slot's offset, raises the race state, marks the file modified, saves a state backup and closes.
Option Explicit On
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Engine.Enums

Friend Class FrmGriglieScore
	Inherits System.Windows.Forms.Form
    Private ReadOnly Property Gara() As Obterex.Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
	''' <summary>
	''' Start offsets per slot, written by TxtMin_TextChanged and read by CmdCrea_Click; index k
	''' matches LstLancio(k) and LblTempo(k).
	''' </summary>
	Dim Tempo(3) As TimeSpan

	Private Sub CmdCancella_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancella.Click
		' The control-array index tells which slot's list the pressed button belongs to.
		Dim Index As Short = CmdCancella.GetIndex(CType(eventSender, System.Windows.Forms.Button))
		If LstLancio(Index).SelectedIndex >= 0 Then
			LstCategorie.Items.Add(Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemString(LstLancio(Index), LstLancio(Index).SelectedIndex))
			LstLancio(Index).Items.RemoveAt(LstLancio(Index).SelectedIndex)
		End If
	End Sub

	Private Sub CmdCrea_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCrea.Click
        ' Stored before the checks below, so a rejected click still updates the race interval.
        Gara.IntervalloPercorsi = CInt(txtMin.Value)

        If CDbl(txtMin.Text) > 0 Then
            ' Creation runs only once every category has been moved into some slot.
            If LstCategorie.Items.Count = 0 Then

                For k As Int32 = 0 To 3
                    If LstLancio(CShort(k)).Items.Count > 0 Then
                        For i As Int16 = 0 To CShort(LstLancio(CShort(k)).Items.Count - 1)
                            ' The category is looked up by the text shown in the slot list.
                            frmMain.CreaGriglieScore(Gara.GetCategoria(CStr(LstLancio(CShort(k)).Items(i))), Tempo(k))
                        Next
                    End If
                Next

                ' The state is only ever raised here, never lowered.
                If Gara.StatoGara < TypeStatoGara.Griglie Then
                    Gara.StatoGara = TypeStatoGara.Griglie
                End If
                frmMain.Instance.ModificaFile()

                frmMain.Instance.SalvaBackupStato(TypeStatoGara.Griglie)

                Me.Close()
            Else
                MsgBox(Module1.LM.T("Assegnare tutte le categorie al tempo di lancio."), MsgBoxStyle.Exclamation, Module1.LM.T("Crea Griglie"))
            End If
        Else
            MsgBox(Module1.LM.T("Modificare i minuti di distacco."), MsgBoxStyle.Exclamation, Module1.LM.T("Crea Griglie"))
        End If

    End Sub

	Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
		Me.Close()
	End Sub

	Private Sub CmdSposta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSposta.Click
		Dim Index As Short = CmdSposta.GetIndex(CType(eventSender, System.Windows.Forms.Button))
		If LstCategorie.SelectedIndex >= 0 Then
			' Adding before RemoveAt keeps SelectedIndex pointing at the chosen item.
			LstLancio(Index).Items.Add(Microsoft.VisualBasic.Compatibility.VB6.Support.GetItemString(LstCategorie, LstCategorie.SelectedIndex))
			LstCategorie.Items.RemoveAt(LstCategorie.SelectedIndex)
		End If
	End Sub

	Private Sub FrmGriglieScore_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Module1.LM.Translate(Me, ToolTip1)

        ' Called directly so Tempo and the labels are filled before any user edit.
        TxtMin_TextChanged(Nothing, Nothing)


        'Lista Categorie

        For Each uCat As DatiCategoria In Gara.Categorie.Values
            LstCategorie.Items.Add(uCat)
        Next


    End Sub

    Private Sub TxtMin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMin.ValueChanged, txtMin.TextChanged
        'Lancio = 0 min.
        'Lancio1 = 12 min
        'Lancio2 = 24 min
        'Lancio3 = 36 min
        On Error GoTo Fine

        Dim uTime As Integer
        For Lancio As Integer = 0 To 3
            ' With an interval of 25 minutes, slot 3 gives 75 minutes, so 1 hour 15 minutes and
            ' the label shows 1:15.
            uTime = System.Convert.ToInt32(txtMin.Value * Lancio)
            Tempo(Lancio) = New TimeSpan(CInt(Math.Floor(uTime / 60)), (uTime Mod 60), 0)
            LblTempo(CShort(Lancio)).Text = String.Format("{0:D1}:{1:D2}", Tempo(Lancio).Hours, Tempo(Lancio).Minutes)
        Next

        Exit Sub
' Any error while computing resets the interval to 1 minute.
Fine:
        txtMin.Value = 1

    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1042")
    End Sub

End Class
