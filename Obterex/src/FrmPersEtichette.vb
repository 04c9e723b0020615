' Dialog for creating or editing a label sheet layout. The caller passes an existing
' FoglioEtichette, or Nothing, to the constructor, and Load fills the fields from it when one is
' given. OK checks the computed totals and the name, creates a sheet if none was passed, copies
' the field values into it and closes. Cancel sets Etichetta to Nothing, so after closing the
' field holds either the saved sheet or Nothing.
Option Strict Off
Option Explicit On
Friend Class FrmPersEtichette
	Inherits System.Windows.Forms.Form
	
	Public Etichetta As FoglioEtichette
	
	Sub New(ByVal etic As FoglioEtichette)
		MyBase.New()
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()


		Etichetta = etic
		
	End Sub


	Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
		Etichetta = Nothing
		Me.Close()
	End Sub
	
	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim pxlarghezza, pxaltezza As Integer
        ' The total is lateral margin + (label width + horizontal spacing) × labels across, each
        ' term truncated by Int; e.g. 5 + 60×3 + 3×3 = 194. The height on the next line follows
        ' the same pattern.
        pxlarghezza = Int(CDbl(TxtMargineLAT.Text)) + Int(CDbl(TxtLarghezza.Text)) * Int(CDbl(TxtNumeroORI.Text)) + Int(CDbl(TxtSpazioORI.Text)) * Int(CDbl(TxtNumeroORI.Text))
        pxaltezza = Int(CDbl(TxtMargineSUP.Text)) + Int(CDbl(TxtAltezza.Text)) * Int(CDbl(TxtNumeroVER.Text)) + Int(CDbl(TxtSpazioVER.Text)) * Int(CDbl(TxtNumeroVER.Text))

        ' A total over 2100, or a height over 2970, shows a message and exits, leaving Etichetta
        ' unchanged.
        If pxlarghezza > 2100 Then
            MsgBox(LM.T("La larghezza supera il limite massimo, controllare i dati inseriti."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If pxaltezza > 2970 Then
            MsgBox(LM.T("L'altezza supera il limite massimo, controllare i dati inseriti."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If

        If TxtNomeEtichetta.Text = "" Then
            MsgBox(LM.T("Inserire nome etichetta."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If


        ' A new sheet is created only after every check has passed.
        If Etichetta Is Nothing Then Etichetta = New FoglioEtichette

        Etichetta.Nome = TxtNomeEtichetta.Text
        ' The stored values come from each control's Value property, while the totals above were
        ' computed from its Text.
        Etichetta.IntMargineSUP = CType(TxtMargineSUP.Value, Integer)
        Etichetta.IntMargineLAT = CType(TxtMargineLAT.Value, Integer)
        Etichetta.IntSpazioORI = CType(TxtSpazioORI.Value, Integer)
        Etichetta.IntSpazioVER = CType(TxtSpazioVER.Value, Integer)
        Etichetta.IntAltezza = CType(TxtAltezza.Value, Integer)
        Etichetta.IntLarghezza = CType(TxtLarghezza.Value, Integer)
        Etichetta.IntNumeroORI = CType(TxtNumeroORI.Value, Integer)
        Etichetta.IntNumeroVER = CType(TxtNumeroVER.Value, Integer)

        Me.Close()


    End Sub
	
	Private Sub FrmPersEtichette_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LM.Translate(Me, Me.ToolTip1)
        
        Me.ImgLaser.Visible = True
        Me.ImgAghi.Visible = False

        ' The caption and the field values change only when an existing sheet was passed in.
        If Not Etichetta Is Nothing Then
            Me.Text = LM.T("Dettagli Etichetta")
            TxtNomeEtichetta.Text = Etichetta.Nome
            TxtMargineSUP.Value = Etichetta.IntMargineSUP
            TxtMargineLAT.Value = Etichetta.IntMargineLAT
            TxtSpazioORI.Value = Etichetta.IntSpazioORI
            TxtSpazioVER.Value = Etichetta.IntSpazioVER
            TxtAltezza.Value = Etichetta.IntAltezza
            TxtLarghezza.Value = Etichetta.IntLarghezza
            TxtNumeroORI.Value = Etichetta.IntNumeroORI
            TxtNumeroVER.Value = Etichetta.IntNumeroVER
        End If

    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' F1 opens topic "1022" of the help file FileGuida.
        System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1022")
    End Sub
End Class
