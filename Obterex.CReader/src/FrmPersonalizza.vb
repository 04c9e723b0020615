Imports System.Reflection
Imports Obterex.Langs

''' <summary>
''' Opzioni → Impostazioni: the reader's own settings (FrmMain.Impostazioni, written to setting300.xml
''' on closing). Load copies each setting into its control, Ok writes them back, Annulla leaves them.
''' </summary>
Friend Class FrmPersonalizza

    ''' <summary>
    ''' Page, setting, caption. A Boolean setting is a check box, an Integer a number, a String a text
    ''' (with a file choice for sounds and logo), Sincronizzazione a list.
    ''' </summary>
    Private Shared ReadOnly Voci As String(,) = {
        {"Generale", "LogUnaRiga", "Log su una riga"},
        {"Generale", "AutoLog", "Salva il log con il file"},
        {"Generale", "CaricaNomiCom", "Mostra i nomi delle porte COM"},
        {"Generale", "MostraMessaggioStazione", "Messaggio di spegnimento stazione in chiusura"},
        {"Generale", "SpegniStazione", "Spegni la stazione in chiusura"},
        {"Generale", "TestCards", "Card di test (separate da ;)"},
        {"Generale", "AbilitaBackup", "Abilita backup"},
        {"Generale", "LivelliBackup", "Livelli di backup"},
        {"Generale", "Sincronizzazione", "Ricarica file gara"},
        {"Generale", "SincScarico", "Dopo scarichi"},
        {"Generale", "SincTempo", "Ogni minuti"},
        {"Generale", "ApriFinestraMonitor", "Apri la finestra monitor al primo scarico"},
        {"Generale", "PulisciMonitor", "Pulisci il monitor dopo 15 secondi"},
        {"Generale", "SovrascriviFormatoTempo", "Formato dei tempi della stazione personalizzato"},
        {"Generale", "SeparatoreTempo", "Separatore tempo"},
        {"Generale", "SeparatoreDecimale", "Separatore decimale"},
        {"Stampa", "StampaMini", "Stampa formato ridotto"},
        {"Stampa", "StampaMini80", "Carta da 80 mm"},
        {"Stampa", "StampaColori", "Stampa a colori"},
        {"Stampa", "UsaLogo", "Stampa logo"},
        {"Stampa", "Logo", "Logo"},
        {"Stampa", "UsaQR", "Stampa QR code"},
        {"Stampa", "QR", "Testo QR code"},
        {"Stampa", "NonStampareCalleRoNT", "Non stampare le card non trovate"},
        {"Stampa", "StampaStimaErrore", "Stampa stima errore"},
        {"Stampa", "MinAtletiStima", "Atleti minimi per la stima"},
        {"Stampa", "StampaLudico", "Stampa categorie ludiche"},
        {"Stampa", "StampaRisposteTrail", "Stampa risposte Trail-O"},
        {"Stampa", "StampaRisposteCorretteTrail", "Stampa risposte corrette Trail-O"},
        {"Stampa", "StampaBatteria", "Stampa stato batteria SIAC"},
        {"Stampa", "UseMsgCustom", "Stampa messaggio personalizzato"},
        {"Stampa", "MsgCustom", "Messaggio personalizzato"},
        {"Notifiche", "NotificaNoleggioLog", "Noleggio: nel log"},
        {"Notifiche", "NotificaNoleggioPopup", "Noleggio: popup"},
        {"Notifiche", "NotificaNoleggioMsgBox", "Noleggio: messaggio"},
        {"Notifiche", "NotificaNoleggioBeep", "Noleggio: suono"},
        {"Notifiche", "FileBeepRitiro", "Suono noleggio"},
        {"Notifiche", "Noleggio1", "Noleggio 1"},
        {"Notifiche", "Noleggio2", "Noleggio 2"},
        {"Notifiche", "Noleggio3", "Noleggio 3"},
        {"Notifiche", "Noleggio2Log", "Noleggi 1-3: nel log"},
        {"Notifiche", "Noleggio2Popup", "Noleggi 1-3: popup"},
        {"Notifiche", "Noleggio2Messaggio", "Noleggi 1-3: messaggio"},
        {"Notifiche", "Noleggio2Beep", "Noleggi 1-3: suono"},
        {"Notifiche", "Noleggio2File", "Suono noleggi 1-3"},
        {"Notifiche", "ApriModificaCallero", "Card non trovata: apri modifica card"},
        {"Notifiche", "NonTrovataPopup", "Card non trovata: popup"},
        {"Notifiche", "NonTrovataBeep", "Card non trovata: suono"},
        {"Notifiche", "FileBeep", "Suono card non trovata"},
        {"Notifiche", "NotificaPercorso", "Percorso mancante: apri modifica percorso"},
        {"Notifiche", "BeepPercorso", "Percorso mancante: suono"},
        {"Notifiche", "FileBeepPercorso", "Suono percorso mancante"},
        {"WebServer", "AbilitaWebServer", "Invia i tempi al WebServer"},
        {"WebServer", "WebServer", "Indirizzo WebServer"},
        {"WebServer", "BloccaInvioDatiServer", "Blocca l'invio dopo un errore"},
        {"WebServer", "AbilitaSirap", "Invia i tempi via SIRAP"},
        {"WebServer", "SirapIndirizzo", "Indirizzo SIRAP"},
        {"WebServer", "SirapPorta", "Porta SIRAP"},
        {"WebServer", "SirapVersione", "Versione SIRAP"}}

    Private ReadOnly Campi As New Dictionary(Of String, Control)
    Private FontMessaggio As Font

    Private Sub FrmPersonalizza_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim opz As Opzioni = FrmMain.Impostazioni
        For i As Integer = 0 To Voci.GetUpperBound(0)
            Dim nome As String = Voci(i, 1)
            Dim p As PropertyInfo = GetType(Opzioni).GetProperty(nome)
            Dim pagina As Control = Tabs.TabPages("tab" & Voci(i, 0)).Controls(0)
            Dim campo As Control
            If p.PropertyType Is GetType(Boolean) Then
                campo = New CheckBox With {.Text = Voci(i, 2), .Checked = CBool(p.GetValue(opz)), .AutoSize = True}
                pagina.Controls.Add(campo)
            Else
                Dim riga As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0)}
                riga.Controls.Add(New Label With {.Text = Voci(i, 2), .Width = 200, .TextAlign = ContentAlignment.MiddleLeft})
                If p.PropertyType Is GetType(ModSincronizzazione) Then
                    Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 200}
                    cmb.Items.AddRange(New Object() {LM.T("Disabilitata"), LM.T("Dopo un numero di scarichi"), LM.T("Ogni numero di minuti")})
                    cmb.SelectedIndex = CInt(p.GetValue(opz))
                    campo = cmb
                ElseIf p.PropertyType Is GetType(Integer) Then
                    campo = New NumericUpDown With {.Maximum = 100000, .Value = CInt(p.GetValue(opz)), .Width = 80}
                Else
                    campo = New TextBox With {.Text = CStr(p.GetValue(opz)), .Width = 260}
                End If
                riga.Controls.Add(campo)
                If nome.Contains("File") OrElse nome = "Logo" Then
                    Dim scegli As New Button With {.Text = "...", .Width = 30, .Tag = campo}
                    AddHandler scegli.Click, AddressOf cmdScegli_Click
                    riga.Controls.Add(scegli)
                End If
                pagina.Controls.Add(riga)
            End If
            campo.Name = nome
            Campi(nome) = campo
        Next
        FontMessaggio = New Font(opz.MsgFont, opz.MsgFontSize, opz.MsgFontStyle)
        tabStampa.Controls(0).Controls.Add(cmdCarattere)

        For Each k As String In opz.Traduzioni.Keys
            Griglia.Rows.Add(k, opz.Traduzioni(k))
        Next
        For Each ld As LangData In LangConfig.Instance.CurrentConfiguration.CalleRoLangs
            If ld.Code = "IT" Then Continue For
            Dim b As New Button With {.Text = ld.Code, .Tag = ld.Code, .AutoSize = True}
            AddHandler b.Click, AddressOf cmdLingua_Click
            pnlLingue.Controls.Add(b)
        Next

        ' As the server and SIRAP sendings, their settings are for the Ultimate edition only.
        If Not Costanti.IsUltimate Then Tabs.TabPages.Remove(tabWebServer)
        LM.Translate(Me)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim opz As Opzioni = FrmMain.Impostazioni
        For Each nome As String In Campi.Keys
            Dim p As PropertyInfo = GetType(Opzioni).GetProperty(nome)
            Dim campo As Control = Campi(nome)
            If TypeOf campo Is CheckBox Then
                p.SetValue(opz, DirectCast(campo, CheckBox).Checked)
            ElseIf TypeOf campo Is ComboBox Then
                p.SetValue(opz, CType(DirectCast(campo, ComboBox).SelectedIndex, ModSincronizzazione))
            ElseIf TypeOf campo Is NumericUpDown Then
                p.SetValue(opz, CInt(DirectCast(campo, NumericUpDown).Value))
            Else
                p.SetValue(opz, campo.Text)
            End If
        Next
        opz.MsgFont = FontMessaggio.Name
        opz.MsgFontSize = CInt(FontMessaggio.Size)
        opz.MsgFontStyle = FontMessaggio.Style
        For Each r As DataGridViewRow In Griglia.Rows
            If r.IsNewRow Then Continue For
            opz.Traduzioni(CStr(r.Cells(0).Value)) = CStr(r.Cells(1).Value)
        Next
        ' Logo and QR are drawn again for the next slip.
        FrmMain.RefreshImmagini = True
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdScegli_Click(sender As Object, e As EventArgs)
        Dim campo As Control = DirectCast(DirectCast(sender, Button).Tag, Control)
        Dim dialog As New OpenFileDialog
        If campo.Name = "Logo" Then
            dialog.Filter = LM.T("File Immagini|*.bmp;*.jpg;*.png;*.gif")
        Else
            dialog.Filter = LM.T("Suono wave (*.wav)|*.wav")
        End If
        If dialog.ShowDialog() = DialogResult.OK Then campo.Text = dialog.FileName
    End Sub

    Private Sub cmdCarattere_Click(sender As Object, e As EventArgs) Handles cmdCarattere.Click
        Dim dialog As New FontDialog With {.Font = FontMessaggio}
        If dialog.ShowDialog() = DialogResult.OK Then FontMessaggio = dialog.Font
    End Sub

    ''' <summary>
    ''' The slip texts in the default set (Italian), or in the language of the button pressed.
    ''' </summary>
    Private Sub cmdLingua_Click(sender As Object, e As EventArgs) Handles cmdDefault.Click
        Dim lingua As String = TryCast(DirectCast(sender, Button).Tag, String)
        Dim t As Dictionary(Of String, String) = If(lingua Is Nothing, FrmMain.Impostazioni.GetTraduzioniDefault(), FrmMain.Impostazioni.GetTraduzioniDefault(lingua))
        Griglia.Rows.Clear()
        For Each k As String In t.Keys
            Griglia.Rows.Add(k, t(k))
        Next
    End Sub

End Class
