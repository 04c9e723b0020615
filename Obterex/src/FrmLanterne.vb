' Keeps the current race's list of non-working station codes and lets the user swap one control
' code for another in course point sequences. The race data is read from MyEngine into a field
' once, when the form is built, and Load fills the course combo and the station list from it.
' Adding or removing stations changes only the list box. The race's set changes only when Save
' rebuilds it from the list. Code swaps write straight into the courses' point sequences, either
' in every course or in the selected one.
Option Strict Off
Option Explicit On

Imports Evnovo
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Friend Class FrmLanterne
	Inherits System.Windows.Forms.Form
    Dim Gara As DatiGara = MyEngine.Instance.Progetto.Gara
    ''' <summary>
    ''' When cambiocodice is True the form opens on the tab at index 1 instead of the first one.
    ''' </summary>
    Public Sub New(ByVal cambiocodice As Boolean)
        Me.New()
        If cambiocodice Then
            Me.TabControl1.SelectTab(1)
        End If
    End Sub

	Private Sub CmdAggiungi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAggiungi.Click
		
		
		Dim J As Short
		Dim Flag As Boolean
		
		If TxtLanterna.Text = "" Then Exit Sub
		
		Flag = True
		
		' The loop doesn't stop at the first match. Any entry equal to the trimmed input clears
		' Flag, so typing " 31 " when "31" is listed adds nothing.
		For J = 0 To LstLanterne.Items.Count - 1
			
			If Trim(Microsoft.VisualBasic.Compatibility.VB6.GetItemString(LstLanterne, J)) = Trim(TxtLanterna.Text) Then Flag = False
			
		Next 
		
		If Flag = True Then LstLanterne.Items.Add(Trim(TxtLanterna.Text))
		
		' The input box is cleared whether or not the code was added.
		TxtLanterna.Text = ""
		
		Exit Sub
		
	End Sub


	Private Sub CmdCambia_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCambia.Click
		
		Dim J As Byte
		Dim VecchioCod As Integer
		Dim NuovoCod As Integer
        Dim q As DatiPercorso

        'Controllo che siano stati inseriti dei dati attendibili

        If Not Evnovo.Utils.Instance.IsValidNumber(TxtVecchio.Text) Or Not Evnovo.Utils.Instance.IsValidNumber(TxtNuovo.Text) Or (OptTutti.Checked = False And OptPercorso.Checked = False) Then
            MsgBox(LM.T("Controllare i dati inseriti."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If

		' In the all-courses branch, a course is scanned only when NumeroPunti is above zero, from
		' index 0 to NumeroPunti - 1. With old 31, new 45 and sequence 31,40,31, the result is
		' 45,40,45.
		If OptTutti.Checked = True Then
			
			VecchioCod = Evnovo.Utils.Instance.ConvertTo(TxtVecchio.Text, -1)
			NuovoCod = Evnovo.Utils.Instance.ConvertTo(TxtNuovo.Text, -1)
			For Each q In Gara.Percorsi.Values
				If q.NumeroPunti > 0 Then
                    For J = 0 To q.NumeroPunti - 1
                        If q.SequenzaPunti(J) = VecchioCod Then q.SequenzaPunti(J) = NuovoCod
                    Next
                End If
            Next
			
            MsgBox(LM.T("I Percorsi sono stati modificati."), MsgBoxStyle.Information, "Obterex")
		Else
			
			If CmbPercorso.Text = "" Then
                MsgBox(LM.T("Inserire il percorso da modificare."), MsgBoxStyle.Exclamation, "Obterex")
				Exit Sub
			End If
			
            ' Load fills the combo with the course objects themselves, so SelectedItem is the
            ' course. If nothing is selected, q is Nothing and no point changes.
            q = CmbPercorso.SelectedItem
			If q IsNot Nothing AndAlso q.NumeroPunti > 0 Then
                For J = 0 To q.SequenzaPunti.Length - 1
                    ' This branch scans the whole SequenzaPunti array rather than NumeroPunti
                    ' entries, and converts both codes with Int instead of ConvertTo.
                    If q.SequenzaPunti(J) = Int(TxtVecchio.Text) Then q.SequenzaPunti(J) = Int(TxtNuovo.Text)
                Next
            End If
			
            MsgBox(LM.T("Il percorso {0} è stato modificato.", Trim(CmbPercorso.Text)), MsgBoxStyle.Information, "Obterex")
            Exit Sub
		End If
	End Sub
	
	Private Sub CmdCancella_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancella.Click
		
		If LstLanterne.SelectedIndex >= 0 Then LstLanterne.Items.RemoveAt(LstLanterne.SelectedIndex)
		
	End Sub
	
	Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _CmdEsci_0.Click, CmdEsci.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub CmdSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSalva.Click
        Dim sStaz As String
		Dim J As Short
		Dim NumCod As Integer
		
		' The stored set is cleared and refilled from the list, so stations removed from the list
		' box drop out of it.
		Gara.StazioniNonFunzionanti.Clear()
		
		For J = 0 To LstLanterne.Items.Count - 1
			
            sStaz = LstLanterne.Items(J)
			NumCod = Evnovo.Utils.Instance.ConvertTo(sStaz, -1)
			' An item is added only when ConvertTo gives zero or more. This skips any entry for
			' which it returns a negative value such as the -1 passed to it.
			If NumCod >= 0 Then Gara.StazioniNonFunzionanti.Add(NumCod)
			
        Next
	End Sub
	
	Private Sub FrmLanterne_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)

        For Each p In Gara.Percorsi.Values
            CmbPercorso.Items.Add(p)
        Next

        For Each staz In Gara.StazioniNonFunzionanti
            LstLanterne.Items.Add(staz)
        Next
		
	End Sub
	
	
	''' <summary>
	''' Text that IsValidNumber rejects is replaced with 0. That raises TextChanged again, this time
	''' with valid text. The same rule applies to the two code boxes below.
	''' </summary>
	Private Sub TxtLanterna_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtLanterna.TextChanged
		If Evnovo.Utils.Instance.IsValidNumber(TxtLanterna.Text) = False Then TxtLanterna.Text = 0
	End Sub
	
	Private Sub TxtNuovo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtNuovo.TextChanged
		If Evnovo.Utils.Instance.IsValidNumber(TxtNuovo.Text) = False Then TxtNuovo.Text = 0
	End Sub
	
	Private Sub TxtVecchio_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtVecchio.TextChanged
		If Evnovo.Utils.Instance.IsValidNumber(TxtVecchio.Text) = False Then TxtVecchio.Text = 0
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Pressing F1 opens a fixed topic in FileGuida.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1060")
    End Sub
End Class
