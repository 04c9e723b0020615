' Edits a finish point through a dialog. The constructor stores the document and the point,
' building a new finish point when none is passed, then Carica copies the point's image code, name
' and distance into the controls. OK maps the checked option back to a code from 10006 to 10010,
' requires a name, writes the fields back and adds the point to the document's points if it is not
' already there.
Imports Obterex.Engine


Friend Class FrmArrivo
    Inherits System.Windows.Forms.Form

    Dim mDoc As frmDocument
    Dim mPunto As Dati.DatiPunto

    Public Sub New(doc As frmDocument, punto As Dati.DatiPunto)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        mDoc = doc
        ' A point built here joins the document only when OK passes validation.
        If punto Is Nothing Then
            punto = New Dati.DatiPunto
            punto.Type = Enums.TypePunto.Finish
        End If
        mPunto = punto
        Call Carica()
    End Sub

    Public Sub Carica()

        ' A code outside 10006–10010 checks no option here, leaving the options as the designer
        ' set them.
        Select Case mPunto.ImgA
            Case 10006
                opt1.Checked = True
            Case 10007
                opt2.Checked = True
            Case 10008
                opt3.Checked = True
            Case 10009
                opt4.Checked = True
            Case 10010
                opt5.Checked = True
        End Select
        txtNome.Text = mPunto.Name

        TxtDistanza.Text = mPunto.Dim1
    End Sub


    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        ' The options are tested in order, so the first checked one sets the code. With none
        ' checked, the point is left unchanged.
        If opt1.Checked = True Then
            mPunto.ImgA = 10006
        ElseIf opt2.Checked = True Then
            mPunto.ImgA = 10007
        ElseIf opt3.Checked = True Then
            mPunto.ImgA = 10008
        ElseIf opt4.Checked = True Then
            mPunto.ImgA = 10009
        ElseIf opt5.Checked = True Then
            mPunto.ImgA = 10010
        Else
            MessageBox.Show(LM.T("Selezionare un immagine"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' ImgA is already written by this point, so a rejected empty name still leaves the new
        ' image code on the point.
        If String.IsNullOrEmpty(txtNome.Text) Then
            MessageBox.Show(LM.T("Inserire un nome"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        mPunto.Dim1 = TxtDistanza.Text
        mPunto.Name = txtNome.Text
        ' A new finish joins the document's points.
        If Not mDoc.File.Points.Contains(mPunto) Then mDoc.File.Points.Add(mPunto)

        ' If the form was shown modally, setting DialogResult closes it. The early exits above
        ' keep it open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub
    ''' <summary>
    ''' Each picture click checks its matching option, so picking an image and picking its option
    ''' give the same result.
    ''' </summary>
    Private Sub _ImgArrivo_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _ImgArrivo_0.Click
        opt1.Checked = True
    End Sub



    Private Sub _ImgArrivo_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _ImgArrivo_1.Click
        opt2.Checked = True
    End Sub


    Private Sub _ImgArrivo_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _ImgArrivo_2.Click
        opt3.Checked = True
    End Sub


    Private Sub _ImgArrivo_3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _ImgArrivo_3.Click
        opt4.Checked = True
    End Sub


    Private Sub _ImgArrivo_4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _ImgArrivo_4.Click
        opt5.Checked = True
    End Sub

    Private Sub FrmModificaGara_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, "Obterex.chm", HelpNavigator.TopicId, "1142")
    End Sub

    Private Sub FrmArrivo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
