' Print dialog for a chronological listing: the user picks which situation types to include and
' which fields to show, then the choice goes to frmMain.StampaCronologico and the form closes. Two
' master boxes tie the checkboxes together: ChkTutto covers the six type boxes and ChkTutto2
' covers the four field boxes. Checking a master box checks its group, and unchecking any box in a
' group clears that group's master box.
Imports Obterex.Engine.Enums

Friend Class FrmStampaCronologico
Inherits System.Windows.Forms.Form

''' <summary>
''' Each type box follows this pattern: unchecking it sets ChkTutto to 0 (Unchecked), and ChkTutto's
''' own handler then does nothing. Checking a type box leaves ChkTutto as it is, so the master box
''' is never re-checked automatically.
''' </summary>
Private Sub ChkCLA_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkCLA.CheckStateChanged
    If ChkCLA.CheckState = 0 Then
        ChkTutto.CheckState = 0
    End If
End Sub

Private Sub ChkERR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkERR.CheckStateChanged
    If ChkERR.CheckState = 0 Then
        ChkTutto.CheckState = 0
    End If
End Sub

Private Sub ChkFTM_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkFTM.CheckStateChanged
    If ChkFTM.CheckState = 0 Then
        ChkTutto.CheckState = 0
    End If
End Sub

Private Sub chkMAN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMAN.CheckStateChanged
    If chkMAN.CheckState = 0 Then
        ChkTutto.CheckState = 0
    End If
End Sub

Private Sub ChkNome_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkNome.CheckStateChanged
    If ChkNome.CheckState = 0 Then
        ChkTutto2.CheckState = 0
    End If
End Sub

Private Sub ChkPettorale_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkPettorale.CheckStateChanged
    If ChkPettorale.CheckState = 0 Then
        ChkTutto2.CheckState = 0
    End If
End Sub

Private Sub ChkRIT_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkRIT.CheckStateChanged
    If ChkRIT.CheckState = 0 Then
        ChkTutto.CheckState = 0
    End If
End Sub

Private Sub ChkSocieta_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSocieta.CheckStateChanged
    If ChkSocieta.CheckState = 0 Then
        ChkTutto2.CheckState = 0
    End If
End Sub

Private Sub ChkSQU_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSQU.CheckStateChanged
    If ChkSQU.CheckState = 0 Then
        ChkTutto.CheckState = 0
    End If
End Sub

Private Sub ChkStato_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkStato.CheckStateChanged
    If ChkStato.CheckState = 0 Then
        ChkTutto2.CheckState = 0
    End If
End Sub

''' <summary>
''' This runs one way only. Unchecking ChkTutto leaves the type boxes as they are. Setting them to 1
''' fires their handlers, but those act only on 0, so no loop occurs.
''' </summary>
Private Sub ChkTutto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTutto.CheckStateChanged
    If ChkTutto.CheckState = 1 Then
        ChkCLA.CheckState = 1
        ChkERR.CheckState = 1
        chkMAN.CheckState = 1
        ChkRIT.CheckState = 1
        ChkFTM.CheckState = 1
        ChkSQU.CheckState = 1
    End If
End Sub

''' <summary>
''' Same one-way rule as ChkTutto, for the field boxes.
''' </summary>
Private Sub ChkTutto2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTutto2.CheckStateChanged
    If ChkTutto2.CheckState = 1 Then
        ChkPettorale.CheckState = 1
        ChkNome.CheckState = 1
        ChkSocieta.CheckState = 1
        ChkStato.CheckState = 1
    End If
End Sub

Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
    Me.Close()
End Sub

Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click

    ' The types are added in the fixed order CLA, FTM, ERR, MAN, RIT, SQU, whatever order they
    ' were checked in. If no type box is checked, an empty array is passed on.
    Dim ListTypes As New List(Of TypeSituazione)

    If ChkCLA.Checked Then ListTypes.Add(TypeSituazione.CLA)
    If ChkFTM.Checked Then ListTypes.Add(TypeSituazione.FTM)
    If ChkERR.Checked Then ListTypes.Add(TypeSituazione.ERR)
    If chkMAN.Checked Then ListTypes.Add(TypeSituazione.MAN)
    If ChkRIT.Checked Then ListTypes.Add(TypeSituazione.RIT)
    If ChkSQU.Checked Then ListTypes.Add(TypeSituazione.SQU)
    ' The field choices go through as four separate Booleans in the order ChkPettorale, ChkNome,
    ' ChkSocieta, ChkStato.
    frmMain.StampaCronologico(ChkPettorale.Checked, ChkNome.Checked, ChkSocieta.Checked, ChkStato.Checked, ListTypes.ToArray)

    Me.Close()
End Sub

''' <summary>
''' The form is translated first, then the defaults are set: only ChkCLA and ChkPettorale start
''' checked, so both master boxes start clear.
''' </summary>
Private Sub FrmStampaCronologico_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    LM.Translate(Me, ToolTip1)
    Me.ChkCLA.CheckState = CheckState.Checked
    Me.ChkPettorale.CheckState = CheckState.Checked
End Sub

''' <summary>
''' Opens the help file FileGuida at a fixed topic id, which is passed as a string.
''' </summary>
Private Sub Frm_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
    System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, CStr(1021))
End Sub
End Class
