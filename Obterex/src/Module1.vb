' Startup and edition state for the program. Main runs in a fixed order: error handler and font
' setup, splash screen, language configuration and dictionaries, a second-instance question,
' loading the options, the licence and privacy dialogs, and finally the main form shown modally.
' CaricaChiave sets the edition, the athlete limit and the demo flag from the activation file.
' VerificaVersione, VerificaV4, IsExtra and IsInsider then gate features on that edition and on
' the codes in Opzioni.Extra. The MaxAtleti and TipoVersione setters copy each value into the
' engine singleton, so both sides stay in step only when the properties are written, never the
' fields.
#Region " Imports "

Option Explicit On 

Imports System.IO

#End Region

Module Module1

#Region " Dichiarazione Variabili di stato Applicazione "
    ''' <summary>
    ''' These Italian texts serve as lookup keys and are translated through LM.T each time the
    ''' properties below are read.
    ''' </summary>
    Private Const StrMsgInfo1 As String = "Versione limitata a 100 Atleti."
    Private Const StrMsgInfo2 As String = "Per utilizzare la versione Professional (registrazione gratuita) o la versione Ultimate (a pagamento) consultare il sito o guida."
    Private Const StrMsgInfoDemo1 As String = "Versione DEMO limitata a 100 Atleti. L'applicazione si chiuderà dopo 20 minuti."
    Private Const StrMsgInfoDemo2 As String = "Per utilizzare la versione Ultimate Completa (Atleti illimitati) richiedere informazioni via mail."

    Friend Const MaxAtletiUltimate As Integer = Integer.MaxValue
    Friend Const MaxAtletiPro As Integer = Integer.MaxValue

    Public ReadOnly Property StrMsgInfo As String
        Get
            ' The string is built on every read, so it uses whichever dictionary is loaded at that
            ' moment. Format "{1}{0}{2}" puts the line break between the two translated sentences.
            Return String.Format("{1}{0}{2}", vbCrLf, LM.T(StrMsgInfo1), LM.T(StrMsgInfo2))
        End Get
    End Property

    Public ReadOnly Property StrMsgInfoDemo As String
        Get
            Return String.Format("{1}{0}{2}", vbCrLf, LM.T(StrMsgInfoDemo1), LM.T(StrMsgInfoDemo2))
        End Get
    End Property

    Public Enum FiltroGruppoSI
        Societa = 0
        atleta = 1
        Categoria = 2
        Percorso = 3
    End Enum


    Public Enum FiltroSI
        Tutti = 0
        DaControllare = 1
        Arrivati = 2
        NonArrivati = 3
        StatoPM = 4
        StatoSQ = 5
        StatoPE = 6
        StatoRI = 7
        StatoFT = 8
        StatoDI = 9
        SubJudice = 10
    End Enum

    Public Enum FiltroStaffetta
        Tutti = 0
        NonAsseganti = 1
    End Enum


    Public Const SITO_OBTEREX As String = "http://www.evnovo.it"
    Public StrVersione As String = ""
    ''' <summary>
    ''' Filled once, when the module is first used, so the year in it does not change during a run.
    ''' </summary>
    Public StrPieDiPagina As String = COPYRIGHT()
    Public PIE_PAGINA_STAMPA As String = "www.evnovo.it"
    Public Const FILTRO_FILE As String = "Gara Obterex (*.og4)|*.og4"
    Public Const FILTRO_FILE_OPEN As String = "Gara Obterex (*.og4)|*.og4|Gara Obterex 3 (*.og3)|*.og3"
    Public Const FILTRO_FILE_SYM As String = "Liste Descrittive Obterex Symbols 3 (*.ld3)|*.ld3|Liste Descrittive Obterex Symbols 2.x (*.ldo)|*.ldo"
    Public Const FILTRO_FILE_SYM3 As String = "Liste Descrittive Obterex (*.ld3)|*.ld3"
    Public Const FILTRO_XLS As String = "File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls"
    Public Const ULTIMATE_NOME As String = "Ultimate"
    Public Const PROFESSIONAL_NOME As String = "Professional"
    Public Const ULTIMATE_DEMO_NOME As String = "Demo Ultimate"
    Public Const VERSIONE_PROCESSORE As String = "32 Bit"

    Public blnUseSportIdent As Boolean
    Public strNomeChiave As String
    Public strNomeVersione As String
    Public BlnAccettaLicenza As Boolean
    Public Const MaxPunti As Short = 120

    Friend Function COPYRIGHT() As String
        Return GetCopyright(" © 1998-{0} Evnovo - http://www.evnovo.it")
    End Function
    Friend Function COPYRIGHT2() As String
        Return GetCopyright(" © 1998-{0} Evnovo")
    End Function

    Friend Function COPYRIGHT_ABOUT() As String
        Return GetCopyright("Copyright © 1998-{0} Evnovo")
    End Function
    ''' <summary>
    ''' The year never goes below 2021: a clock set to 2019 still prints 2021. The format must
    ''' contain the {0} placeholder for the year.
    ''' </summary>
    Friend Function GetCopyright(format As String) As String
        Dim anno = DateTime.Now.Year
        If anno < 2021 Then
            anno = 2021
        End If
        Return String.Format(format, anno)
    End Function


    ''' <summary>
    ''' Starts at 100, matching the limited-edition message, but the engine gets the value only once
    ''' the property setter runs.
    ''' </summary>
    Private _MaxAtleti As Integer = 100
    Friend Property MaxAtleti As Integer
        Get
            Return _MaxAtleti
        End Get
        Set(value As Integer)
            _MaxAtleti = value
            MyEngine.Instance.MaxAtleti = value
        End Set
    End Property

    Private _TipoVersione As Engine.Enums.TypeVersione = Engine.Enums.TypeVersione.Free
    Friend Property TipoVersione As Engine.Enums.TypeVersione
        Get
            Return _TipoVersione
        End Get
        Set(value As Engine.Enums.TypeVersione)
            ' Assigning through the property is what keeps the engine's edition equal to this one.
            _TipoVersione = value
            MyEngine.Instance.TipoVersione = value
        End Set
    End Property

    Private _IsDemo As Boolean = False
    ''' <summary>
    ''' Only CaricaChiave sets this, and only for an Ultimate demo.
    ''' </summary>
    Friend Property IsDemo As Boolean
        Get
            Return _IsDemo
        End Get
        Private Set(value As Boolean)
            _IsDemo = value
        End Set
    End Property

    ''' <summary>
    ''' Read from the engine every time, so a dictionary loaded by CaricaDizionari takes effect at
    ''' once.
    ''' </summary>
    Friend ReadOnly Property LM As Evnovo.Langs.LangsManager
        Get
            Return MyEngine.Instance.LM
        End Get
    End Property
    Friend ReadOnly Property LMP As Evnovo.Langs.LangsManager
        Get
            Return MyEngine.Instance.LMP
        End Get
    End Property

    Friend ReadOnly Property FileGuida As String
        Get
            ' Any program language other than "IT", including an empty one, gets the English help
            ' file.
            If Langs.LangConfig.Instance.CurrentConfiguration.Program <> "IT" Then
                Return "ObterexEN.chm"
            End If
            Return "Obterex.chm"
        End Get
    End Property

    Friend ReadOnly Property IsInsider As Boolean
        Get
            If MyEngine.Instance.Opzioni.Extra.Contains(CInt(ExtraFunction.Extreme)) Then Return True

            ' The literal 229992 is the same value as ExtraFunction.Insider.
            If MyEngine.Instance.Opzioni.Extra.Contains(229992) Then Return True

            Return False
        End Get
    End Property

