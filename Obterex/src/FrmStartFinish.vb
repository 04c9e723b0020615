' Edits the start and finish point settings of the Gara object held by MyEngine.Instance. Load
' copies those settings into radio buttons and up-downs, and only the OK handler writes them back,
' so closing any other way leaves Gara unchanged. The second and third start and finish options
' can only be changed when the system is ObterexTS.
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati

Public Class FrmStartFinish

  ''' <summary>
  ''' Gara is re-read from the engine on every access, so Load and OK both use whatever object the
  ''' engine holds at that moment.
  ''' </summary>
  Private ReadOnly Property Gara As DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  Private Sub optStart_CheckedChanged(sender As Object, e As EventArgs) Handles optStart.CheckedChanged
    udStart.Enabled = False
  End Sub

  Private Sub optNoStart_CheckedChanged(sender As Object, e As EventArgs) Handles optNoStart.CheckedChanged
    ' The pair of handlers keeps udStart enabled only while optNoStart is checked.
    udStart.Enabled = optNoStart.Checked
  End Sub

  Private Sub optFinish_CheckedChanged(sender As Object, e As EventArgs) Handles optFinish.CheckedChanged
    udFinish.Enabled = False
  End Sub

  Private Sub optNoFinish_CheckedChanged(sender As Object, e As EventArgs) Handles optNoFinish.CheckedChanged
    udFinish.Enabled = optNoFinish.Checked
  End Sub

  Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
  End Sub


  Private Sub FrmStartFinish_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    LM.Translate(Me)
    ' A true UsaPuntoStart checks optNoStart, not optStart; cmdOk_Click reverses this same
    ' mapping.
    optStart.Checked = Not Gara.UsaPuntoStart
    optNoStart.Checked = Gara.UsaPuntoStart
    optFinish.Checked = Not Gara.UsaPuntoFinish
    optNoFinish.Checked = Gara.UsaPuntoFinish
    optPrima.Checked = Gara.UsaPrimoPuntoStart
    optUltima.Checked = Gara.UsaUltimoPuntoFinish

    udStart.Value = Gara.PuntoStart
    udFinish.Value = Gara.PuntoFinish

    optStart2.Checked = Gara.UsaStart2
    optStart3.Checked = Gara.UsaStart3

    optFinish2.Checked = Gara.UsaFinish2
    optFinish3.Checked = Gara.UsaFinish3

    ' When the system is not ObterexTS, these buttons still show the saved values but cannot be
    ' changed.
    optStart2.Enabled = Gara.Sistema = TypeSistema.ObterexTS
    optStart3.Enabled = optStart2.Enabled
    optFinish2.Enabled = optStart2.Enabled
    optFinish3.Enabled = optStart2.Enabled

  End Sub

  Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
    Gara.UsaPuntoStart = optNoStart.Checked
    Gara.UsaPuntoFinish = optNoFinish.Checked
    Gara.UsaPrimoPuntoStart = optPrima.Checked
    Gara.UsaUltimoPuntoFinish = optUltima.Checked

    Gara.PuntoStart = CInt(udStart.Value)
    Gara.PuntoFinish = CInt(udFinish.Value)

    Gara.UsaStart2 = optStart2.Checked
    Gara.UsaStart3 = optStart3.Checked
    Gara.UsaFinish2 = optFinish2.Checked
    Gara.UsaFinish3 = optFinish3.Checked
    ' Setting DialogResult closes a modally shown form and reports OK to its caller.
    DialogResult = DialogResult.OK
  End Sub

End Class
