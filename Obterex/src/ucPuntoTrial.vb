' A user control for editing one trail point: it shows and changes the answer letter and the time
' held in Punto, and checks them against the reference data in PuntoPercorso. The radio buttons,
' the answer box and the public setters all write Punto.Risposta and then call Carica, which
' rebuilds the display from both objects. Time is kept in Punto.Tempo as tenths, split into whole
' units in txtTempo and tenths in udDecimi or the half-tenth checkbox. Both objects must be
' assigned before Carica runs.
Imports Obterex.Engine.Dati
Imports System.Globalization

Public Class ucPuntoTrial
    Public Punto As DatiPuntoTrail
    Public PuntoPercorso As DatiPuntoPercorsoTrail

    Public Sub New(ByVal p As DatiPuntoTrail, ByVal pPercorso As DatiPuntoPercorsoTrail)
        InitializeComponent()
        Punto = p
        PuntoPercorso = pPercorso
        ' The whole-unit limit grows with the answer's length, e.g. a three-letter correct answer
        ' with TempoTrailMAX 60 allows 180.
        txtTempo.Maximum = PuntoPercorso.Corretto.Length * MyEngine.Instance.Progetto.Gara.TempoTrailMAX

        ' With DecimiTrail the free tenths spinner is shown; otherwise tenths can only be 0 or 5
        ' through the checkbox.
        If MyEngine.Instance.Opzioni.DecimiTrail Then
            chkDecimi05.Visible = False
        Else
            lblDecimi.Visible = False
            udDecimi.Visible = False
        End If
        Carica()
    End Sub

    Public Sub Carica()
        ' Setting a radio to checked raises PuntoCheckedChanged, which writes the same letter
        ' back; any other value, including multi-letter answers, clears every radio.
        Select Case Punto.Risposta
            Case "A" : optA.Checked = True
            Case "B" : optB.Checked = True
            Case "C" : optC.Checked = True
            Case "D" : optD.Checked = True
            Case "E" : optE.Checked = True
            Case "F" : optF.Checked = True
            Case "Z" : optZ.Checked = True
            Case "X" : optX.Checked = True
            Case Else : optA.Checked = False : optB.Checked = False : optC.Checked = False : optD.Checked = False : optE.Checked = False : optF.Checked = False : optZ.Checked = False : optX.Checked = False
        End Select

        If PuntoPercorso.ATempo Then
            Dim tempoInt As Integer
            Dim tempoFix As Integer

            ' Tempo is in tenths, e.g. 127 gives 12 whole units and 7 tenths.
            tempoInt = Math.Floor(Punto.Tempo / 10)
            tempoFix = Punto.Tempo - tempoInt * 10
            ' The clamp keeps Value within Maximum, since NumericUpDown rejects larger values;
            ' setting these values can fire txtTempo_ValueChanged and write the time back to
            ' Punto.Tempo.
            If tempoInt > txtTempo.Maximum Then tempoInt = txtTempo.Maximum
            txtTempo.Value = tempoInt
            udDecimi.Value = tempoFix
            pnlTime.Visible = True
        Else
            txtTempo.Visible = False
            pnlTime.Visible = False
        End If

        txtRisposta.Text = Punto.Risposta
        If PuntoPercorso.Annullato Then txtRisposta.ForeColor = Drawing.Color.DarkOrange
        lblRispostaGiusta.Text = PuntoPercorso.Corretto

        lblNome.Text = PuntoPercorso.Nome
        SetVerifica(Punto.Risposta, PuntoPercorso.Corretto)
    End Sub

    Public Function GetRisposta() As String
        Return txtRisposta.Text
    End Function

    Private Sub PuntoCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optX.CheckedChanged, optF.CheckedChanged, optE.CheckedChanged, optD.CheckedChanged, optC.CheckedChanged, optB.CheckedChanged, optA.CheckedChanged, optZ.CheckedChanged
        Dim rdo As RadioButton
        rdo = TryCast(sender, RadioButton)
        If rdo Is Nothing Then Exit Sub
        ' Unchecking the previous radio also raises this event, so only the newly checked one
        ' updates the answer.
        If Not rdo.Checked Then Exit Sub
        If sender Is optA Then
            Punto.Risposta = "A"
        ElseIf sender Is optB Then
            Punto.Risposta = "B"
        ElseIf sender Is optC Then
            Punto.Risposta = "C"
        ElseIf sender Is optD Then
            Punto.Risposta = "D"
        ElseIf sender Is optE Then
            Punto.Risposta = "E"
        ElseIf sender Is optF Then
            Punto.Risposta = "F"
        ElseIf sender Is optZ Then
            Punto.Risposta = "Z"
        ElseIf sender Is optX Then
            Punto.Risposta = "X"
        Else
            Punto.Risposta = ""
        End If
        txtRisposta.Text = Punto.Risposta
        SetVerifica(Punto.Risposta, PuntoPercorso.Corretto)
    End Sub

    Private Sub txtTempo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempo.ValueChanged, udDecimi.ValueChanged
        ' Both controls share this handler, e.g. 12 and 7 store 127.
        Punto.Tempo = CInt(txtTempo.Value * 10 + udDecimi.Value)

        ' The guards stop chkDecimi05_CheckedChanged from being triggered when the checkbox
        ' already matches.
        If udDecimi.Value = 5 Then
            If Not chkDecimi05.Checked Then chkDecimi05.Checked = True
        Else
            If chkDecimi05.Checked Then chkDecimi05.Checked = False
        End If
    End Sub

    Public Sub SetRisposta(ByVal risposta As String)
        risposta = risposta.ToUpperInvariant.Trim
        Punto.Risposta = risposta
        Carica()
    End Sub

    Public Sub SetRispostaCorretta(ByVal nonCompilareSeGia As Boolean, ByVal noRisposteTempo As Boolean)
        ' noRisposteTempo skips timed points; nonCompilareSeGia keeps an answer already entered.
        If noRisposteTempo AndAlso PuntoPercorso.ATempo Then Exit Sub
        If nonCompilareSeGia AndAlso String.IsNullOrEmpty(Punto.Risposta) = False Then Exit Sub
        Punto.Risposta = PuntoPercorso.Corretto
        Carica()
    End Sub

    Public Sub Reset()
        Punto.Risposta = ""
        Punto.Tempo = 0
        Carica()
    End Sub

    ''' <summary>
    ''' The text is in whole units with comma or dot decimals, e.g. "12,7" stores 127; unparsable
    ''' text leaves the time unchanged but still reloads.
    ''' </summary>
    Public Sub SetTime(ByVal risposta As String)
        Dim appoggio As Double
        risposta = risposta.Replace(",", ".")
        If Double.TryParse(risposta, NumberStyles.Any, CultureInfo.InvariantCulture, appoggio) Then
            Punto.Tempo = appoggio * 10
        End If
        Carica()
    End Sub

    Private Sub txtRisposta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRisposta.KeyDown
        ' Enter commits the typed text, upper-cased, through SetRisposta so the matching radio is
        ' selected.
        If e.KeyCode = Keys.Enter Then
            SetRisposta(txtRisposta.Text.ToUpperInvariant)
        End If
    End Sub
    Private Sub txtRisposta_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRisposta.Leave
        SetRisposta(txtRisposta.Text.ToUpperInvariant)
    End Sub

    ''' <summary>
    ''' A correct answer of zero or one character needs an exact, case-sensitive match. Longer ones
    ''' are compared position by position, ignoring case: "O" marks a match and "_" a miss, missing
    ''' typed characters count as misses and extra ones are ignored. E.g. correct "ABC" and answer
    ''' "AXC" give "O_O" in orange, and "" gives "___" in red.
    ''' </summary>
    Private Sub SetVerifica(ByVal risposta As String, ByVal corretto As String)
        If corretto.Length <= 1 Then
            If risposta = corretto Then
                lblVerifica.Text = "OK"
                lblVerifica.ForeColor = Drawing.Color.Green
            Else
                lblVerifica.Text = "KO"
                lblVerifica.ForeColor = Drawing.Color.Red
            End If
        Else
            Dim mediaString As String = ""
            Dim contaKo As Integer = 0
            For codice As Integer = 0 To corretto.Length - 1
                Dim corrSingolo As String = corretto(codice)
                Dim risSingolo As String = ""
                If codice < risposta.Length Then risSingolo = risposta(codice)

                If String.Compare(corrSingolo, risSingolo, True) = 0 Then
                    mediaString = String.Format("{0}O", mediaString)
                Else
                    mediaString = String.Format("{0}_", mediaString)
                    contaKo += 1
                End If
            Next

            lblVerifica.Text = mediaString
            If contaKo = 0 Then
                lblVerifica.ForeColor = Drawing.Color.Green
            ElseIf contaKo < corretto.Length Then
                lblVerifica.ForeColor = Drawing.Color.DarkOrange
            Else
                lblVerifica.ForeColor = Drawing.Color.Red
            End If
        End If
    End Sub

    Private Sub chkDecimi05_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDecimi05.CheckedChanged
        ' Checking sets tenths to 5 and unchecking sets 0, which in turn refreshes Punto.Tempo
        ' through txtTempo_ValueChanged.
        If chkDecimi05.Checked Then
            udDecimi.Value = 5
        Else
            udDecimi.Value = 0
        End If
    End Sub
End Class