#End Region

#Region " Metodi Pubblici "

#Region " Main "
    ''' <summary>
    ''' The order of steps matters: dictionaries must be loaded before any translated message, and
    ''' the options before the licence and privacy checks that read them.
    ''' </summary>
    <STAThread>
    Public Sub Main()

        Application.EnableVisualStyles()
        ' Installed before any form opens and removed only after the main form closes, so every
        ' UI-thread exception during the session reaches UIThreadException.
        AddHandler Application.ThreadException, AddressOf UIThreadException
        ' PDFsharp finds no system font under Mono by itself: the prints need this resolver.
        Prints.PdfFontResolver.Install()


        frmSplash.Show()
        frmSplash.Refresh()


        ' Carica la configurazione delle lingua
        Langs.LangConfig.Instance.Load()

        ' The configuration is written back only when Update reports a change.
        If Langs.LangConfig.Instance.Update() Then
            Langs.LangConfig.Instance.Save()
        End If

        ' With no program language stored yet, the installer's choice is used for both the program
        ' and the prints.
        If String.IsNullOrEmpty(Langs.LangConfig.Instance.CurrentConfiguration.Program) Then
            Langs.LangConfig.Instance.CurrentConfiguration.Program = LoadSetupLang()
            Langs.LangConfig.Instance.CurrentConfiguration.Print = Langs.LangConfig.Instance.CurrentConfiguration.Program
        End If

        If String.IsNullOrEmpty(Langs.LangConfig.Instance.CurrentConfiguration.Program) Then
            ' The splash is closed first so that the language dialog is not hidden behind it.
            frmSplash.Close()
            Dim frmLanguage As New FrmLingua
            frmLanguage.ShowDialog()
        End If


        ' Runs after the language is settled; it falls back to "IT" when the language is still
        ' empty.
        CaricaDizionari()

        ' The count includes this process, so more than one means another "Obterex" is running.
        ' Only a command line of exactly "-slave" skips the question.
        If Process.GetProcessesByName("Obterex").Length > 1 Then
            ' The new instance continues if the user answers Yes, or at once when started with
            ' "-slave".
            Dim cmdLine As String = Command()
            If cmdLine <> "-slave" Then
                frmSplash.Close()
                If MessageBox.Show(LM.T("Un'altra istanza di Obterex è già in esecuzione.") & vbCrLf & LM.T("Continuare con l'apertura della nuova sessione?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Return
                End If
                frmSplash.Show()
                frmSplash.Refresh()
            End If
        End If


        ' The main form is built while the splash is still visible; the splash is closed only
        ' after construction.
        Dim mainForm As New frmMain


        frmSplash.Close()

        MyEngine.Instance.ApriOpzioni()

        If MyEngine.Instance.Opzioni.VisualizzaLicenza33 Then
            ' The flag is reset before the dialog, so closing it without accepting counts as a
            ' refusal and ends the program through End.
            BlnAccettaLicenza = False
            frmLicenza.ShowDialog()
            If BlnAccettaLicenza Then
                MyEngine.Instance.Opzioni.VisualizzaLicenza33 = False
                MyEngine.Instance.SalvaOpzioni()
            Else
                End
            End If
        End If

        ' Privacy
        If MyEngine.Instance.Opzioni.VisualizzaPrivacy AndAlso Langs.LangConfig.Instance.CurrentConfiguration.Program = "IT" Then
            ' The same acceptance flag is reused for the privacy dialog, which is shown only when
            ' the program language is "IT".
            BlnAccettaLicenza = False
            Dim frm As New frmPrivacy()
            frm.ShowDialog()
            If BlnAccettaLicenza Then
                MyEngine.Instance.Opzioni.VisualizzaPrivacy = False
                MyEngine.Instance.SalvaOpzioni()
            Else
                End
            End If
        End If


        ' The form is shown modally instead of through Application.Run; when it closes, the
        ' handler is removed and End stops the process.
        mainForm.ShowDialog()
        RemoveHandler Application.ThreadException, AddressOf UIThreadException
        End
    End Sub
#End Region

#Region " CaricaChiave "

    Public Sub CaricaChiave()

        Dim Demo As Boolean = False

        Dim BC = New Evnovo.Vb.BCUtils
        ' The arguments are passed ByRef. TipoVersione and MaxAtleti are properties, so VB copies
        ' them back through their setters after the call, and whatever comes back there also
        ' reaches the engine.
        Call BC.DD(MyEngine.Instance.FileAttivazione, TipoVersione, MaxAtleti,
            blnUseSportIdent, strNomeChiave, strNomeVersione, Demo)

        If TipoVersione = Engine.Enums.TypeVersione.Free Then
            MsgBox(StrMsgInfo, vbOKOnly, LM.T("AVVISO"))
        ElseIf TipoVersione = Engine.Enums.TypeVersione.Professional Then
            ' Professional is set to 400 athletes, whatever limit the call above left.
            MaxAtleti = 400
        ElseIf TipoVersione = Engine.Enums.TypeVersione.Ultimate AndAlso Demo Then
            MsgBox(StrMsgInfoDemo, vbOKOnly, LM.T("AVVISO"))
            ' 1,200,000 ms is the 20 minutes that the demo message announces.
            frmMain.Instance.TimerLic.Interval = 1200000
            frmMain.Instance.TimerLic.Enabled = True
            IsDemo = Demo
        End If

        ' Runs for every edition; modules are loaded only for Ultimate and Professional, using the
        ' key name.
        Engine.ModuliUtil.Instance.CheckExtraFunction()


        If TipoVersione = Engine.Enums.TypeVersione.Ultimate OrElse TipoVersione = Engine.Enums.TypeVersione.Professional Then
            Engine.ModuliUtil.Instance.CaricaModuli(strNomeChiave)
        End If

    End Sub

    Friend Function GetTipoVersione(ByVal strName As String, ByVal strKey As String, ByRef demo As Boolean) As Engine.Enums.TypeVersione
        Dim bc = New Evnovo.Vb.BCUtils
        ' The demo flag reaches the caller only through the ByRef parameter.
        Return bc.DF(MyEngine.Instance.FileAttivazione, strName, strKey, Nothing, demo)
    End Function

    Public Function VerificaVersione(ByVal versione As Engine.Enums.TypeVersione, Optional extra As ExtraFunction = ExtraFunction.None, Optional ByVal showMessage As Boolean = True) As Boolean
        ' Equality is exact: running Ultimate does not satisfy a check for Professional unless the
        ' extra code is present.
        If (versione = TipoVersione) Then Return True

        If extra <> ExtraFunction.None Then
            If MyEngine.Instance.Opzioni.Extra.Contains(CInt(extra)) Then Return True
        End If

        If showMessage Then
            MessageBox.Show(LM.T("La funzione è disponibile nella versione '{0}'.", versione.ToString), LM.T("Versione Obterex"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return False
    End Function

    Public Function VerificaV4(ByVal showMessage As Boolean) As Boolean
        ' The edition must be Ultimate, and then at least one of four extra codes must be present;
        ' otherwise the same message is shown in both failure paths.
        If TipoVersione <> Engine.Enums.TypeVersione.Ultimate Then
            If showMessage Then
                MessageBox.Show(LM.T("La funzione è disponibile nella versione '{0}'.", "Ultimate + Upgrade4"), LM.T("Versione Obterex"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Return False
        End If

        If MyEngine.Instance.Opzioni.Extra.Contains(CInt(ExtraFunction.Extreme)) Then Return True
        If MyEngine.Instance.Opzioni.Extra.Contains(CInt(ExtraFunction.Upgrade4)) Then Return True
        If MyEngine.Instance.Opzioni.Extra.Contains(CInt(ExtraFunction.Insider)) Then Return True
        If MyEngine.Instance.Opzioni.Extra.Contains(CInt(ExtraFunction.Branevan)) Then Return True
        If showMessage Then
            MessageBox.Show(LM.T("La funzione è disponibile nella versione '{0}'.", "Ultimate + Upgrade4"), LM.T("Versione Obterex"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        Return False
    End Function

#End Region

    Private Sub UIThreadException(sender As Object, t As Threading.ThreadExceptionEventArgs)
        ' Starts as Cancel, so if the extended box fails, the code exits through the fallback
        ' instead of acting on a leftover result.
        Dim result As DialogResult = DialogResult.Cancel
        Try
            result = Evnovo.Windows.MsgBoxEx.ShowException(t.Exception.Message, LM.T("Errore inaspettato."), t.Exception, MessageBoxButtons.AbortRetryIgnore, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        Catch
            Try
                MessageBox.Show("Fatal Windows Forms Error", "Fatal Windows Forms Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Finally
                Application.Exit()
            End Try
        End Try

        ' Abort closes the program, while Retry and Ignore return to the running form.
        If result = DialogResult.Abort Then
            Application.Exit()
        End If
    End Sub


#End Region

#Region " Friend Functions "
    ''' <summary>
    ''' The program dictionaries fill LM from Langs and LMP from PointsLangs, both matched on the
    ''' program language. The print dictionaries then fill LMP again from PrintLangs, matched on the
    ''' print language, so with both flags set LMP ends up holding the print dictionary. An entry
    ''' with no file calls LoadDictionary with an empty name.
    ''' </summary>
    Public Sub CaricaDizionari(Optional dizionarioProgram As Boolean = True, Optional dizionarioPrint As Boolean = True)
        If String.IsNullOrEmpty(Langs.LangConfig.Instance.CurrentConfiguration.Program) Then Langs.LangConfig.Instance.CurrentConfiguration.Program = "IT"
        If String.IsNullOrEmpty(Langs.LangConfig.Instance.CurrentConfiguration.Print) Then Langs.LangConfig.Instance.CurrentConfiguration.Print = "IT"

        If dizionarioProgram Then
            For Each lang As Langs.LangData In Langs.LangConfig.Instance.CurrentConfiguration.Langs
                If lang.Code = Langs.LangConfig.Instance.CurrentConfiguration.Program Then
                    If String.IsNullOrEmpty(lang.File) Then
                        MyEngine.Instance.LM.LoadDictionary("")
                    Else
                        Dim fullFile = IO.Path.Combine(Langs.LangConfig.Instance.ConfigurationFolder, lang.File)
                        MyEngine.Instance.LM.LoadDictionary(fullFile)
                    End If

                End If
            Next
            For Each lang As Langs.LangData In Langs.LangConfig.Instance.CurrentConfiguration.PointsLangs
                If lang.Code = Langs.LangConfig.Instance.CurrentConfiguration.Program Then
                    If String.IsNullOrEmpty(lang.File) Then
                        MyEngine.Instance.LMP.LoadDictionary("")
                    Else
                        Dim fullFile = IO.Path.Combine(Langs.LangConfig.Instance.ConfigurationFolder, lang.File)
                        MyEngine.Instance.LMP.LoadDictionary(fullFile)
                    End If

                End If
            Next
        End If
        If dizionarioPrint Then
            For Each lang As Langs.LangData In Langs.LangConfig.Instance.CurrentConfiguration.PrintLangs
                If lang.Code = Langs.LangConfig.Instance.CurrentConfiguration.Print Then
                    If String.IsNullOrEmpty(lang.File) Then
                        MyEngine.Instance.LMP.LoadDictionary("")
                    Else
                        Dim fullFile = IO.Path.Combine(Langs.LangConfig.Instance.ConfigurationFolder, lang.File)
                        MyEngine.Instance.LMP.LoadDictionary(fullFile)
                    End If

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' True as soon as any one code is in Opzioni.Extra. A call with no arguments gets an empty
    ''' array and returns False.
    ''' </summary>
    Public Function IsExtra(ParamArray args() As ExtraFunction) As Boolean
        If args Is Nothing Then Return False
        For Each x As ExtraFunction In args
            If MyEngine.Instance.Opzioni.Extra.Contains(CInt(x)) Then Return True
        Next
        Return False
    End Function
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' The search order is the first line of InstallLang.txt in the startup folder, then the first
    ''' LangSetting.ini found in a direct subfolder. Any exception, or finding nothing, gives "IT".
    ''' </summary>
    Private Function LoadSetupLang() As String
        Try
            Dim directoryInfo As New DirectoryInfo(Application.StartupPath)
            Dim lang As String = LoadSetupLangInno(Path.Combine(directoryInfo.FullName, "InstallLang.txt"))
            If Not String.IsNullOrEmpty(lang) Then Return lang

            Dim list As DirectoryInfo() = directoryInfo.GetDirectories()

            For Each info As DirectoryInfo In list
                Dim info2 As FileInfo() = info.GetFiles("LangSetting.ini")
                For Each info3 As FileInfo In info2
                    ' Returns on the first file found, so later subfolders are never read.
                    Return LoadSetupLangIni(info3.FullName)
                Next
            Next
        Catch ex As Exception
        End Try
        Return "IT"
    End Function

    Private Function LoadSetupLangInno(fileName As String) As String
        ' A missing file returns "" so that the caller goes on searching. A read error returns
        ' "IT", which ends the search.
        If File.Exists(fileName) = False Then Return ""

        Try
            Dim flag As Boolean = False
            Using reader As StreamReader = New StreamReader(fileName)
                Return reader.ReadLine()
            End Using
        Catch ex As Exception
        End Try
        Return "IT"
    End Function

    Private Function LoadSetupLangIni(fileName As String) As String
        Try
            Dim flag As Boolean = False

            Using reader As StreamReader = New StreamReader(fileName)
                Dim str = reader.ReadLine()
                ' The first line must be exactly "[Language]". On the second line, german maps to
                ' "DE", english to "GB", and anything else, or a missing line, to "IT".
                If str <> "[Language]" Then Return "IT"
                str = reader.ReadLine()
                Select Case str
                    Case "CurrentLanguage=german"
                        Return "DE"
                    Case "CurrentLanguage=english"
                        Return "GB"
                    Case Else
                End Select
            End Using
        Catch ex As Exception
        End Try
        Return "IT"
    End Function

#End Region


    ''' <summary>
    ''' Each value is an integer code that is converted with CInt and looked up in Opzioni.Extra.
    ''' </summary>
    Friend Enum ExtraFunction
        None = 0
        Origare = 145672
        Staffette = 234432
        BetaTest = 122333
        GrigliaGSS = 144155
        Sottoclassifiche = 632236
        GriglieExcel = 111111
        OOL = 332332
        ArgeAlp = 222222
        Caen = 111223
        Pettorali5G = 333333
        Prova = 191919
        ISF = 444445
        PuntiRadio = 444446
        Reader = 325683
        Branevan = 213213
        Extreme = 281979
        Insider = 229992
        StaffettaFrazioni = 444447
        Videobrick = 444844
        Tv = 331233
        TDR = 444448
        Upgrade4 = 733444
        Upgrade3 = 733443
        AlertMonitor = 733442
    End Enum
End Module
