' Builds SourceGrid cell editors for the grids: drop-down editors that store a code or enum value
' while showing a readable name, plus a numeric text editor for amounts. Each drop-down follows
' the same path: it collects parallel lists of stored values and display strings from a source,
' creates an exclusive ComboBox over the values, and binds a ValueMapping that translates between
' value and text. Callers reach the factory methods through the shared Instance, and every call
' returns a fresh editor.
Imports SourceGrid
Imports SourceGrid.Cells.Editors
Imports SourceGrid.Cells
Imports DevAge.ComponentModel.Validator
Imports DevAge.ComponentModel.Converter
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class GridEditors
#Region "fields"
    ''' <summary>
    ''' Shared instance created when the class is first used, so every grid can call the factories
    ''' without building its own GridEditors.
    ''' </summary>
    Public Shared Instance As New GridEditors
#End Region
#Region "ctor"
#End Region
#Region "properties"
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
#End Region
#Region "editors"
    ''' <summary>
    ''' Generic drop-down over any collection, typed as String, with no value-to-text mapping, so
    ''' each item is both stored and shown as its string.
    ''' </summary>
    Public Function CreaEditor(ByVal array As ICollection) As SourceGrid.Cells.Editors.ComboBox
        Dim ed As New SourceGrid.Cells.Editors.ComboBox(GetType(String))
        ed.StandardValues = array
        ' The flags are combined so that editing opens on focus, double-click, any keypress or F2,
        ' and the user never needs one particular gesture.
        ed.EditableMode = EditableMode.Focus Or EditableMode.DoubleClick Or EditableMode.AnyKey Or EditableMode.F2Key
        Return ed
    End Function
#Region "nazioni"
    Public Function CreaEditorNazioni() As SourceGrid.Cells.Editors.ComboBox
        Dim listaCodici As New List(Of String)
        Dim listaNomi As New List(Of String)
        ' Codes and names are added in the same iteration, so index i in both lists describes the
        ' same nation; the ValueMapping below relies on that alignment.
        For Each nazione As Engine.Dati.ElencoNazione In Engine.Managers.Elenchi.Instance.Nazioni.Values
            listaCodici.Add(nazione.Codice)
            listaNomi.Add(nazione.ToString)
        Next
        Dim codici As String() = listaCodici.ToArray
        Dim nomi As String() = listaNomi.ToArray

        ' The True argument makes the list exclusive, so the cell accepts only the listed codes.
        Dim editor As New SourceGrid.Cells.Editors.ComboBox(GetType(String), codici, True)
        ' Formatting is enabled on the underlying list control so items can appear as their mapped
        ' display strings rather than as raw codes.
        TryCast(editor.Control, ListControl).FormattingEnabled = True

        ' Maps each stored code to the name at the same index, and uses the name list to turn
        ' typed text back into a code. With ThrowErrorIfNotFound off, a value that is not in the
        ' list raises no error.
        Dim item As New ValueMapping
        item.DisplayStringList = nomi
        item.ValueList = codici
        item.SpecialList = nomi
        item.SpecialType = GetType(String)
        item.BindValidator(editor)
        item.ThrowErrorIfNotFound = False
        Return editor
    End Function
#End Region
#Region "societa"
    Public Function CreaEditorSocieta(ByVal nazione As String) As SourceGrid.Cells.Editors.ComboBox
        Dim listaCodici As New List(Of Int32)
        Dim listaNomi As New List(Of String)
        ' Only the societies returned for the given nation are offered, so a grid can limit the
        ' choice to one nation.
        For Each societa As Engine.Dati.ElencoSocieta In Engine.Managers.Elenchi.Instance.GetSocieta(nazione).Values
            listaCodici.Add(societa.Codice)
            ' The code is padded to four digits, so code 37 shows as "0037-" followed by the
            ' society name.
            listaNomi.Add(String.Format("{0:D4}-{1}", societa.Codice, societa.Nome))
        Next
        Dim codici As Int32() = listaCodici.ToArray
        Dim nomi As String() = listaNomi.ToArray

        ' The stored value stays an Int32 code, while the padded text is only what the user sees.
        Dim editor As New SourceGrid.Cells.Editors.ComboBox(GetType(Int32), codici, True)
        TryCast(editor.Control, ListControl).FormattingEnabled = True

        Dim item As New ValueMapping
        item.DisplayStringList = nomi
        item.ValueList = codici
        item.SpecialList = nomi
        item.SpecialType = GetType(String)
        item.BindValidator(editor)
        item.ThrowErrorIfNotFound = False
        Return editor
    End Function
