' Edits one category in a dialog. The constructor stores the document and the category, creating
' an empty category when none is given. Load fills the course list from the document and
' preselects the matching course. OK checks the name and course text, then writes them back into
' Categoria.
Imports Obterex.Engine.Dati
Imports System.ComponentModel

Friend Class FrmCategorie
  Inherits System.Windows.Forms.Form

  Public Doc As frmDocument
  Public Categoria As DatiCategoriaLista


  Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
    ' After Cancel, Categoria is Nothing, so callers must check it before use.
    Categoria = Nothing
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
    ' A failed check exits without setting DialogResult, so the dialog stays open.
    If Me.TxtNome.Text = "" Then
      MsgBox(LM.T("Manca nome categoria."), CType(MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), LM.T("Errore"))
      Exit Sub
    End If
    If Me.CmbPercorsi.Text = "" Then
      MsgBox(LM.T("Non è stato selezionato nessun percorso."), CType(MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle), LM.T("Errore"))
      Exit Sub
    End If
    Categoria.Name = Me.TxtNome.Text
    Categoria.UseText = chkUseText.Checked
    ' If the selected item is not a DatiPercorsoLista, Course is stored as an empty string.
    Dim c As DatiPercorsoLista = TryCast(Me.CmbPercorsi.SelectedItem, DatiPercorsoLista)
    If c IsNot Nothing Then
      Categoria.Course = c.Name
    Else
      Categoria.Course = ""
    End If
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  Private Sub FrmCategorie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    LM.Translate(Me)
    For Each p As DatiPercorsoLista In Doc.File.Courses
      Me.CmbPercorsi.Items.Add(p)
      ' If several courses share the name, the last one is selected; if none match, nothing is
      ' selected.
      If Categoria.Course = p.Name Then Me.CmbPercorsi.SelectedIndex = Me.CmbPercorsi.Items.Count - 1
    Next
    Me.TxtNome.Text = Categoria.Name
    Me.chkUseText.Checked = Categoria.UseText
  End Sub

  Public Sub New(ByVal doc As frmDocument, ByVal cat As DatiCategoriaLista)
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Substituting a new category means Load and OK never work on Nothing.
    If cat Is Nothing Then cat = New DatiCategoriaLista
    Categoria = cat
    Me.Doc = doc
  End Sub

  Private Sub FrmModificaGara_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested
    Help.ShowHelp(Me, "Obterex.chm", HelpNavigator.TopicId, "1143")
  End Sub
End Class
