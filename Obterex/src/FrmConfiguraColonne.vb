''' <summary>
''' Lets the user choose which columns are active. On load it translates the form and fills a
''' checked list with the translated name of every available column, ticking those currently
''' selected. Default clears the stored selection and reloads the list. OK rebuilds Opzioni.Colonne
''' from the checked rows by index, which relies on the list order matching GetListaColonneCompleta.
''' It warns when nothing is checked but still closes with OK.
''' </summary>
Public Class FrmConfiguraColonne
    Private Sub FrmConfiguraColonne_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        CaricaValori()
    End Sub
    Private Sub CaricaValori()
        ListBox.Items.Clear()
        Dim attive = MyEngine.Instance.Opzioni.GetColonneSelezionate
        For Each x In MyEngine.Instance.Opzioni.GetListaColonneCompleta
            ListBox.Items.Add(LM.T(x))
            If attive.Contains(x) Then ListBox.SetItemChecked(ListBox.Items.Count - 1, True)
        Next
    End Sub

    Private Sub cmdDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaut.Click
        MyEngine.Instance.Opzioni.Colonne.Clear()
        CaricaValori()
    End Sub


    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim elenco = MyEngine.Instance.Opzioni.GetListaColonneCompleta
        MyEngine.Instance.Opzioni.Colonne.Clear()

        For x = 0 To ListBox.Items.Count - 1
            If ListBox.GetItemChecked(x) Then MyEngine.Instance.Opzioni.Colonne.Add(elenco(x))
        Next
        If MyEngine.Instance.Opzioni.Colonne.Count <= 0 Then MessageBox.Show(LM.T("Selezionare almeno una colonna."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
