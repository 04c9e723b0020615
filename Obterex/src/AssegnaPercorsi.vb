Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Course assignment of multi-course races, where each athlete runs one of the courses of its
''' category (relay legs, one man relay), and of Trail-O relays, whose runners get variants of
''' their course. Used by FrmAssegnaPercorsi, the grid check before the start lists (frmMain) and
''' the relay bib list (frmPettoraliStaffetta).
''' </summary>
Public Class AssegnaPercorsi
    Public Shared Instance As New AssegnaPercorsi

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Trail-O relays share one course and are assigned its variants instead of courses.
    ''' </summary>
    Public ReadOnly Property VariantiTrail As Boolean
        Get
            Return Gara.TipoGara = TypeGara.Trail AndAlso Gara.TrailMode = TrailMode.Relay
        End Get
    End Property

    ''' <summary>
    ''' Leg bib of a relay bib: leg 2 of team 54 is 542 in the XXXS form, 2054 otherwise.
    ''' </summary>
    Public Function GetPettorale(ByVal base As Integer, ByVal frazione As Integer, ByVal tipoXXXS As Boolean) As Integer
        If tipoXXXS Then Return base * 10 + frazione
        Return frazione * 1000 + base
    End Function

    ''' <summary>
    ''' The courses of a category: its list, else its single course.
    ''' </summary>
    Public Function PercorsiCategoria(ByVal cat As DatiCategoria) As List(Of String)
        Dim l As New List(Of String)(cat.Percorsi)
        If l.Count = 0 AndAlso Not String.IsNullOrEmpty(cat.Percorso) Then l.Add(cat.Percorso)
        Return l
    End Function

    ''' <summary>
    ''' True when every athlete of a known category runs one of that category's courses.
    ''' </summary>
    Public Function ControlloPercorsi() As Boolean
        For Each at As DatiAtleta In Gara.Atleti.Values
            Dim cat = Gara.GetCategoria(at.Categoria)
            If cat IsNot Nothing AndAlso Not PercorsiCategoria(cat).Contains(at.Percorso) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Gives every athlete a course of its category, overwriting manual choices. A team whose bib
    ''' lists its leg courses (Gara.PettoraliStaffetta) takes them; other teams, in bib order, rotate
    ''' the category's courses (team n starts on course n), so each leg runs every course in turn.
    ''' Athletes in no team take the courses in turn. In Trail-O relays each team gets a set of
    ''' variants of its course, one per leg; the categories whose course has too few variants for
    ''' their legs are left as they are and returned.
    ''' </summary>
    Public Function RiassegnaPercorsi() As List(Of String)
        Dim scartate As New List(Of String)
        Dim squadre As New List(Of DatiStaffetta)(Gara.Staffette.Values)
        squadre.Sort(Function(a, b) a.Pettorale.CompareTo(b.Pettorale))
        If VariantiTrail Then
            For Each cat As DatiCategoria In Gara.Categorie.Values
                Dim per = Gara.GetPercorso(cat)
                Dim sue = squadre.FindAll(Function(sq) sq.GetCategoria(Gara) Is cat)
                If per Is Nothing OrElse sue.Count = 0 Then Continue For
                If Not per.VerificaCombinazioniTrail(cat.Frazionisti) Then
                    scartate.Add(cat.Nome)
                    Continue For
                End If
                Dim insiemi = per.GetVariantiTrail(cat.Frazionisti, sue.Count)
                For i As Integer = 0 To Math.Min(sue.Count, insiemi.Count) - 1
                    For Each at As DatiAtleta In sue(i).GetAtleti(Gara)
                        If at.Frazione <= insiemi(i).Count Then at.VarianteTrail = insiemi(i)(at.Frazione - 1)
                    Next
                Next
            Next
            Return scartate
        End If

        Dim inSquadra As New List(Of Integer)
        Dim turno As New Dictionary(Of String, Integer)
        For Each sta As DatiStaffetta In squadre
            Dim cat = sta.GetCategoria(Gara)
            If cat Is Nothing Then Continue For
            Dim per = PercorsiCategoria(cat)
            If per.Count = 0 Then Continue For
            Dim elenco = Gara.PettoraliStaffetta.Find(Function(p) p.Pettorale = sta.Pettorale AndAlso p.Categoria = cat.Nome)
            Dim n = If(turno.ContainsKey(cat.Nome), turno(cat.Nome), 0)
            For Each at As DatiAtleta In sta.GetAtleti(Gara)
                inSquadra.Add(at.MyId)
                If elenco IsNot Nothing AndAlso at.Frazione <= elenco.Percorsi.Count Then
                    at.Percorso = elenco.Percorsi(at.Frazione - 1)
                Else
                    at.Percorso = per((n + at.Frazione - 1) Mod per.Count)
                End If
            Next
            turno(cat.Nome) = n + 1
        Next
        For Each at As DatiAtleta In Gara.Atleti.Values
            Dim cat = Gara.GetCategoria(at.Categoria)
            If cat Is Nothing OrElse inSquadra.Contains(at.MyId) Then Continue For
            Dim per = PercorsiCategoria(cat)
            If per.Count = 0 Then Continue For
            Dim n = If(turno.ContainsKey(cat.Nome), turno(cat.Nome), 0)
            at.Percorso = per(n Mod per.Count)
            turno(cat.Nome) = n + 1
        Next
        Return scartate
    End Function

End Class