#End Region
#Region "situazioni"
    Public Function CreaEditorSituazioni() As SourceGrid.Cells.Editors.ComboBox
        Dim listaCodici As New List(Of Engine.Enums.TypeSituazione)
        Dim listaNomi As New List(Of String)
        ' Enum.GetValues returns the members in order of their underlying values, which fixes the
        ' order of the drop-down items.
        For Each situ As Engine.Enums.TypeSituazione In [Enum].GetValues(GetType(Engine.Enums.TypeSituazione))
            listaCodici.Add(situ)
            listaNomi.Add(Helpers.Instance.GetSituazione(situ))
        Next
        Dim codici As Engine.Enums.TypeSituazione() = listaCodici.ToArray
        Dim nomi As String() = listaNomi.ToArray

        Dim editor As New SourceGrid.Cells.Editors.ComboBox(GetType(Engine.Enums.TypeSituazione), codici, True)
        TryCast(editor.Control, ListControl).FormattingEnabled = True

        Dim item As New ValueMapping
        item.DisplayStringList = nomi
        item.ValueList = codici
        item.SpecialList = nomi
        item.SpecialType = GetType(String)
        item.BindValidator(editor)
        item.ThrowErrorIfNotFound = False
        Return editor
    End Function
#End Region
#Region "trailrange"
    Public Function CreaEditorTrailRange() As SourceGrid.Cells.Editors.ComboBox
        Dim listaCodici As New List(Of Engine.Enums.TrailRange)
        Dim listaNomi As New List(Of String)
        ' Each listed member is stored as its enum value and shown as a short uppercase label, so
        ' Ab is shown as "AB".
        For Each range As Engine.Enums.TrailRange In [Enum].GetValues(GetType(Engine.Enums.TrailRange))
            listaCodici.Add(range)
            Select Case range
                Case Engine.Enums.TrailRange.A
                    listaNomi.Add("A")
                Case Engine.Enums.TrailRange.Ab
                    listaNomi.Add("AB")
                Case Engine.Enums.TrailRange.Ac
                    listaNomi.Add("AC")
                Case Engine.Enums.TrailRange.Ad
                    listaNomi.Add("AD")
                Case Engine.Enums.TrailRange.Ae
                    listaNomi.Add("AE")
                Case Engine.Enums.TrailRange.Af
                    listaNomi.Add("AF")
            End Select

        Next
        Dim codici As Engine.Enums.TypeSituazione() = listaCodici.ToArray
        Dim nomi As String() = listaNomi.ToArray

        Dim editor As New SourceGrid.Cells.Editors.ComboBox(GetType(Engine.Enums.TrailRange), codici, True)
        TryCast(editor.Control, ListControl).FormattingEnabled = True

        Dim item As New ValueMapping
        item.DisplayStringList = nomi
        item.ValueList = codici
        item.SpecialList = nomi
        item.SpecialType = GetType(String)
        item.BindValidator(editor)
        item.ThrowErrorIfNotFound = False
        Return editor
    End Function
#End Region
#Region "altri"
    ''' <summary>
    ''' Text editor for a Double amount, with no fixed list of values.
    ''' </summary>
    Public Function GetEditorQuota() As SourceGrid.Cells.Editors.TextBox
        Dim editor As New SourceGrid.Cells.Editors.TextBox(GetType(Double))

        Dim conv As New NumberTypeConverter(GetType(Double))
        ' The "0.00" format shows two decimals, so 3.5 appears as "3.50".
        conv.Format = "0.00"
        editor.TypeConverter = conv
        Return editor
    End Function
#End Region
#End Region
End Class
