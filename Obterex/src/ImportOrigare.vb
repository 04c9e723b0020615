' Imports a race from a database file read through OLE DB into the engine's current race (Gara):
' courses, categories, athletes and relay teams. Each loader builds a connection string from the
' file path, reads one whole table with a data reader, turns rows into data objects and adds them
' to Gara. After a loader has imported at least one row, it moves the race state forward. The
' order of calls matters. Categories match course names set by the course import, athletes resolve
' their category through Gara, and relay linking needs the relay teams and grouped courses to be
' loaded already.
Imports System.Data.OleDb
Imports Evnovo
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Enums

Public Class ImportOrigare
    ''' <summary>
    ''' The {0} placeholder receives the database file path in every loader; the Jet 4.0 provider is
    ''' the one that opens Access .mdb files.
    ''' </summary>
    Public STRINGA_CONNESSIONE As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};"
    ''' <summary>
    ''' Single shared instance; the private constructor below leaves this as the only way to reach
    ''' the loaders.
    ''' </summary>
    Public Shared Instance As New ImportOrigare()
    ''' <summary>
    ''' Read from the engine on every access, so each loader writes into whatever race the engine
    ''' holds at that moment.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Reads the Percorsi table and keeps only the rows whose stage (TappaP) equals Giorno. When
    ''' staffetta is set, it also stores the Nota text and a numeric id for the later category and
    ''' athlete matching, then regroups the courses before adding them. It returns True whenever it
    ''' finishes without an exception, even if no row matched.
    ''' </summary>
    Public Function CaricaOrigarePercorsi(StrPercorso As String, Optional Giorno As Short = 1, Optional staffetta As Boolean = False) As Boolean
        Dim i As Short
        Dim sql, Appoggio, Appoggio2 As String
        Dim Cn As OleDbConnection
        Dim cMyComm1 As OleDbCommand
        Dim drMyReader1 As OleDbDataReader
        Dim Percorso As DatiPercorso
        Dim Valore As Integer
        Dim percorsi As List(Of DatiPercorso)
        Dim ok As Boolean = False

        Appoggio = String.Format(STRINGA_CONNESSIONE, StrPercorso)
        Cn = New OleDbConnection(Appoggio)
        Cn.Open()
        sql = "select * from Percorsi"
        cMyComm1 = New OleDbCommand(sql, Cn)
        drMyReader1 = cMyComm1.ExecuteReader()
        percorsi = New List(Of DatiPercorso)()

        While drMyReader1.Read()

            Appoggio = drMyReader1("TappaP").ToString()
            ' The first row with a non-numeric stage ends the whole read, so any rows after it are
            ' ignored even if they are valid.
            If Not TestNumero(Appoggio) Then Exit While

            Appoggio = drMyReader1("IdPercorso").ToString()

            If TestNumero(Appoggio) And drMyReader1("TappaP") = Giorno Then
                ok = True
                Percorso = New DatiPercorso()
                Percorso.Descrizione = drMyReader1("IdPercorso").ToString()
                Percorso.Dislivello = drMyReader1("Disl").ToString()
                Percorso.Lunghezza = drMyReader1("Lung").ToString()
                Percorso.CalcolaKmsf()
                If staffetta Then
                    Percorso.ImportNomeCategoria = drMyReader1("Nota").ToString()
                    ' The description holds the IdPercorso text; it is converted to a number with
                    ' 0 passed as the fallback argument.
                    Percorso.ImportId = Evnovo.Utils.Instance.ConvertTo(Percorso.Descrizione, 0)
                End If

                ' Control points come from the columns 1P, 2P, … read in order until a non-numeric
                ' value appears. For example, 1P=31, 2P=45 and an empty 3P give NumeroPunti = 2.
                i = 0
                Do
                    sql = String.Format("{0}P", i + 1)
                    If drMyReader1(sql) Is Nothing Then
                        Exit Do
                    Else
                        Appoggio2 = drMyReader1(sql).ToString()
                        If TestNumero(Appoggio2) Then
                            Valore = CInt(drMyReader1(sql))
                            ' In the 30th column (i = 29), a value below 20 ends the loop without
                            ' being stored, so that course keeps 29 points.
                            If i = 29 AndAlso Valore < 20 Then Exit Do
                            Percorso.SequenzaPunti(i) = Valore
                            i = CShort(i + 1)
                            ' Caps the sequence at 30 entries, so a 31P column is never read.
                            If i >= 30 Then Exit Do
                        Else
                            Exit Do
                        End If
                    End If
                Loop

                ' SequenzaPunti entries 0 to i-1 are the valid ones; the count i marks where they
                ' end.
                Percorso.NumeroPunti = i

                percorsi.Add(Percorso)
            End If
        End While

        Cn.Close()

        ' Relay courses are regrouped before insertion, so Gara receives the grouped list, not the
        ' raw rows.
        If staffetta Then
            percorsi = Helpers.Instance.RaggruppaPercorsi(percorsi, True)
        End If

        For Each p As DatiPercorso In percorsi
            Gara.AddPercorso(p)
        Next p

        ' The state only moves forward, and only when at least one course matched the requested
        ' stage.
        If Gara.StatoGara < TypeStatoGara.PercorsiInseriti And ok Then
            Gara.StatoGara = TypeStatoGara.PercorsiInseriti
        End If

        Return True
    End Function

    ''' <summary>
    ''' First loads the Quote table into a dictionary of fee amounts. It then turns each Atleti row
    ''' into a DatiAtleta with name, club, bib, category, card, optional start time, fee and birth
    ''' date. Categories should already be in Gara because CategoriaA is resolved through it.
    ''' </summary>
    Public Function CaricaOrigareAtleti(ByRef StrPercorso As String, Optional ByRef blnGriglia As Boolean = False, Optional importaStaffette As Boolean = False) As Boolean
        Dim s, Appoggio, sql As String
        Dim Cn As OleDbConnection
        Dim cMyComm1 As OleDbCommand
        Dim drMyReader1 As OleDbDataReader
        Dim atleta As DatiAtleta
        Dim prezzo As Double
        Dim Quote As Dictionary(Of String, Double) = New Dictionary(Of String, Double)()

        Dim ok As Boolean = False

        Appoggio = String.Format(STRINGA_CONNESSIONE, StrPercorso)
        Cn = New OleDbConnection(Appoggio)
        Cn.Open()
        sql = "select * from Quote"
        cMyComm1 = New OleDbCommand(sql, Cn)
        drMyReader1 = cMyComm1.ExecuteReader()

        While drMyReader1.Read()
            s = drMyReader1("Importo").ToString()
            Dim t As Boolean = TestNumeroVirgola(s)
            s = drMyReader1("Idquota").ToString()
            If t And TestNumero(s) Then
                ' A later row with the same Idquota overwrites the earlier amount.
                Quote(drMyReader1("Idquota")) = drMyReader1("Importo")
            End If
        End While

        sql = "select * from Atleti"
        cMyComm1 = New OleDbCommand(sql, Cn)
        drMyReader1 = cMyComm1.ExecuteReader()

        If drMyReader1 Is Nothing Then
            Cursor.Current = Cursors.Default
            Return False
        End If

        While drMyReader1.Read()

            ' The limit is checked before each row; once it is reached, athletes already added
            ' stay and the remaining rows are skipped after a warning.
            If Gara.Atleti.Count >= MaxAtleti Then
                MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Importa Origare"))
                Exit While
            End If

            atleta = New DatiAtleta()
            Appoggio = drMyReader1("NomeA").ToString()
            ' Vacant entries are kept as placeholders with the surname "{Libero}" and the Vacante
            ' flag.
            If Engine.Utils.Instance.IsVacant(Appoggio) Then
                atleta.Cognome = "{Libero}"
                atleta.Vacante = True
            Else
                Dim cgn, nme As String
                cgn = ""
                nme = ""
                ' SeparaNome splits the full NomeA text and returns first name and surname through
                ' its by-reference arguments.
                Engine.Utils.Instance.SeparaNome(Appoggio, nme, cgn)
                atleta.Nome = nme
                atleta.Cognome = cgn
            End If

            s = drMyReader1("SocietaA").ToString()

            ' A non-numeric club code gives code 0 and leaves Societa unset.
            If TestNumero(s) Then
                atleta.CodiceSocieta = CInt(drMyReader1("SocietaA"))
                atleta.Societa = Elenchi.Instance.GetNomeSocieta(atleta.CodiceSocieta, "ITA")
            Else
                atleta.CodiceSocieta = 0
            End If

            atleta.Pettorale = drMyReader1("Pettorale")
            ' CategoriaA holds the short category name; the athlete stores the full name looked up
            ' in Gara.
            atleta.Categoria = Gara.GetNomeCategoriaFromNomeBreve(drMyReader1("CategoriaA"))

            If drMyReader1("TesseraA").[GetType]() Is GetType(DBNull) Then
                atleta.Tessera = ""
            Else
                atleta.Tessera = drMyReader1("TesseraA")
            End If

            atleta.Nazione = "ITA"
            If Not drMyReader1("CodeSI").[GetType]() Is GetType(DBNull) Then
                atleta.CalleRo = drMyReader1("CodeSI")
            End If

            If blnGriglia Then
                ' Used only when importing a grid. Only the time of day is kept, so a stored value
                ' of 09:15:30 on any date becomes a start time of 09:15:30.
                If drMyReader1("Ora Partenza") IsNot Nothing AndAlso Not drMyReader1("Ora Partenza").[GetType]() Is GetType(DBNull) Then
                    Dim dt As DateTime = drMyReader1("Ora Partenza")
                    atleta.TempoPartenza = New TimeSpan(dt.Hour, dt.Minute, dt.Second)
                End If
            End If


            atleta.Situazione = TypeSituazione.PAR

            prezzo = 0

            ' The fee is looked up by the text of the Quota column; a missing or non-numeric code,
            ' or an unknown one, leaves 0.
            s = drMyReader1("Quota").ToString()
            If TestNumero(s) Then
                Dim Appoggio_D As String
                Appoggio_D = drMyReader1("Quota").ToString()
                If Quote.ContainsKey(Appoggio_D) Then
                    prezzo = Quote(Appoggio_D)
                End If
            End If


            SetData(drMyReader1, atleta)

            ' Relay linking searches Gara.Staffette and Gara.Percorsi, so relays and relay courses
            ' must be imported first.
            If importaStaffette Then
                CaricaStafetta(atleta, drMyReader1)
            End If

            atleta.Quota = prezzo
            Gara.AddAtleta(atleta)
            ok = True
        End While

        ' Each check only raises the state; the Griglie step also needs the grid option and at
        ' least one imported athlete.
        If Gara.StatoGara < TypeStatoGara.AtletiInseriti And ok Then
            Gara.StatoGara = TypeStatoGara.AtletiInseriti
        End If

        If blnGriglia And Gara.StatoGara < TypeStatoGara.Griglie And ok Then
            Gara.StatoGara = TypeStatoGara.Griglie
        End If

        Return True
    End Function

    ''' <summary>
    ''' Reads the Categorie table for the stage Giorno and stops at the first row with a non-numeric
    ''' TappaC. For relays, each category is tied to every course whose ImportNomeCategoria equals
    ''' its full or short name. The first such course becomes the main Percorso, and all of them go
    ''' into the Percorsi list. This needs CaricaOrigarePercorsi with staffetta to have run.
    ''' </summary>
    Public Function CaricaOrigareCategorie(ByRef StrPercorso As String, Optional ByRef Giorno As Short = 1, Optional staffetta As Boolean = False) As Boolean
        Dim s, sql, Appoggio As String
        Dim Cn As OleDbConnection
        Dim cMyComm1 As OleDbCommand
        Dim drMyReader1 As OleDbDataReader

        Dim categoria As DatiCategoria
        Dim ok As Boolean = False

        Appoggio = String.Format(STRINGA_CONNESSIONE, StrPercorso)
        Cn = New OleDbConnection(Appoggio)
        Cn.Open()
        sql = "select * from Categorie"
        cMyComm1 = New OleDbCommand(sql, Cn)
        drMyReader1 = cMyComm1.ExecuteReader()

        If drMyReader1 Is Nothing Then
            Cursor.Current = Cursors.Default
            Return False
        End If

        While drMyReader1.Read()

            If drMyReader1("TappaC") Is Nothing Then Exit While

            s = drMyReader1("TappaC").ToString()
            If Not TestNumero(s) Then Exit While

            ' Both conditions are always evaluated, because And does not short-circuit.
            If drMyReader1("Categ Breve") IsNot Nothing And drMyReader1("TappaC") = Giorno Then
                categoria = New DatiCategoria()
                categoria.Nome = drMyReader1("Categoria Per Esteso").ToString()
                categoria.NomeBreve = drMyReader1("Categ Breve").ToString()
                categoria.Percorso = drMyReader1("Percorso").ToString()

                ' Scoring is set up from the race's current scoring type, so that type should be
                ' chosen before import.
                Punteggi.Instance.InizializzaPunteggio(categoria, Gara.TipoPunteggio)
                ok = True

                If staffetta Then
                    Dim primo As Boolean = True
                    For Each percorso As DatiPercorso In Gara.Percorsi.Values
                        If percorso.ImportNomeCategoria = categoria.Nome Or percorso.ImportNomeCategoria = categoria.NomeBreve Then
                            If primo Then
                                categoria.Percorso = percorso.Nome
                                primo = False
                            End If
                            categoria.Percorsi.Add(percorso.Nome)
                        End If
                    Next percorso
                End If

                Gara.AddCategoria(categoria)
            End If
        End While

        Cursor.Current = Cursors.Default

        If Gara.StatoGara < TypeStatoGara.CategorieInserite And ok Then
            Gara.StatoGara = TypeStatoGara.CategorieInserite
        End If

        Return True
    End Function

    ''' <summary>
    ''' Creates one DatiStaffetta per Staffetta row with its name. The bib number comes from
    ''' IndStaffetta, and a null IndStaffetta leaves the default bib. CaricaStafetta later matches
    ''' athletes to relays by this bib.
    ''' </summary>
    Public Function CaricaOrigareStaffette(ByRef StrPercorso As String) As Boolean
        Dim Appoggio, sql As String
        Dim Cn As OleDbConnection
        Dim cMyComm1 As OleDbCommand
        Dim drMyReader1 As OleDbDataReader

        Dim staffetta As DatiStaffetta

        Appoggio = String.Format(STRINGA_CONNESSIONE, StrPercorso)
        Cn = New OleDbConnection(Appoggio)
        Cn.Open()
        sql = "select * from Staffetta"
        cMyComm1 = New OleDbCommand(sql, Cn)
        drMyReader1 = cMyComm1.ExecuteReader()

        If drMyReader1 Is Nothing Then
            Cursor.Current = Cursors.Default
            Return False
        End If

        While drMyReader1.Read()
            staffetta = New DatiStaffetta(Gara)
            staffetta.Nome = drMyReader1("DescStaff").ToString()
            If Not drMyReader1("IndStaffetta").[GetType]() Is GetType(DBNull) Then
                staffetta.Pettorale = CInt(drMyReader1("IndStaffetta"))
            End If
            Gara.AddStaffetta(staffetta)
        End While

        Return True
    End Function

    ''' <summary>
    ''' Reads only the first row of Costanti and reports a relay file only when the Staffe column
    ''' text is exactly "S". Errors are rethrown to the caller. The finally block resets the cursor
    ''' and closes the connection while ignoring any close error.
    ''' </summary>
    Public Function VerificaFileStaffetta(StrPercorso As String) As Boolean
        Dim Appoggio As String = String.Format(STRINGA_CONNESSIONE, StrPercorso)
        Dim Cn As OleDbConnection = New OleDbConnection(Appoggio)
        Try
            Cn.Open()
            Dim query As String = "select * from Costanti"
            Dim c As OleDbCommand = New OleDbCommand(query, Cn)
            Dim dr As OleDbDataReader = c.ExecuteReader()
            dr.Read()
            Dim s As String = dr("Staffe").ToString()

            Return s = "S"
        Catch ex As Exception
            Throw ex
        Finally
            Cursor.Current = Cursors.Default
            Try
                Cn.Close()
            Catch ex2 As Exception
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Any missing or unparseable DataNascita is swallowed, leaving the athlete's Data unchanged.
    ''' </summary>
    Private Sub SetData(dr As OleDbDataReader, atleta As DatiAtleta)
        Try
            atleta.Data = CDate(dr("DataNascita"))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the athlete's MyId to every relay whose bib equals StaffettaA. It assigns the course
    ''' whose ImportPercorsi contains the PercorsoA id; if several courses contain it, the last one
    ''' enumerated wins.
    ''' </summary>
    Private Sub CaricaStafetta(atleta As DatiAtleta, dr As OleDbDataReader)
        If Not dr("StaffettaA").[GetType]() Is GetType(DBNull) Then
            Dim pettorale As Integer = CInt(dr("StaffettaA"))
            For Each staffetta As DatiStaffetta In Gara.Staffette.Values
                If staffetta.Pettorale = pettorale Then
                    staffetta.Atleti.Add(atleta.MyId)
                End If
            Next staffetta
        End If

        ' A null PercorsoA leaves the athlete's course as it was set earlier.
        If Not dr("PercorsoA").[GetType]() Is GetType(DBNull) Then
            Dim id As Integer = CInt(dr("PercorsoA"))

            For Each percorso As DatiPercorso In Gara.Percorsi.Values
                If percorso.ImportPercorsi IsNot Nothing Then
                    If percorso.ImportPercorsi.Contains(id) Then
                        atleta.Percorso = percorso.Nome
                    End If
                End If
            Next percorso

        End If
    End Sub
End Class
