' Shows arrival statistics for the engine's current race, recomputed when the form loads and when
' the refresh button is clicked; printing is handed to the main form.
Imports Obterex.Engine
Imports Obterex.Langs

Public Class frmMancanti
  ''' <summary>
  ''' Read from the engine singleton on every access, so it can be Nothing when no race is loaded.
  ''' </summary>
  Private ReadOnly Property Gara() As Dati.DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
    frmMain.Instance.StampaMancanti()
  End Sub

  Public Sub RefreshStat()
    ' With no race, lblSJ and lblSJh are hidden and lblSJ shows zero.
    If Gara Is Nothing Then
      lblArrivati.Text = "0/0"
      lblMancanti.Text = "0"
      lblSJ.Visible = False
      lblSJh.Visible = False
      lblSJ.Text = "0"
    Else
      Dim tot, arr, miss, sj As Integer
      ' The four counters are filled by reference.
      Gara.GetStatistiche(tot, arr, miss, sj)
      If miss > 0 Then
        ' For example, arr 10 and miss 2 shows "10 + 2".
        lblMancanti.Text = String.Format("{0} + {1}", arr, miss)
      Else
        lblMancanti.Text = String.Format("{0}", arr)
      End If
      ' For example, tot 50, arr 10 and miss 2 gives "38/50".
      lblArrivati.Text = String.Format("{0}/{1}", tot - arr - miss, tot)
      lblSJ.Visible = (sj > 0)
      lblSJh.Visible = (sj > 0)
      lblSJ.Text = CStr(sj)
    End If
  End Sub

  Private Sub frmMancanti_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
    ' In the "DE" configuration, Label1 and Label2 get size 15 in their existing font family,
    ' style and unit.
    If LangConfig.Instance.CurrentConfiguration.Program = "DE" Then
      Dim f As Font = Label1.Font
      f = New Font(f.FontFamily, 15, f.Style, f.Unit)
      Label1.Font = f
      Label2.Font = f
    End If

    LM.Translate(Me)
    RefreshStat()
  End Sub

  Private Sub cmdRefresh_Click(sender As System.Object, e As System.EventArgs) Handles cmdRefresh.Click
    RefreshStat()
  End Sub

End Class
