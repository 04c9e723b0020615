''' <summary>
''' Lets the user edit the race's radio points and the minimum time for them, working on a list box
''' copy that is written back to the shared race data only by Salva. Loading fills the list from
''' PuntoRadioTemp.GetPunti. Add, edit, delete and bulk creation change only the list box. Closing
''' the form saves the list, reloads alert times for every category that has a route, and marks the
''' file as modified. The alert-times button also saves before opening its dialog, so that dialog
''' sees the current list.
''' </summary>
Public Class FrmPuntiRadio

	''' <summary>
	''' Every read goes to the engine's current race, so edits made here land on the shared race
	''' object.
	''' </summary>
	Private ReadOnly Property Gara As Engine.Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property

    Private Sub FrmPuntiRadio_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		LM.Translate(Me)

		RefreshList()

        udTempoMimino.Value = Gara.TempoMinimoPuntiRadio

		If MyEngine.Instance.IsEnableAlertMonitor Then
			cmdTempi.Visible = True
		Else
			cmdTempi.Visible = False
		End If

        ' The bulk-create button appears only when the extra options contain either of these two
        ' values.
        If (MyEngine.Instance.Opzioni.Extra.Contains(281979) OrElse MyEngine.Instance.Opzioni.Extra.Contains(229992)) Then

            cmdCreaTuttiPunti.Visible = True
        Else
            cmdCreaTuttiPunti.Visible = False

        End If

    End Sub

    Private Sub RefreshList()

        lstPunti.Items.Clear()

        For Each PR In PuntoRadioTemp.GetPunti(Gara)
            lstPunti.Items.Add(PR)
        Next

        lstPunti.Refresh()

    End Sub


    Private Sub cmdAggiungi_Click(sender As System.Object, e As System.EventArgs) Handles cmdAggiungi.Click
        Dim NewPunto As New FrmPuntoRadio

        If (NewPunto.ShowDialog = Windows.Forms.DialogResult.OK) Then

            ' A new point goes only into the list. It reaches the race when Salva runs.
            lstPunti.Items.Add(NewPunto.Punto)
            lstPunti.Refresh()

        End If
        NewPunto.Dispose()
    End Sub

    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click

        If lstPunti.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare un punto."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else

            Dim PuntoRadio = TryCast(lstPunti.SelectedItem, PuntoRadioTemp)

            If (PuntoRadio Is Nothing) Then Exit Sub

            Dim FRM As New FrmPuntoRadio(PuntoRadio)

            If (FRM.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                ' Removing and re-adding the edited object makes the list redraw its entry with
                ' the new values. As a side effect, the entry moves to the end of the list.
                lstPunti.Items.Remove(PuntoRadio)
                lstPunti.Items.Add(PuntoRadio)

                lstPunti.Refresh()

            End If
            FRM.Dispose()
        End If


    End Sub

    Private Sub cmdElimina_Click(sender As System.Object, e As System.EventArgs) Handles cmdElimina.Click

        If lstPunti.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare un punto."), LM.T("Elimina"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else

            If MessageBox.Show(LM.T("Cancellare il punto selezionato?"), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                lstPunti.Items.RemoveAt(lstPunti.SelectedIndex)
                lstPunti.Refresh()
            End If

        End If
    End Sub

    Private Sub Salva()

        ' The dictionary is rebuilt from scratch. Points removed from the list vanish, and two
        ' points with the same CodiceEx leave only the last one.
        Gara.PuntiRadio.Clear()

        For Each Punto As PuntoRadioTemp In lstPunti.Items
            Gara.PuntiRadio(Punto.CodiceEx) = Punto.Descrizione
        Next

        Gara.TempoMinimoPuntiRadio = CInt(udTempoMimino.Value)
    End Sub

    Private Sub FrmPuntiRadio_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Salva must run first, because VerificaAlert reads the points just saved to the race.
        Salva()
        VerificaAlert()

        frmMain.Instance.ModificaFile()
    End Sub

    Private Sub Frm_HelpRequested(sender As System.Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1127")
    End Sub

    Private Sub cmdTempi_Click(sender As System.Object, e As System.EventArgs) Handles cmdTempi.Click

		' Saving first lets the alert-times dialog work on the current list, not the last saved
		' one.
		Salva()

		Dim FRM As New FrmAlertTimes

		FRM.ShowDialog()
		FRM.Dispose()

	End Sub

    Private Sub cmdCreaTuttiPunti_Click(sender As Object, e As EventArgs) Handles cmdCreaTuttiPunti.Click
        '1.Costruire lista di tutti i punti radio nei percorsi 

        Dim TuttiQuesti As New List(Of Integer)

        For Each P In Gara.Percorsi.Values

            ' For each control, the map holds its number of occurrences in this route minus one.
            ' The first sighting stores 0 and each repeat adds 1.
            Dim d As New Dictionary(Of Integer, Integer)

            For I As Integer = 0 To P.NumeroPunti - 1 Step 1
                Dim controllo As Integer = P.SequenzaPunti(I)
                If d.ContainsKey(controllo) Then
                    d(controllo) += 1
                Else
                    d(controllo) = 0
                End If
            Next

            For Each k In d.Keys
                Dim max As Integer = d(k)
                For I As Integer = 0 To max Step 1
                    ' The pass index goes in the upper 16 bits and the control in the lower ones.
                    ' For example, control 31 seen twice yields 31 and 65567.
                    Dim graffetta As Integer = I * &H10000 + k
                    If Not TuttiQuesti.Contains(graffetta) Then
                        TuttiQuesti.Add(graffetta)
                    End If
                Next
            Next

        Next

        TuttiQuesti.Sort()

        '2.Togliere quelli già presenti
        For Each rimuovomi As PuntoRadioTemp In lstPunti.Items
            ' Codes already in the list are dropped, so pressing the button again adds nothing
            ' twice.
            If TuttiQuesti.Contains(rimuovomi.CodiceEx) Then
                TuttiQuesti.Remove(rimuovomi.CodiceEx)
            End If
        Next

        For Each controllo In TuttiQuesti
            Dim p As New PuntoRadioTemp
            ' The packing is reversed here: 65567 gives code 31 and pass index 1, which is stored
            ' as pass 2.
            p.Codice = controllo And 65535
            p.Passaggio = CInt(Int(controllo / &H10000) + 1)   'Questo ha decodicica del passaggio la descrizione è + 1
            lstPunti.Items.Add(p)
        Next

    End Sub

    Private Sub VerificaAlert()
        For Each C In Gara.Categorie.Values
            Dim P = Gara.GetPercorso(C)
            If (P IsNot Nothing) Then
                ' Each category's alert times are reloaded from its route and the race. Categories
                ' without a route are skipped.
                PuntoRadioTemp.CaricaDaPercorso(C.AlertTime, P, Gara)
            End If
        Next
    End Sub


End Class
