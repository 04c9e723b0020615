' Builds a PDF print with ExpPDFBusteSocietaLoghi or StampaBusteSocieta, chosen by the constructor
' flag. With logos, a missing Loghi folder under the data folder prompts an optional download
' first. Download or print errors are shown in a message box, and the form closes either way.
Imports System.IO
Imports Evnovo.Utils
Imports Evnovo.Windows
Imports Obterex.Engine

Public Class frmStampaBuste
    Private mStampaLoghi As Boolean = False
    Public Sub New(ByVal stampaLoghi As Boolean)
        MyBase.New

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.mStampaLoghi = stampaLoghi
        ' The download button is shown only for the logo print.
        cmdScarica.Visible = stampaLoghi
    End Sub

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdScarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScarica.Click
        FrmWait.Show()
        ' DoEvents lets the wait form paint before the blocking download begins.
        System.Windows.Forms.Application.DoEvents()
        Try
            Engine.Managers.FisoWeb.Instance.ScaricaLoghi()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore scaricamento."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Exclamation)
        End Try
        FrmWait.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim p As String = Path.Combine(MyEngine.Instance.CartellaDati, "Loghi")
        ' Only the folder's existence is checked, so an empty folder counts as present.
        If mStampaLoghi AndAlso Not Directory.Exists(p) Then
            If (MessageBox.Show(LM.T("Loghi non presenti, scaricarli da internet?"), "", MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes) Then
                cmdScarica_Click(Nothing, Nothing)
            End If
        End If
        Try
            Dim nomeFile As String = Exp.GetFreeFile("Stampa", "pdf")
            If mStampaLoghi Then
                ExpPDF2.Instance.ExpPDFBusteSocietaLoghi(nomeFile, chkTotale.Checked, chkNazione.Checked, chkTaglierina.Checked)
            Else
                StampePdf.Instance.StampaBusteSocieta(chkTotale.Checked, chkNazione.Checked, chkTaglierina.Checked)
            End If

            ' Only the logo branch writes to nomeFile, so only that file is opened.
            If mStampaLoghi Then OpenLink(nomeFile)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Exclamation)
        End Try
        ' Runs after errors too, so a failed print still closes the dialog.
        Me.Close()
    End Sub

    Private Sub frmStampaBuste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
